Imports System.Data.SQLite
Imports System.IO
Imports System.Reflection
Imports FireFormData.Forms2020
Imports ImportExport.Efile
Imports LanraNix.Utilities

''' <summary>
''' What the e-file and export window lists, gathers, uploads and marks: the forms of the types
''' FireFormData.Forms2020 models, and the payers and recipients exported to the e-file site.
''' TableList holds one table of saved rows per selected recipient or payer.
''' </summary>
Public Class EfileFormsVm

    Public Property CdSoftware As String = "LL"
    Public Property BaseUrl As String
    Public Property PartnerSite As String
    Public Property SelectedItem As String
    Public Property SelectedValue As String
    Public Property Oldpayer As String
    ''' <summary>
    ''' Holds one DataTable per gathered recipient or payer. PrepareTaxData, Upload, SetEfiled and
    ''' ResetExport read every row of every table in it, so ResetDataTable has to run before a new
    ''' selection is gathered.
    ''' </summary>
    Public Property TableList As New List(Of DataTable)
    ''' <summary>
    ''' Get1094CByFiler appends the payer's IrsFormData1094C rows here, kept apart from TableList;
    ''' ResetDataTable leaves this list as it is.
    ''' </summary>
    Public Property TableListFor94C As New List(Of DataTable)
    ''' <summary>
    ''' Shared, so the contents outlive any single view model instance.
    ''' </summary>
    Public Shared Property Result1095C As New List(Of Object)
    Public Shared Property Result1094C As New List(Of Object)
    Public Property Is1095C As Boolean
    ''' <summary>"True" once the service accepted the last upload, "False" when it refused it.</summary>
    Public Property EfileStatus As String
    ''' <summary>
    ''' Set by Upload whenever the reply contains "Session expired".
    ''' </summary>
    Public Property SessionExpired As Boolean
    ''' <summary>The workbook PrepareTaxData wrote, sent by Upload.</summary>
    Public Property FilePath As String
    ''' <summary>
    ''' Holds the objects of the last PrepareTaxData. The list instance never changes and is emptied
    ''' by ResetDataTable.
    ''' </summary>
    Public ReadOnly Property PreparedForms As New List(Of Object)

    ''' <summary>Form label: its table, the FireFormData class and the print view model holding the column map.</summary>
    Private Shared ReadOnly Forms As New Dictionary(Of String, Tuple(Of String, Type, Type)) From {
        {"1099-MISC", Tuple.Create("IrsFormData1099Misc", GetType(_1099_MISC), GetType(PrintTax1099Misc))},
        {"1099-NEC", Tuple.Create("IrsFormData1099Nec", GetType(_1099_NEC), GetType(PrintTax1099Nec))},
        {"W-2", Tuple.Create("IrsFormDataW2", GetType(W_2), GetType(PrintTaxW2))},
        {"1099-DIV", Tuple.Create("IrsFormData1099Div", GetType(_1099_DIV), GetType(PrintTax1099Div))},
        {"1099-INT", Tuple.Create("IrsFormData1099Int", GetType(_1099_INT), GetType(PrintTax1099Int))},
        {"1099-B", Tuple.Create("IrsFormData1099B", GetType(_1099_B), GetType(PrintTax1099B))},
        {"1099-C", Tuple.Create("IrsFormData1099C", GetType(_1099_C), GetType(PrintTax1099C))},
        {"1099-R", Tuple.Create("IrsFormData1099R", GetType(_1099_R), GetType(PrintTax1099R))},
        {"1099-S", Tuple.Create("IrsFormData1099S", GetType(_1099_S), GetType(PrintTax1099S))},
        {"1098", Tuple.Create("IrsFormData1098", GetType(Form1098Data), GetType(PrintTax1098))},
        {"1098-T", Tuple.Create("IrsFormData1098T", GetType(_1098_T), GetType(PrintTax1098T))}}

    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds.
    ''' </summary>
    Public Sub Wait(milliseconds As Integer)
        Threading.Thread.Sleep(milliseconds)
    End Sub

#Region "Lists"
    ''' <summary>Payers with forms of the type: 0 not e-filed, 1 e-filed, 2 all.</summary>
    Public Function GetFilerByFormType(formType As String, isEfile As Integer) As DataTable
        Return Query(QueryBuilder.GetPayerByFormType(formType, isEfile))
    End Function

    ''' <summary>The payer's recipients with forms of the type, 0 not e-filed or 1 e-filed, as fid and TaxIdAndEntityName.</summary>
    Public Function GetEmployeeByFormType(formType As String, isEfile As Integer, filerId As String, sort As String) As DataTable
        ' W-2 lists include corrected forms; every other type leaves out rows with IsCorrected
        ' set.
        Dim corrected = If(formType = "W-2", "", " AND frm.IsCorrected = 0")
        ' GROUP BY r.Id gives one row per recipient, however many forms they have.
        ' TaxIdAndEntityName joins the stored TIN to the company name when there is no last name,
        ' and to the person's names otherwise. A filerId that Val cannot read becomes 0, and a
        ' label missing from Forms throws KeyNotFoundException.
        Return WithPlainTaxIds(Query("SELECT r.Id AS fid, CASE WHEN (bus.PersNameLast IS NULL OR bus.PersNameLast = '') THEN bus.TaxId || '-' || bus.EntityName2
                ELSE bus.TaxId || '-' || bus.PersNameFirst || ' ' || bus.PersNameLast END AS TaxIdAndEntityName, bus.PersNameFirst, bus.PersNameLast, bus.EntityName2
                FROM Recipient r INNER JOIN " & Forms(formType).Item1 & " frm ON frm.RecipientId = r.Id INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId
                WHERE r.FilerId = @FilerId AND frm.IsVoid = 0 AND frm.IsEFile = @IsEfile" & corrected & " GROUP BY r.Id",
                New SQLiteParameter("@FilerId", CLng(Val(filerId))), New SQLiteParameter("@IsEfile", isEfile)), sort)
    End Function

    ''' <summary>The payers: 0 not exported, 1 exported, 2 all.</summary>
    Public Function GetPayersToExport(isExport As Integer) As DataTable
        Execute(QueryBuilder.ResetBusinessEntityExport)
        Return Query(QueryBuilder.GetPayersToExport(isExport))
    End Function

    Public Function GetEmployeeToExport(isExport As Integer, filerId As String, sort As String) As DataTable
        ' CInt throws on a non-numeric filerId, where the Val conversions elsewhere give 0.
        Return WithPlainTaxIds(Query(QueryBuilder.GetEmployeeToExport(CInt(filerId), isExport, sort)), sort)
    End Function

    ''' <summary>A TIN as stored, encrypted; one saved before encryption stays as it is.</summary>
    Friend Shared Function PlainTin(stored As String) As String
        ' Decrypt throws FormatException or CryptographicException on text that is not ciphertext,
        ' and those two cases return the stored text unchanged. Any other exception propagates.
        Try
            Return DataEncryption.Decrypt(stored)
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is Security.Cryptography.CryptographicException
            Return stored
        End Try
    End Function

    ''' <summary>The TIN before the first "-" of TaxIdAndEntityName is stored encrypted: shown plain, sorted by sort.</summary>
    Private Shared Function WithPlainTaxIds(table As DataTable, sort As String) As DataTable
        For Each row As DataRow In table.Rows
            Dim text = row("TaxIdAndEntityName").ToString()
            ' Only the text before the first dash is decrypted, and the dash and the name after it
            ' are kept. A dash at position 0, or no dash at all, leaves the text unchanged.
            Dim dash = text.IndexOf("-"c)
            If dash > 0 Then row("TaxIdAndEntityName") = PlainTin(text.Substring(0, dash)) & text.Substring(dash)
        Next
        ' Each sort label maps to one column. An unknown label, or a column the table lacks, keeps
        ' the query order.
        If sort = "TIN" AndAlso table.Columns.Contains("TaxIdAndEntityName") Then
            table.DefaultView.Sort = "TaxIdAndEntityName"
        ElseIf sort = "First Name" AndAlso table.Columns.Contains("PersNameFirst") Then
            table.DefaultView.Sort = "PersNameFirst"
        ElseIf sort = "Last Name" AndAlso table.Columns.Contains("PersNameLast") Then
            table.DefaultView.Sort = "PersNameLast"
        ElseIf sort = "Company Name" AndAlso table.Columns.Contains("EntityName2") Then
            table.DefaultView.Sort = "EntityName2"
        End If
        ' ToTable copies the rows in the view's sorted order, so callers receive a table that is
        ' already sorted, not just a view.
        Return table.DefaultView.ToTable()
    End Function
#End Region

#Region "Gathering"
    ''' <summary>
    ''' Starts a new gathering by clearing the tables, the prepared objects and the workbook path,
    ''' so Upload will not resend the previous workbook.
    ''' </summary>
    Public Sub ResetDataTable(formType As String)
        TableList = New List(Of DataTable)
        PreparedForms.Clear()
        FilePath = Nothing
    End Sub

    Private Function FormRows(formType As String, where As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Dim corrected = If(formType = "W-2", "", " AND frm.IsCorrected = 0")
        ' FilerEntityId and RecipientEntityId are selected so PrepareTaxData can look up the payer
        ' and recipient BusinessEntity rows. The where text is appended after the void and
        ' corrected filters, so its placeholders must match the parameters passed.
        Return Query("SELECT frm.*, r.RecipientEntityId, f.FilerEntityId FROM " & Forms(formType).Item1 & " frm
                INNER JOIN Recipient r ON r.Id = frm.RecipientId INNER JOIN Filer f ON f.Id = r.FilerId
                WHERE frm.IsVoid = 0" & corrected & " AND " & where, parameters)
    End Function

    ''' <summary>Adds the recipient's saved forms of the type.</summary>
    Public Sub GetTaxDataByRecipient(formType As String, recipientId As String)
        ' A label not in Forms adds nothing, so PrepareTaxData later finds no rows for it.
        If Forms.ContainsKey(formType) Then TableList.Add(FormRows(formType, "r.Id = @Id", New SQLiteParameter("@Id", CLng(Val(recipientId)))))
    End Sub

    ''' <summary>Adds the payer's saved forms of the type, 0 not e-filed or 1 e-filed.</summary>
    Public Sub GetTaxDataByFiler(formType As String, filerId As String, isEfile As Integer)
        If Forms.ContainsKey(formType) Then TableList.Add(FormRows(formType, "f.Id = @Id AND frm.IsEFile = @IsEfile",
                                                                   New SQLiteParameter("@Id", CLng(Val(filerId))), New SQLiteParameter("@IsEfile", isEfile)))
    End Sub

    Public Sub Get1094CByFiler(formType As String, filerId As String, isEfile As Integer)
        ' Reads every 1094-C row of the payer; the formType and isEfile arguments do not narrow
        ' this query.
        TableListFor94C.Add(Query("SELECT * FROM IrsFormData1094C WHERE FilerId = @Id", New SQLiteParameter("@Id", CLng(Val(filerId)))))
    End Sub

    Public Sub CollectRecipientsToExport(recipientId As String)
        TableList.Add(Query(QueryBuilder.CollectRecipientsToExport(CInt(recipientId))))
    End Sub

    Public Sub CollectRecipientsOfPayerToExport(filerId As String)
        TableList.Add(Query(QueryBuilder.CollectRecipientsOfPayerToExport(CInt(filerId))))
    End Sub

    Public Sub GetRecipientToExport(recipientId As String)
        ' Gathers exactly as CollectRecipientsToExport does.
        CollectRecipientsToExport(recipientId)
    End Sub

    Public Sub GetRecipientsOfPayersToExport(filerId As String, isExport As Integer)
        TableList.Add(Query(QueryBuilder.GetRecipientsOfPayersToExport(CInt(filerId), isExport)))
    End Sub

    Public Sub GetSinglePayerToExport(filerId As String, isExport As Integer)
        TableList.Add(Query(QueryBuilder.GetSinglePayerToExport(CInt(filerId), isExport)))
    End Sub

    ''' <summary>
    ''' Builds the upload workbook in the E-file folder: one FireFormData object per gathered form
    ''' (filled by the form's print view model from its column map), or one Payers_Recipients row
    ''' per exported recipient. Forms the library does not model add nothing.
    ''' </summary>
    Public Sub PrepareTaxData(formType As String)
        ' Each exported row fills the Payers_Recipients properties with the same names, through
        ' its DataRow constructor.
        If formType = "Payers_Recipients" Then
            For Each row In TableList.SelectMany(Function(t) t.Rows.Cast(Of DataRow))
                PreparedForms.Add(New Payers_Recipients(row))
            Next
        ElseIf Forms.ContainsKey(formType) Then
            ' The print view model is created with one Nothing argument, so its type needs a
            ' constructor that accepts a single argument.
            Dim printVm = Activator.CreateInstance(Forms(formType).Item3, New Object() {Nothing})
            Dim printBase = printVm.GetType()
            ' ToDataObject is non-public and may sit on a base class. The loop walks up the base
            ' types until GetMethod finds it, and if no type declares it, BaseType reaches Nothing
            ' and the call fails.
            Do While printBase.GetMethod("ToDataObject", BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
                printBase = printBase.BaseType
            Loop
            Dim toDataObject = printBase.GetMethod("ToDataObject", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each row In TableList.SelectMany(Function(t) t.Rows.Cast(Of DataRow))
                ' Each form row is paired with its payer and recipient BusinessEntity rows. Entity
                ' gives Nothing when an id matches no row.
                Dim item As New PrintItem With {.Form = row, .Payer = Entity(row("FilerEntityId")), .Recipient = Entity(row("RecipientEntityId"))}
                ' ToDataObject receives the FireFormData type and the item, and returns an object
                ' of that type filled from the print view model's column map.
                PreparedForms.Add(toDataObject.Invoke(printVm, New Object() {Forms(formType).Item2, item}))
            Next
        End If
        ' When nothing was gathered, FilePath stays Nothing and no file is written, which Upload
        ' reports as nothing to e-file.
        If PreparedForms.Count = 0 Then Return
        Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "E-file")
        Directory.CreateDirectory(folder)
        ' The timestamp, down to the second, keeps successive workbooks of the same form type
        ' apart.
        FilePath = Path.Combine(folder, formType & "_" & Now.ToString("yyyyMMddHHmmss") & ".xlsx")
        Call New ExportExcelData().Export(PreparedForms, FilePath, Nothing, Nothing)
    End Sub

    Private Shared Function Entity(id As Object) As DataRow
        Dim rows = Query("SELECT * FROM BusinessEntity WHERE Id = @Id", New SQLiteParameter("@Id", id))
        Return If(rows.Rows.Count = 0, Nothing, rows.Rows(0))
    End Function
#End Region

#Region "Upload and marks"
    ''' <summary>
    ''' Sends the workbook of SelectedItem (exported payers and recipients are prepared here) and,
    ''' when the service accepts it, marks the gathered forms e-filed or the payers and recipients
    ''' exported. Returns the service's reply.
    ''' </summary>
    Public Function Upload() As String
        ' A Payers_Recipients workbook is built here when none exists yet. Every other type needs
        ' PrepareTaxData to have run first.
        If SelectedItem = "Payers_Recipients" AndAlso FilePath Is Nothing Then PrepareTaxData(SelectedItem)
        If FilePath Is Nothing Then Return "Error: There is nothing of " & SelectedItem & " to e-file."
        Dim reply = WebApiCall.UploadFile(BaseUrl, PartnerSite, FilePath, SelectedItem)
        ' SessionExpired and EfileStatus are set from every reply, so they always describe the
        ' last upload.
        SessionExpired = reply.Contains("Session expired")
        EfileStatus = (Not reply.Contains("Error:")).ToString()
        ' A refused upload marks nothing, so the forms or entities stay unmarked and can be sent
        ' again.
        If reply.Contains("Error:") Then Return reply
        If SelectedItem = "Payers_Recipients" Then
            ' CreateExportPayer runs before the TempExportPayer inserts; EfileReportVm runs it too
            ' before reading the exported payers.
            Execute(QueryBuilder.CreateExportPayer)
            For Each row In TableList.SelectMany(Function(t) t.Rows.Cast(Of DataRow))
                ' Both the recipient (Id) and its payer (PId) are flagged exported, so a payer
                ' with several recipients is flagged once per row. DeleteTempExportData runs for
                ' the recipient before the new insert.
                Execute(QueryBuilder.UpdateBusinessEntityExport(CInt(row("Id")), 1))
                Execute(QueryBuilder.UpdateBusinessEntityExport(CInt(row("PId")), 1))
                Execute(QueryBuilder.DeleteTempExportData(CInt(row("Id"))))
                ' The TINs pass through PlainTin, so TempExportPayer holds them decrypted, or as
                ' stored when they fail to decrypt.
                Execute("INSERT INTO TempExportPayer (PId, Id, PFIN, PName, RFIN, RName1, RName2) VALUES (@PId, @Id, @PFIN, @PName, @RFIN, @RName1, @RName2)",
                        New SQLiteParameter("@PId", row("PId")), New SQLiteParameter("@Id", row("Id")), New SQLiteParameter("@PFIN", PlainTin(row("PFIN").ToString())),
                        New SQLiteParameter("@PName", row("PName")), New SQLiteParameter("@RFIN", PlainTin(row("RFIN").ToString())),
                        New SQLiteParameter("@RName1", row("RName1")), New SQLiteParameter("@RName2", row("RName2")))
            Next
        Else
            SetEfiled(TableList, SelectedItem, 1)
        End If
        Return reply
    End Function

    Private Shared Sub SetEfiled(tables As List(Of DataTable), formType As String, isEfile As Integer)
        For Each row In tables.SelectMany(Function(t) t.Rows.Cast(Of DataRow))
            ' Every gathered row's Id is the form's own Id, since FormRows selects frm.*, and that
            ' form is given the flag passed in.
            Execute(QueryBuilder.UpdateFormToEfile(formType, CInt(row("Id")), isEfile, 0))
        Next
    End Sub

    ''' <summary>Sets the gathered forms back to not e-filed.</summary>
    Public Sub Reset(tables As List(Of DataTable), formType As String, filerId As String)
        SetEfiled(tables, formType, 0)
    End Sub

    ''' <summary>Sets the gathered payers and recipients back to not exported.</summary>
    Public Sub ResetExport(tables As List(Of DataTable))
        For Each row In tables.SelectMany(Function(t) t.Rows.Cast(Of DataRow))
            ' Clears the recipient's export flag and its TempExportPayer data. The payer's flag,
            ' set by Upload through PId, is not touched here.
            Execute(QueryBuilder.UpdateBusinessEntityExport(CInt(row("Id")), 0))
            Execute(QueryBuilder.DeleteTempExportData(CInt(row("Id"))))
        Next
    End Sub

    Public Sub UpdateOptionToEfile(value As String)
        Call New OptionToEfileVm().UpdateOptionToEfile(value)
    End Sub
#End Region
End Class

''' <summary>One exported recipient with its payer, a row of the "Payers_Recipients" upload tab.</summary>
Public Class Payers_Recipients
    Public Property Id As Long
    Public Property PId As Long
    Public Property PFIN As String
    Public Property PName As String
    Public Property PAddress1 As String
    Public Property PAddress2 As String
    Public Property PCity As String
    Public Property PState As String
    Public Property PZip As String
    Public Property PPhone As String
    Public Property RFIN As String
    Public Property RName1 As String
    Public Property RName2 As String
    Public Property REmail As String
    Public Property RAddress1 As String
    Public Property RAddress2 As String
    Public Property RCity As String
    Public Property RState As String
    Public Property RCountry As String
    Public Property RZip As String
    Public Property RPhone As String
    Public Property RAccountNo As String
    Public Property RcompName As String

    Public Sub New()
    End Sub

    Public Sub New(row As DataRow)
        ' A property is set only when a column of the same name exists and is not DBNull.
        ' Convert.ChangeType converts the value, for example an Int64 column into Long; properties
        ' with no matching column keep their defaults.
        For Each prop In [GetType]().GetProperties()
            If row.Table.Columns.Contains(prop.Name) AndAlso Not IsDBNull(row(prop.Name)) Then prop.SetValue(Me, Convert.ChangeType(row(prop.Name), prop.PropertyType))
        Next
        ' The TINs are decrypted after the copy; values that fail to decrypt stay as stored.
        PFIN = EfileFormsVm.PlainTin(PFIN)
        RFIN = EfileFormsVm.PlainTin(RFIN)
    End Sub
End Class
