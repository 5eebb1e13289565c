Imports System.Configuration
Imports System.Data.SQLite
Imports System.Reflection
Imports LanraNix.Utilities

''' <summary>
''' What every tax form view model shares. The payer (DtFiler) and the recipient with the form's
''' data (DtTax) are shared tables that the data-entry controls read after each Retrieve call.
''' A form's view model names its table (the model entity of the same name gives the columns and
''' their types) and maps the table's columns to its own properties as "Column=Property;...", so
''' the several names the controls use for one box (FederalTaxWithheld, AmtFederalTax, FedTax)
''' land in the column of that form's table. Save, read, correct, void and delete run here.
''' </summary>
Public MustInherit Class BaseIrsFormVm
    Inherits IrsFormVm

    Public Shared Property DtFiler As New DataTable
    Public Shared Property DtTax As New DataTable

    Public Property CurrRecipientVm As RecipientVm
    Public Property CurrFilerId As Integer
    Public Property RecipientId As Integer
    ''' <summary>The form's ClientId; empty until the form is saved once.</summary>
    Public Property TransId As String = String.Empty
    Public Property IsCorrected As Boolean
    Public Property IsVoid As Boolean
    Public Property AccountNumber As String
    Public Property StrFolder As String = "Instructions"

    Public ReadOnly Property F1094CInstruction As String = "i109495c.pdf"
    Public ReadOnly Property F1095BInstruction As String = "i109495b.pdf"
    Public ReadOnly Property F1096Instruction As String = "i1099gi.pdf"
    Public ReadOnly Property F1098Instruction As String = "i1098.pdf"
    Public ReadOnly Property F1099BInstruction As String = "i1099b.pdf"
    Public ReadOnly Property F1099DivInstruction As String = "i1099div.pdf"
    Public ReadOnly Property F1099GInstruction As String = "i1099g.pdf"
    Public ReadOnly Property F1099IntInstruction As String = "i1099int.pdf"
    Public ReadOnly Property F1099LtcInstruction As String = "i1099ltc.pdf"
    Public ReadOnly Property F1099MiscInstruction As String = "i1099msc.pdf"
    Public ReadOnly Property F1099OidInstruction As String = "i1099int.pdf"
    Public ReadOnly Property F1099PatrInstruction As String = "i1099patr.pdf"
    Public ReadOnly Property F1099RInstruction As String = "i1099r and 5498.pdf"
    Public ReadOnly Property Fw2GInstruction As String = "iw2g.pdf"
    Public ReadOnly Property Fw2Instruction As String = "iw2-w3-w2c-w3c.pdf"

    ''' <summary>Shown when a second state is entered on a form that already has one.</summary>
    Public Function SecondStateDataMessage() As String
        Return "The second state's information is printed on the form but is not sent when the form is e-filed."
    End Function

    ''' <summary>The form's table, named as its model entity.</summary>
    Protected ReadOnly Entity As Type
    Private ReadOnly _map As New List(Of KeyValuePair(Of String, String))

    Protected Sub New(recipient As RecipientVm, entity As Type, columnMap As String)
        CurrRecipientVm = recipient
        Me.Entity = entity
        ' RecipientId, ClientId, IsCorrected, IsVoid and AccountNumber are the same on every form
        ' that has them; the form's own map comes after and may override them.
        For Each pair In ("RecipientId=RecipientId;ClientId=TransId;IsCorrected=IsCorrected;IsVoid=IsVoid;AccountNumber=AccountNumber;" & columnMap).Split(";"c)
            ' "Column" alone maps the column to the property of the same name.
            Dim kv = (pair & "=" & pair).Split("="c)
            If pair.Trim <> "" AndAlso ColumnType(kv(0)) IsNot Nothing Then
                _map.RemoveAll(Function(p) String.Equals(p.Key, kv(0).Trim, StringComparison.OrdinalIgnoreCase))
                _map.Add(New KeyValuePair(Of String, String)(kv(0).Trim, kv(1).Trim))
            End If
        Next
    End Sub

    Protected ReadOnly Property TableName As String
        Get
            Return Entity.Name
        End Get
    End Property

    ''' <summary>
    ''' The columns the form's table has now. The start's database update adds some of the
    ''' entity's columns to older tables, so only the columns that stand are read and written.
    ''' </summary>
    Protected Function TableColumns() As HashSet(Of String)
        Return New HashSet(Of String)(Query("PRAGMA table_info(" & TableName & ")").Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString()),
                                      StringComparer.OrdinalIgnoreCase)
    End Function

    ''' <summary>Drops the values of columns the table lacks.</summary>
    Private Sub KeepTableColumns(values As Dictionary(Of String, Object))
        Dim stand = TableColumns()
        For Each name In values.Keys.ToList()
            If Not stand.Contains(name) Then values.Remove(name)
        Next
    End Sub

    ''' <summary>The stored columns of an entity: its properties of plain types.</summary>
    Protected Shared Function Columns(type As Type) As List(Of PropertyInfo)
        Return type.GetProperties().Where(Function(p) IsPlain(p.PropertyType)).ToList()
    End Function

    Private Shared Function IsPlain(t As Type) As Boolean
        t = If(Nullable.GetUnderlyingType(t), t)
        Return t.IsPrimitive OrElse t Is GetType(String) OrElse t Is GetType(Decimal) OrElse t Is GetType(Date)
    End Function

    Protected Function ColumnType(column As String) As Type
        Dim p = Entity.GetProperty(column.Trim, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        If p Is Nothing OrElse Not IsPlain(p.PropertyType) Then Return Nothing
        Return If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
    End Function

    ''' <summary>
    ''' Converts what a box holds to the column's type: amounts lose their commas, and an empty
    ''' amount, number or date, or the date hint MM/DD/YYYY, is stored as NULL.
    ''' </summary>
    Protected Shared Function ToColumnValue(value As Object, type As Type) As Object
        If type Is GetType(Boolean) Then
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse value.ToString() = "" Then Return False
            Return CBool(value)
        End If
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
        If type Is GetType(String) Then Return value.ToString()
        Dim text = value.ToString().Replace(",", "").Replace("$", "").Trim()
        If text = "" OrElse text = "MM/DD/YYYY" Then Return DBNull.Value
        If type Is GetType(Date) Then Return CDate(text)
        If type Is GetType(Decimal) OrElse type Is GetType(Double) Then Return CDec(text)
        Return CLng(text)
    End Function

    ''' <summary>Column name and the value of its property, converted, for each mapped column.</summary>
    Protected Function MappedValues() As Dictionary(Of String, Object)
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each kv In _map
            Dim value = PropertyValue(kv.Value)
            Dim p = Me.GetType().GetProperty(kv.Value, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            ' A Nullable property left empty (a Yes / No pair with neither checked) stores NULL.
            values(kv.Key) = If(value Is Nothing AndAlso p IsNot Nothing AndAlso Nullable.GetUnderlyingType(p.PropertyType) IsNot Nothing,
                                DBNull.Value, ToColumnValue(value, ColumnType(kv.Key)))
        Next
        Return values
    End Function

    ''' <summary>The raw value of a mapped property, as the validators read it.</summary>
    Public Function PropertyValue(name As String) As Object
        Dim p = Me.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        Return If(p Is Nothing, Nothing, p.GetValue(Me))
    End Function

    ''' <summary>Mapped column and property pairs, for the validators.</summary>
    Public ReadOnly Property ColumnMap As IList(Of KeyValuePair(Of String, String))
        Get
            Return _map
        End Get
    End Property

    Public Function MappedColumnType(column As String) As Type
        Return ColumnType(column)
    End Function

    ''' <summary>Fills DtFiler with the payer's business entity; FilerId is the payer's Id.</summary>
    Public Overridable Sub RetrievePayerData(filerId As Integer)
        CurrFilerId = filerId
        DtFiler = Query("SELECT be.*, f.Id AS FilerId FROM Filer f INNER JOIN BusinessEntity be ON f.FilerEntityId = be.Id WHERE f.Id = @FilerId",
                        New SQLiteParameter("@FilerId", filerId))
    End Sub

    ''' <summary>
    ''' The recipient's columns of BusinessEntity, with Id and RecipientId both the recipient's Id,
    ''' as FillData reads them.
    ''' </summary>
    Private Shared Function RecipientColumns(except As ICollection(Of String)) As String
        Return String.Join(", ", Columns(GetType(Model.BusinessEntity)).
            Where(Function(p) p.Name <> "Id" AndAlso Not except.Contains(p.Name, StringComparer.OrdinalIgnoreCase)).
            Select(Function(p) "be." & p.Name)) & ", r.Id AS Id, r.Id AS RecipientId, r.FilerId, r.FilerRecipientNumber"
    End Function

    Private Const RecipientJoin As String = " FROM Recipient r INNER JOIN BusinessEntity be ON r.RecipientEntityId = be.Id "

    ''' <summary>Fills DtTax with the recipient alone, for a new form.</summary>
    Public Overridable Sub RetrieveRecipientData(recipientId As Integer, filerId As Integer)
        Me.RecipientId = recipientId
        CurrFilerId = filerId
        TransId = String.Empty
        DtTax = Query("SELECT " & RecipientColumns(New String() {}) & RecipientJoin & "WHERE r.Id = @RecipientId AND r.FilerId = @FilerId",
                      New SQLiteParameter("@RecipientId", recipientId), New SQLiteParameter("@FilerId", filerId))
    End Sub

    ''' <summary>
    ''' Fills DtTax with the recipient and the saved form whose ClientId is trans. The form's own
    ''' Id is FormId; Id stays the recipient's.
    ''' </summary>
    Public Overridable Function RetrieveTaxData(recipientId As Integer, filerId As Integer, trans As String) As DataTable
        Me.RecipientId = recipientId
        CurrFilerId = filerId
        TransId = trans
        Dim stand = TableColumns()
        Dim formColumns = Columns(Entity).Select(Function(p) p.Name).Where(Function(n) n <> "Id" AndAlso n <> "RecipientId" AndAlso stand.Contains(n)).ToList()
        Dim entityColumns = Columns(GetType(Model.BusinessEntity)).Select(Function(p) p.Name).ToList()
        Dim own = formColumns.Where(Function(n) Not entityColumns.Contains(n, StringComparer.OrdinalIgnoreCase)).Select(Function(n) "t." & n)
        DtTax = Query("SELECT t.rowid AS FormId, " & String.Join(", ", own) & ExtraTaxColumns & ", " & RecipientColumns(New String() {}) & RecipientJoin &
                      "INNER JOIN " & TableName & " t ON t.RecipientId = r.Id WHERE r.Id = @RecipientId AND r.FilerId = @FilerId AND t.ClientId = @ClientId",
                      New SQLiteParameter("@RecipientId", recipientId), New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@ClientId", trans))
        Return DtTax
    End Function

    ''' <summary>Form columns a control reads under another name (", t.Column AS Name").</summary>
    Protected Overridable ReadOnly Property ExtraTaxColumns As String = ""

    ''' <summary>
    ''' Inserts the form when it has no ClientId yet (giving it one), else updates the saved form.
    ''' Returns the problems found, keyed by field; empty when saved.
    ''' </summary>
    Public Overridable Function UpdateTaxData() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Try
            Dim values = MappedValues()
            values("RecipientId") = RecipientId
            values("IsFinished") = True
            If ColumnType("TaxYear") IsNot Nothing Then values("TaxYear") = CInt(Val(SoftwareTaxYear))
            Dim isNew = String.IsNullOrEmpty(TransId)
            If isNew Then
                TransId = NextClientId(TableName, RecipientId)
                ' A new form is neither printed nor e-filed; some tables give these flags no default.
                If Not values.ContainsKey("IsPrinted") Then values("IsPrinted") = False
                If Not values.ContainsKey("IsEFile") Then values("IsEFile") = False
            End If
            values("ClientId") = TransId
            KeepTableColumns(values)
            Dim names = values.Keys.ToList()
            Dim parameters = names.Select(Function(n, i) New SQLiteParameter("@p" & i, values(n))).ToArray()
            If isNew Then
                Execute("INSERT INTO " & TableName & " (" & String.Join(", ", names) & ") VALUES (" &
                        String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")", parameters)
            Else
                Dim updated = Execute("UPDATE " & TableName & " SET " & String.Join(", ", names.Select(Function(n, i) n & " = @p" & i)) &
                        " WHERE ClientId = @ClientId AND RecipientId = @RecipientId",
                        parameters.Concat({New SQLiteParameter("@ClientId", TransId), New SQLiteParameter("@RecipientId", RecipientId)}).ToArray())
                If updated = 0 Then result.Add("TransId", "The saved form was not found.")
            End If
        Catch ex As Exception
            result.Add("Database", ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The next ClientId among the recipient's forms in the table: two digits ("01", "02" ...), the
    ''' NCHAR(2) the update scripts give the column and the number the form lists hand back.
    ''' </summary>
    Friend Shared Function NextClientId(table As String, recipientId As Long) As String
        Dim last = Query("SELECT IfNull(MAX(CAST(ClientId AS INTEGER)), 0) FROM " & table & " WHERE RecipientId = @RecipientId",
                         New SQLiteParameter("@RecipientId", recipientId)).Rows(0)(0)
        Return (CInt(last) + 1).ToString("00")
    End Function

    ''' <summary>Deletes the saved form (its ClientId for this recipient).</summary>
    Public Overridable Sub Delete()
        If Not String.IsNullOrEmpty(TransId) Then
            Execute("DELETE FROM " & TableName & " WHERE ClientId = @ClientId AND RecipientId = @RecipientId",
                    New SQLiteParameter("@ClientId", TransId), New SQLiteParameter("@RecipientId", RecipientId))
        End If
        TransId = String.Empty
        DtTax.Clear()
    End Sub


    ''' <summary>
    ''' Saves a summary form, one row a payer: updates the payer's row of the table, else inserts it.
    ''' extra holds columns that no property maps (flags chosen from a list); keys are further columns
    ''' that tell the payer's rows apart (the year a W-3C corrects).
    ''' </summary>
    Protected Function SaveForFiler(filerId As Integer, Optional extra As Dictionary(Of String, Object) = Nothing, Optional keys As String() = Nothing) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Try
            Dim values = MappedValues()
            values.Remove("RecipientId") : values.Remove("ClientId")
            If extra IsNot Nothing Then
                For Each kv In extra
                    values(kv.Key) = kv.Value
                Next
            End If
            values("FilerId") = filerId
            KeepTableColumns(values)
            Dim names = values.Keys.ToList()
            Dim parameters = names.Select(Function(n, i) New SQLiteParameter("@p" & i, values(n))).ToArray()
            Dim updated = Execute("UPDATE " & TableName & " SET " & String.Join(", ", names.Select(Function(n, i) n & " = @p" & i)) &
                                  " WHERE FilerId = @FilerId" & String.Concat(If(keys, {}).Select(Function(k) " AND " & k & " = @p" & names.IndexOf(k))), parameters.Concat({New SQLiteParameter("@FilerId", filerId)}).ToArray())
            If updated = 0 Then
                Execute("INSERT INTO " & TableName & " (" & String.Join(", ", names) & ") VALUES (" &
                        String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")", parameters)
            End If
        Catch ex As Exception
            result.Add("Database", ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>The filter of the filing kind the lists offer: 0 e-filed, 1 paper, else all.</summary>
    Protected Shared Function FilingFilter(filing As Integer, tableAlias As String) As String
        Select Case filing
            Case 0 : Return " AND " & tableAlias & ".IsEFile = 1"
            Case 1 : Return " AND " & tableAlias & ".IsEFile = 0"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>Saves the payer's contact as the summary forms show it.</summary>
    Protected Sub SaveFilerContact(filerId As Integer, name As String, phone As String, fax As String, email As String)
        Execute("UPDATE BusinessEntity SET CompContactName = @Name, Phone = @Phone, Fax = @Fax, CompContactEmail = @Email WHERE Id = (SELECT FilerEntityId FROM Filer WHERE Id = @FilerId)",
                New SQLiteParameter("@Name", name), New SQLiteParameter("@Phone", phone), New SQLiteParameter("@Fax", fax),
                New SQLiteParameter("@Email", email), New SQLiteParameter("@FilerId", filerId))
    End Sub

    ''' <summary>The country's name from lkupCountry; the code itself when it is unknown.</summary>
    Public Function GetCountry(code As String) As String
        Dim dt = Query("SELECT Name FROM lkupCountry WHERE Code = @Code", New SQLiteParameter("@Code", If(code, "")))
        Return If(dt.Rows.Count > 0, dt.Rows(0)("Name").ToString(), code)
    End Function

End Class
