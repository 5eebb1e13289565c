Imports System.Configuration
Imports System.Data.SQLite
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports FireFormInterfaces
Imports LanraNix.Utilities
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' One sheet slot to print: a saved form with its payer and recipient, or a void, blank or totals
''' slot.
''' </summary>
Public Class PrintItem
    ''' <summary>
    ''' The whole saved row of the form table, read by PrepareForm with SELECT *. Only form slots
    ''' set it, so VOID, BLANK and TOTAL slots leave it Nothing, and FormLines and ToDataObject
    ''' check Kind before reading it.
    ''' </summary>
    Public Property Form As DataRow
    ''' <summary>
    ''' The payer's BusinessEntity row from PayerRow. Form, VOID and TOTAL slots set it; a BLANK
    ''' slot leaves it Nothing.
    ''' </summary>
    Public Property Payer As DataRow
    ''' <summary>
    ''' The recipient's BusinessEntity columns plus the recipient's FilerId, from RecipientRow. Only
    ''' form slots set it.
    ''' </summary>
    Public Property Recipient As DataRow
    ''' <summary>"" for a form, else "VOID", "BLANK" or "TOTAL".</summary>
    Public Property Kind As String = String.Empty
    ''' <summary>
    ''' A copy of the running totals made by PrintTotal, so clearing _totals afterward does not
    ''' empty it. Only TOTAL slots carry it.
    ''' </summary>
    Public Property Totals As Dictionary(Of String, Decimal)
End Class

''' <summary>
''' What the PrintTax view models share: the lists of forms to print and printed (the IsPrinted
''' flags of the form table), preparing the chosen forms, masking, totals and printing. Forms with
''' a print class in the print library go through it (found by its FormType, FormYear and Print
''' attributes); the others through one plain page of their boxes and values. TSelf gives each
''' form type its own BPrintError flag.
''' </summary>
Public MustInherit Class PrintTaxBase(Of TSelf)
    Inherits BaseVm

    ''' <summary>Set when a print run fails; TaxPrint clears it before each form type.</summary>
    Public Shared Property BPrintError As Boolean

    Protected ReadOnly CurrMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Matched against the print library's FormType attribute, and used in temporary PDF names,
    ''' instruction file names and the plain page header. The value "W-2" also splits the
    ''' recipient's name into its person parts.
    ''' </summary>
    Public ReadOnly Property FormName As String
    ''' <summary>
    ''' The form table. The lists, the IsPrinted flags and the rows that PrepareForm and CombineForm
    ''' read all come from it.
    ''' </summary>
    Public ReadOnly Property TableName As String
    ''' <summary>Data class property = form table column, for the print library's data objects.</summary>
    Protected Property DataMap As String = String.Empty
    ''' <summary>The PDF the last View or Print made.</summary>
    Public Property LastPdfPath As String

    ''' <summary>
    ''' The batch in print order. PrepareForm, PrintOnSecondForm and PrintTotal fill it, and
    ''' PrintBatch empties it in its Finally, even after a failure or an empty batch.
    ''' </summary>
    Protected ReadOnly Items As New List(Of PrintItem)
    ''' <summary>
    ''' Sums per amount column, kept across CombineForm calls. Only PrintTotal copies them out and
    ''' clears them.
    ''' </summary>
    Private ReadOnly _totals As New Dictionary(Of String, Decimal)
    ''' <summary>
    ''' Set by PrintLast4Ssn for the next batch and reset in PrintBatch's Finally. Only recipient
    ''' TINs are masked; payer TINs print whole.
    ''' </summary>
    Private _maskTin As Boolean

    Protected Sub New(host As MdiHostVm, formName As String, tableName As String)
        CurrMdiHostVm = host
        Me.FormName = formName
        Me.TableName = tableName
    End Sub

#Region "Data"

    Private Shared ReadOnly ColumnCache As New Dictionary(Of String, HashSet(Of String))(StringComparer.OrdinalIgnoreCase)

    Protected Shared Function HasColumn(table As String, column As String) As Boolean
        If Not ColumnCache.ContainsKey(table) Then
            ColumnCache(table) = New HashSet(Of String)(Query("PRAGMA table_info(" & table & ")").Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString()), StringComparer.OrdinalIgnoreCase)
        End If
        ' The set ignores case, so asking for "iscorrected" finds a column saved as IsCorrected.
        Return ColumnCache(table).Contains(column)
    End Function

    ''' <summary>The id of the saved form: the recipient's trans-th form of the table, by Id.</summary>
    Protected Function FormId(table As String, recipId As String, trans As String) As Long
        ' The recipient's forms are ordered by Id and the trans number picks one by position:
        ' trans "02" gives OFFSET 1, the second form. "", "0" and text that Val reads as 0 are
        ' clamped to OFFSET 0, the first form. Val also reads the leading digits of the recipient
        ' id.
        Dim rows = Query("SELECT Id FROM " & table & " WHERE RecipientId = @RecipientId ORDER BY Id LIMIT 1 OFFSET @Offset",
                         New SQLiteParameter("@RecipientId", CLng(Val(recipId))), New SQLiteParameter("@Offset", Math.Max(CInt(Val(trans)) - 1, 0)))
        ' -1 when the recipient has fewer forms than trans asks for. Callers pass it on as an Id,
        ' so their lookup finds no form unless some row carries Id -1.
        Return If(rows.Rows.Count = 0, -1, CLng(rows.Rows(0)(0)))
    End Function

    Protected Shared Function EntityRow(sql As String, id As Long) As DataRow
        Dim rows = Query(sql, New SQLiteParameter("@Id", id))
        Return If(rows.Rows.Count = 0, Nothing, rows.Rows(0))
    End Function

    Protected Shared Function PayerRow(filerId As Long) As DataRow
        ' Goes from the filer's id to its BusinessEntity through FilerEntityId; only the entity's
        ' columns are returned.
        Return EntityRow("SELECT e.* FROM Filer f JOIN BusinessEntity e ON e.Id = f.FilerEntityId WHERE f.Id = @Id", filerId)
    End Function

    Protected Shared Function RecipientRow(recipientId As Long) As DataRow
        Return EntityRow("SELECT e.*, r.FilerId FROM Recipient r JOIN BusinessEntity e ON e.Id = r.RecipientEntityId WHERE r.Id = @Id", recipientId)
    End Function

    Public Shared Function EntityName(e As DataRow) As String
        If e Is Nothing Then Return String.Empty
        Dim name = Text(e, "EntityName1")
        ' With no company name, the person parts are joined with spaces. Trim drops empty ends,
        ' and one Replace pass turns the double space left by an empty middle name into one:
        ' "Ann", "", "Lee", "" gives "Ann Lee". Three blanks in a row still leave a double space.
        If name = "" Then name = Trim(Text(e, "PersNameFirst") & " " & Text(e, "PersNameMiddle") & " " & Text(e, "PersNameLast") & " " & Text(e, "PersNameSuffix")).Replace("  ", " ")
        Return name
    End Function

    Public Shared Function TaxId(e As DataRow) As String
        ' A row without a TaxId column gives "", through Text.
        Dim tin = Text(e, "TaxId")
        Try
            ' When Decrypt throws FormatException the stored text is returned as it is, so a TIN
            ' saved unencrypted still prints. Any other exception passes to the caller.
            Return DataEncryption.Decrypt(tin)
        Catch ex As FormatException
            Return tin
        End Try
    End Function

    Protected Shared Function Text(row As DataRow, column As String) As String
        ' Gives "" for a missing row, for a column the row's table lacks and for a null; any other
        ' value comes back as trimmed text. This lets one method read payer, recipient and list
        ' rows whose columns differ.
        If row Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return String.Empty
        Return row(column).ToString().Trim()
    End Function

#End Region

#Region "Lists"

    ''' <summary>
    ''' Fills the payer's forms not yet printed into payees and those printed into printed. Each item
    ''' is a row of RecipientId, FormKey (ends in the two-digit trans number) and TaxIdAndEntityName.
    ''' </summary>
    Public Overridable Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, isCorrected As Boolean, method As Integer, printTopHalf As Boolean)
        ' isCorrected narrows the lists only where the table has an IsCorrected column.
        FillLists(TableName, filerId, payees, printed, sort, search, isCorrected, method, Nothing, Nothing)
    End Sub

    Public Overridable Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, method As Integer, printTopHalf As Boolean)
        ' Passing Nothing for isCorrected lists corrected and original forms alike.
        FillLists(TableName, filerId, payees, printed, sort, search, Nothing, method, Nothing, Nothing)
    End Sub

    Protected Sub FillLists(table As String, filerId As Integer, payees As ListBox, printed As ListBox, sort As String, search As String, isCorrected As Boolean?, method As Integer, filterColumn As String, filterValue As Object)
        Dim dt = RecipientList(table, filerId, isCorrected, method, filterColumn, filterValue)
        ' Text equal to the search box's placeholder, SearchRecipient, counts as no search.
        If Not String.IsNullOrWhiteSpace(search) AndAlso search <> New PrintTaxForms().SearchRecipient Then
            ' A substring match that ignores case, on the decrypted TIN and the name: "lee" keeps
            ' "123-45-6789  Ann Lee".
            For Each row In dt.Select().Where(Function(r) Not r("TaxIdAndEntityName").ToString().ToLower().Contains(search.Trim().ToLower()))
                row.Delete()
            Next
            ' Delete only marks the rows; AcceptChanges removes them for good, so both views below
            ' show only the matches.
            dt.AcceptChanges()
        End If
        ' Any other sort text, including none, orders by the decrypted TIN text.
        Dim order = "TaxId"
        Select Case sort
            Case "First Name" : order = "FirstName"
            Case "Last Name" : order = "LastName"
            Case "Company Name" : order = "EntityName"
        End Select
        ' Both lists are views over the same table. payees gets IsPrinted 0 and printed any other
        ' value, so each form shows in one list. A null IsPrinted matches neither filter, so that
        ' form shows in neither.
        For Each pair In {New KeyValuePair(Of ListBox, String)(payees, "IsPrinted = 0"), New KeyValuePair(Of ListBox, String)(printed, "IsPrinted <> 0")}
            ' DataSource is cleared before Items.Clear, because a bound ListBox does not allow
            ' changes to its Items.
            pair.Key.DataSource = Nothing
            pair.Key.Items.Clear()
            ' The members are set before DataSource, so the binding uses them at once and
            ' SelectedValue yields the RecipientId.
            pair.Key.DisplayMember = "TaxIdAndEntityName"
            pair.Key.ValueMember = "RecipientId"
            pair.Key.DataSource = New DataView(dt, pair.Value, order, DataViewRowState.CurrentRows)
        Next
    End Sub

    Public Function RecipientList(table As String, filerId As Integer, isCorrected As Boolean?, method As Integer, Optional filterColumn As String = Nothing, Optional filterValue As Object = Nothing) As DataTable
        ' Seq counts the recipient's forms whose Id is no greater than this one. That is the
        ' 1-based position FormId later reads back: forms with Id 7 and 9 get Seq 1 and 2. It
        ' counts all of the recipient's forms, not just the filtered ones, which matches FormId's
        ' unfiltered OFFSET.
        Dim sql = "SELECT f.RecipientId, f.IsPrinted, e.TaxId, e.EntityName1, e.PersNameFirst AS FirstName, e.PersNameLast AS LastName, e.PersNameFirst, e.PersNameLast, e.PersNameMiddle, e.PersNameSuffix, " &
                  "(SELECT COUNT(*) FROM " & table & " g WHERE g.RecipientId = f.RecipientId AND g.Id <= f.Id) AS Seq " &
                  "FROM " & table & " f JOIN Recipient r ON r.Id = f.RecipientId JOIN BusinessEntity e ON e.Id = r.RecipientEntityId WHERE r.FilerId = @FilerId"
        Dim parameters As New List(Of SQLiteParameter) From {New SQLiteParameter("@FilerId", filerId)}
        ' A filter is added only when the table has its column, so one method serves tables with
        ' and without these columns.
        If isCorrected.HasValue AndAlso HasColumn(table, "IsCorrected") Then
            sql &= " AND f.IsCorrected = @IsCorrected"
            parameters.Add(New SQLiteParameter("@IsCorrected", isCorrected.Value))
        End If
        ' method 0 lists paper forms (IsEFile false) and method 1 e-filed ones; any other number
        ' adds no filter.
        If (method = 0 OrElse method = 1) AndAlso HasColumn(table, "IsEFile") Then
            sql &= " AND f.IsEFile = @IsEFile"
            parameters.Add(New SQLiteParameter("@IsEFile", method = 1))
        End If
        ' CStr of a Nothing value gives "", so a filter with no value is ignored. The column name
        ' goes into the SQL only after HasColumn has found it in the table.
        If filterColumn IsNot Nothing AndAlso Not String.IsNullOrEmpty(CStr(filterValue)) AndAlso HasColumn(table, filterColumn) Then
            sql &= " AND f." & filterColumn & " = @Filter"
            parameters.Add(New SQLiteParameter("@Filter", filterValue))
        End If
        ' ORDER BY f.Id keeps each recipient's forms in Seq order until the views re-sort them.
        Dim dt = Query(sql & " ORDER BY f.Id", parameters.ToArray())
        dt.Columns.Add("FormKey", GetType(String))
        dt.Columns.Add("EntityName", GetType(String))
        dt.Columns.Add("TaxIdAndEntityName", GetType(String))
        For Each row As DataRow In dt.Rows
            ' TaxId is replaced by its decrypted text, so sorting by TaxId and the search both see
            ' plain TINs.
            row("TaxId") = TaxId(row)
            ' EntityName works on this row because the query selects EntityName1 and the PersName
            ' columns under their own names, besides the FirstName and LastName aliases.
            row("EntityName") = EntityName(row)
            ' Seq is padded to two digits: recipient 42's third form gets "42-03", and a hundredth
            ' form gives "42-100".
            row("FormKey") = row("RecipientId").ToString() & "-" & CInt(row("Seq")).ToString("00")
            row("TaxIdAndEntityName") = row("TaxId").ToString() & "  " & row("EntityName").ToString()
        Next
        ' Column 0 is the recipient id and column 1 ends in the trans number, as TaxPrint reads them.
        dt.Columns("FormKey").SetOrdinal(1)
        Return dt
    End Function

    Protected Sub SetPrintedFlag(table As String, recipId As String, trans As String, printed As Boolean)
        ' The form is found by position, the same way PrepareForm finds it. A flag set to True
        ' moves the form to the printed list the next time FillLists runs.
        Execute("UPDATE " & table & " SET IsPrinted = @IsPrinted WHERE Id = @Id", New SQLiteParameter("@IsPrinted", printed), New SQLiteParameter("@Id", FormId(table, recipId, trans)))
    End Sub

#End Region

#Region "Prepare"

    ''' <summary>Adds the recipient's saved form to the batch; "99999" ids add the void slot.</summary>
    Protected Sub PrepareForm(compId As String, recipId As String, trans As String)
        ' Used only for ValueOfTransIdForVoid.
        Dim forms As New PrintTaxForms
        If recipId = "99999" Then
            ' With the 99999 id, only the trans value ValueOfTransIdForVoid adds a VOID slot, and
            ' that slot carries just the payer; any other trans value adds nothing.
            If trans = forms.ValueOfTransIdForVoid Then Items.Add(New PrintItem With {.Kind = "VOID", .Payer = PayerRow(CLng(Val(compId)))})
            Return
        End If
        Dim rows = Query("SELECT * FROM " & TableName & " WHERE Id = @Id", New SQLiteParameter("@Id", FormId(TableName, recipId, trans)))
        ' A recipient without that form adds nothing, so the batch can be shorter than the
        ' selection.
        If rows.Rows.Count = 0 Then Return
        ' The payer and recipient rows are read again for each form; nothing is cached.
        Items.Add(New PrintItem With {.Form = rows.Rows(0), .Payer = PayerRow(CLng(Val(compId))), .Recipient = RecipientRow(CLng(Val(recipId)))})
    End Sub

    ''' <summary>The next batch starts on the second form of the sheet.</summary>
    Public Sub PrintOnSecondForm(compId As String)
        ' The blank goes first, so the first saved form lands in the sheet's second slot on the
        ' plain page, where FormLines gives a blank no lines. PrintThroughLibrary passes only form
        ' and TOTAL slots on, so on that path the blank shifts nothing.
        Items.Insert(0, New PrintItem With {.Kind = "BLANK"})
    End Sub

    ''' <summary>The next batch shows only the last four digits of the recipients' TINs.</summary>
    Public Sub PrintLast4Ssn()
        _maskTin = True
    End Sub

    ''' <summary>Adds the amounts of the recipient's form to the running totals.</summary>
    Protected Sub CombineForm(compId As String, recipId As String, trans As String)
        ' Void entries carry no amounts.
        If recipId = "99999" Then Return
        Dim rows = Query("SELECT * FROM " & TableName & " WHERE Id = @Id", New SQLiteParameter("@Id", FormId(TableName, recipId, trans)))
        If rows.Rows.Count = 0 Then Return
        ' Every Decimal or Double column is summed under its column name. A column that is null on
        ' every form never gets a key, so it is absent from the totals rather than shown as 0.
        For Each col As DataColumn In rows.Columns
            If IsAmount(col) AndAlso Not IsDBNull(rows.Rows(0)(col)) Then
                ' The value is read back from its text with Val: 1250.5 and then 300 sum to
                ' 1550.5.
                _totals(col.ColumnName) = If(_totals.ContainsKey(col.ColumnName), _totals(col.ColumnName), 0D) + CDec(Val(rows.Rows(0)(col).ToString()))
            End If
        Next
    End Sub

    ''' <summary>Adds the totals slot of the combined forms to the batch.</summary>
    Public Sub PrintTotal(compId As String, trans As String)
        ' The dictionary is copied, so the slot keeps its sums after _totals is cleared for the
        ' next group.
        Items.Add(New PrintItem With {.Kind = "TOTAL", .Payer = PayerRow(CLng(Val(compId))), .Totals = New Dictionary(Of String, Decimal)(_totals)})
        _totals.Clear()
    End Sub

    Protected Shared Function IsAmount(column As DataColumn) As Boolean
        ' Only Decimal and Double columns count as amounts; integers, text and booleans are
        ' neither summed nor printed as money.
        Return column.DataType Is GetType(Decimal) OrElse column.DataType Is GetType(Double)
    End Function

#End Region

#Region "Print"

    ''' <summary>
    ''' Bookkeeping columns that the plain page never prints as boxes.
    ''' </summary>
    Private Shared ReadOnly SkippedColumns As New HashSet(Of String)({"Id", "RecipientId", "FilerId", "IrsForm1096Id", "RecipientIrsFormDataId", "IsPrinted", "ClientId", "IsEFile", "IsFinished", "TaxYear"}, StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Prints the prepared batch as copy formType: output "View" makes a PDF and opens it, anything
    ''' else sends it to the default printer. The batch, masking and totals are then cleared.
    ''' </summary>
    Protected Sub PrintBatch(output As String, copy As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String, Optional formsPerPage As Integer = 2)
        Try
            ' An empty batch returns at once; the Finally still clears the batch and the masking.
            If Items.Count = 0 Then Return
            ' The shifts are read with Val, so "" or text that isn't a number gives 0. Both print
            ' paths receive them.
            Dim offset As New PointF(CSng(Val(leftRight)), CSng(Val(upDown)))
            ' The year is SoftwareTaxYear read with Val. A PrePrinted format asks for an output
            ' template, any other for a whole-form one.
            Dim printClass = FindPrintClass(FormName, CInt(Val(SoftwareTaxYear)), copy, String.Equals(formsFormat, "PrePrinted", StringComparison.OrdinalIgnoreCase))
            ' The library path needs a print class, a DataMap to fill its data objects and at
            ' least one real form. A batch of only VOID, BLANK or TOTAL slots goes to the plain
            ' page.
            If printClass IsNot Nothing AndAlso DataMap <> "" AndAlso Items.Any(Function(i) i.Kind = "") Then
                ' Copy names ending in "UP", such as "3UP" or "4UP", fill each sheet with one
                ' recipient.
                PrintThroughLibrary(printClass, output, offset, copy.EndsWith("UP"))
            Else
                PrintPlain(output, copy, offset, CSng(Val(secondForm)), formsPerPage)
            End If
        Catch ex As Exception
            ' The flag is set and the error is rethrown, so the caller both gets the exception and
            ' can read the flag for this form type.
            BPrintError = True
            Throw
        Finally
            Items.Clear()
            _maskTin = False
        End Try
    End Sub

    ''' <summary>
    ''' Filled once per TSelf, when the class is first used: every concrete IPrint class in the
    ''' assembly that holds LanviLor.Render.
    ''' </summary>
    Private Shared ReadOnly PrintClasses As List(Of Type) = GetType(LanviLor.Render).Assembly.GetTypes().Where(Function(t) GetType(IPrint).IsAssignableFrom(t) AndAlso t.IsClass AndAlso Not t.IsAbstract).ToList()

    ''' <summary>The copy a template prints: "Copy X" in its name, else the letter ending its L-code (5111_LMB is B).</summary>
    Public Shared Function CopyOfTemplate(template As String) As String
        Dim up = template.ToUpperInvariant()
        ' COPY followed by A to D, 1 or 2, and not by another letter: "X_COPYB_OUTPUT" gives "B",
        ' while "COPYBACKER" gives no match.
        Dim m = Regex.Match(up, "COPY([A-D12])(?![A-Z])")
        If m.Success Then Return m.Groups(1).Value
        ' Otherwise the pattern is four digits, "_L", the shortest run of letters and digits, then
        ' A to D, an optional digit and "-" or "_". "5111_LA2-X" gives "A".
        m = Regex.Match(up, "^\d{4}_L[A-Z0-9]*?([A-D])\d?[-_]")
        ' Nothing when neither pattern matches. VB's = treats Nothing as "", so such a template
        ' matches an empty copy.
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function

    ''' <summary>The print class of form, year and copy, for pre-printed paper (output only) or plain paper (whole form); backers and classes with no form slots hold no values and are left out.</summary>
    Public Shared Function FindPrintClass(form As String, year As Integer, copy As String, prePrinted As Boolean) As Type
        Dim candidates = PrintClasses.Where(Function(t)
                                                Dim ft = t.GetCustomAttribute(Of FormTypeAttribute)()
                                                Dim fy = t.GetCustomAttribute(Of FormYearAttribute)()
                                                Dim pa = t.GetCustomAttribute(Of PrintAttribute)()
                                                ' A class is kept only when it has all three
                                                ' attributes, its form and year match, its template
                                                ' is not a backer, its FORMS_PER_PAGE is missing or
                                                ' not 0, and its copy letter equals the copy asked
                                                ' for. A copy longer than two characters may instead
                                                ' appear anywhere in the upper-cased template name,
                                                ' so it must be upper case to match there.
                                                Return ft IsNot Nothing AndAlso fy IsNot Nothing AndAlso pa IsNot Nothing AndAlso
                                                    String.Equals(ft.FormType, form, StringComparison.OrdinalIgnoreCase) AndAlso fy.Year = year AndAlso
                                                    Not pa.TemplateFileName.ToUpperInvariant().Contains("BACKER") AndAlso CInt(If(t.GetField("FORMS_PER_PAGE")?.GetValue(Nothing), 1)) <> 0 AndAlso
                                                    (CopyOfTemplate(pa.TemplateFileName) = copy OrElse (copy.Length > 2 AndAlso pa.TemplateFileName.ToUpperInvariant().Contains(copy)))
                                            End Function).ToList()
        ' "OU?T?PUT" matches OUTPUT, OUPUT, OTPUT or OPUT in the template name.
        Dim wanted = If(prePrinted, "OU?T?PUT", "FRVW")
        ' With no template of the wanted kind, the first candidate is taken; with no candidates
        ' the result is Nothing, and PrintBatch then uses the plain page.
        Return If(candidates.FirstOrDefault(Function(t) Regex.IsMatch(t.GetCustomAttribute(Of PrintAttribute)().TemplateFileName.ToUpperInvariant(), wanted)), candidates.FirstOrDefault())
    End Function

    ''' <summary>A 3-up or 4-up sheet (copy "3UP" or "4UP") holds one recipient's copies in every slot.</summary>
    Private Sub PrintThroughLibrary(printClass As Type, output As String, offset As PointF, sameRecipientPerPage As Boolean)
        Dim printer = CType(Activator.CreateInstance(printClass), IPrint)
        ' The first generic argument of ExtractOperableItems' return type is the interface of the
        ' library's data objects. The first concrete class in that assembly that implements it is
        ' used. When there is none, First throws and PrintBatch sets BPrintError.
        Dim iface = printClass.GetMethod("ExtractOperableItems").ReturnType.GetGenericArguments()(0)
        Dim dataType = printClass.Assembly.GetTypes().First(Function(t) iface.IsAssignableFrom(t) AndAlso t.IsClass AndAlso Not t.IsAbstract)
        Dim forms As New List(Of Object)
        ' Only form and TOTAL slots become data objects; VOID and BLANK slots never reach the
        ' library.
        For Each item In Items.Where(Function(i) i.Kind = "" OrElse i.Kind = "TOTAL")
            forms.Add(ToDataObject(dataType, item))
        Next
        ' Output is flattened. The 3-up and 4-up copies use the Recipient kind and every other
        ' copy uses Packed; the shifts go in as the pre-printed offset.
        Dim parameters As New PrintParameters With {.PrintType = PrintParameters.PrintTypeEnum.Flatten, .FormKind = If(sameRecipientPerPage, PrintParameters.FormKindEnum.Recipient, PrintParameters.FormKindEnum.Packed), .PrePrintedOffset = offset}
        If output = "View" Then
            ' The stream is copied to a temporary file by ShowPdf and disposed afterward.
            Using pdf = printer.PrintToPDF(forms, parameters)
                ShowPdf(pdf)
            End Using
        Else
            printer.Print(forms, parameters)
        End If
    End Sub

    Private Function ToDataObject(dataType As Type, item As PrintItem) As Object
        Dim data = Activator.CreateInstance(dataType)
        ' Each TryCast leaves the payer or recipient fields alone when the library's data class
        ' does not implement that interface.
        Dim payer = TryCast(data, IFireFormPayer)
        If payer IsNot Nothing AndAlso item.Payer IsNot Nothing Then
            ' Payer TINs are decrypted but never masked.
            payer.TinNumber = TaxId(item.Payer)
            payer.Name = EntityName(item.Payer)
            payer.StreetAddress = Text(item.Payer, "AddressStreetLine1")
            payer.StreetAddress2 = Text(item.Payer, "AddressStreetLine2")
            payer.City = Text(item.Payer, "AddressCity")
            payer.State = Text(item.Payer, "AddressStateOrProvince")
            payer.Country = Text(item.Payer, "AddressCountryCode")
            payer.PostalCode = Text(item.Payer, "AddressPostalCode")
            payer.PhoneNumber = Text(item.Payer, "Phone")
            payer.Email = Text(item.Payer, "EMail")
        End If
        Dim recipient = TryCast(data, IFireFormRecipient)
        If recipient IsNot Nothing Then
            ' A totals slot has no recipient, so "TOTALS" in the first-name field marks it.
            If item.Kind = "TOTAL" Then
                recipient.FirstName = "TOTALS"
            ElseIf item.Recipient IsNot Nothing Then
                recipient.TinNumber = RecipientTin(item.Recipient)
                ' The whole entity name goes into FirstName and EntityName2 into LastName.
                recipient.FirstName = EntityName(item.Recipient)
                recipient.LastName = Text(item.Recipient, "EntityName2")
                ' The name is split into its person parts only for W-2, and only when a last name
                ' is saved; a company recipient keeps the joined name.
                If FormName = "W-2" AndAlso Text(item.Recipient, "PersNameLast") <> "" Then
                    recipient.FirstName = Text(item.Recipient, "PersNameFirst")
                    recipient.MiddleName = Text(item.Recipient, "PersNameMiddle")
                    recipient.LastName = Text(item.Recipient, "PersNameLast")
                    recipient.Suffix = Text(item.Recipient, "PersNameSuffix")
                End If
                recipient.StreetAddress1 = Text(item.Recipient, "AddressStreetLine1")
                recipient.StreetAddress2 = Text(item.Recipient, "AddressStreetLine2")
                recipient.City = Text(item.Recipient, "AddressCity")
                recipient.State = Text(item.Recipient, "AddressStateOrProvince")
                recipient.Country = Text(item.Recipient, "AddressCountryCode")
                recipient.PostalCode = Text(item.Recipient, "AddressPostalCode")
                recipient.PhoneNumber = Text(item.Recipient, "Phone")
                recipient.Email = Text(item.Recipient, "EMail")
            End If
        End If
        ' DataMap is read as "Property=Column" pairs separated by semicolons, and entries without
        ' "=" are skipped: "P1=Col1;P2" sets only P1.
        For Each pair In DataMap.Split(";"c).Where(Function(p) p.Contains("="))
            Dim prop = dataType.GetProperty(pair.Split("="c)(0).Trim())
            Dim column = pair.Split("="c)(1).Trim()
            Dim value As Object = Nothing
            ' TOTAL slots take the column's sum, so a mapped column that isn't an amount stays
            ' empty on them.
            If item.Kind = "TOTAL" Then
                If item.Totals.ContainsKey(column) Then value = item.Totals(column)
            ElseIf item.Form.Table.Columns.Contains(column) AndAlso Not IsDBNull(item.Form(column)) Then
                value = item.Form(column)
            End If
            ' Unknown or read-only properties and null or absent values are skipped, which leaves
            ' the data class's default in place.
            If prop Is Nothing OrElse Not prop.CanWrite OrElse value Is Nothing Then Continue For
            ' Nullable properties are converted to their underlying type.
            Dim target = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
            Try
                ' String targets get ToString. Boolean targets go through CBool first, so a stored
                ' 1 or 0 becomes True or False. Other targets go through Convert.ChangeType. Only
                ' FormatException is caught; an InvalidCastException or OverflowException ends the
                ' run through PrintBatch.
                prop.SetValue(data, If(target Is GetType(String), value.ToString(), Convert.ChangeType(If(target Is GetType(Boolean), CObj(CBool(value)), value), target)))
            Catch ex As FormatException
                ' A date or number saved as text the box can't read stays empty.
            End Try
        Next
        Return data
    End Function

    Private Function RecipientTin(recipient As DataRow) As String
        Dim tin = TaxId(recipient)
        ' _maskTin applies to the whole batch, on both print paths.
        Return If(_maskTin, MaskTin(tin), tin)
    End Function

    ''' <summary>Keeps the last four digits: 123-45-6789 prints as XXX-XX-6789.</summary>
    Public Shared Function MaskTin(tin As String) As String
        Dim digits = 0
        Dim chars = tin.ToCharArray()
        ' Walks from the end and counts digits. Each digit after the fourth becomes X, and dashes
        ' and spaces stay: "12-3456789" gives "XX-XXX6789". A TIN of four digits or fewer is
        ' unchanged.
        For i = chars.Length - 1 To 0 Step -1
            If Char.IsDigit(chars(i)) Then
                digits += 1
                If digits > 4 Then chars(i) = "X"c
            End If
        Next
        Return New String(chars)
    End Function

    ''' <summary>The lines a form prints on the plain path: payer, recipient, then each filled box.</summary>
    Public Function FormLines(item As PrintItem, copy As String) As List(Of String)
        Dim lines As New List(Of String) From {"Form " & FormName & If(copy = "", "", "  Copy " & copy) & "  Tax year " & SoftwareTaxYear}
        ' The header is already built, but a BLANK slot returns a fresh empty list, so nothing is
        ' drawn in its slot.
        If item.Kind = "BLANK" Then Return New List(Of String)
        ' A VOID slot prints the header, the word VOID and the payer.
        If item.Kind = "VOID" Then lines.Add("VOID")
        If item.Payer IsNot Nothing Then
            lines.Add("Payer: " & EntityName(item.Payer) & "  TIN: " & TaxId(item.Payer))
            lines.Add("       " & Text(item.Payer, "AddressStreetLine1") & ", " & Text(item.Payer, "AddressCity") & ", " & Text(item.Payer, "AddressStateOrProvince") & " " & Text(item.Payer, "AddressPostalCode"))
        End If
        If item.Recipient IsNot Nothing Then
            lines.Add("Recipient: " & EntityName(item.Recipient) & "  TIN: " & RecipientTin(item.Recipient))
            lines.Add("       " & Text(item.Recipient, "AddressStreetLine1") & ", " & Text(item.Recipient, "AddressCity") & ", " & Text(item.Recipient, "AddressStateOrProvince") & " " & Text(item.Recipient, "AddressPostalCode"))
        End If
        If item.Kind = "TOTAL" Then
            lines.Add("TOTALS")
            For Each pair In item.Totals
                ' Totals print in the order their columns were first summed, in the current
                ' culture's N2 format, such as 1,550.50.
                lines.Add(BoxLabel(pair.Key) & ": " & pair.Value.ToString("N2"))
            Next
        ElseIf item.Form IsNot Nothing Then
            For Each col As DataColumn In item.Form.Table.Columns
                Dim value = item.Form(col)
                ' Skipped columns, nulls and blank text print nothing.
                If SkippedColumns.Contains(col.ColumnName) OrElse IsDBNull(value) OrElse value.ToString().Trim() = "" Then Continue For
                If TypeOf value Is Boolean Then
                    ' A true flag prints as X; a false one prints nothing at all.
                    If CBool(value) Then lines.Add(BoxLabel(col.ColumnName) & ": X")
                ElseIf IsAmount(col) Then
                    ' Zero amounts are left off, and other amounts print with two decimals.
                    If CDec(Val(value.ToString())) <> 0 Then lines.Add(BoxLabel(col.ColumnName) & ": " & CDec(Val(value.ToString())).ToString("N2"))
                ElseIf TypeOf value Is Date Then
                    lines.Add(BoxLabel(col.ColumnName) & ": " & CDate(value).ToString("MM/dd/yyyy"))
                Else
                    lines.Add(BoxLabel(col.ColumnName) & ": " & value.ToString())
                End If
            Next
        End If
        Return lines
    End Function

    ''' <summary>The box caption of a column: AmtFederalTax is "Federal Tax".</summary>
    Public Shared Function BoxLabel(column As String) As String
        ' A leading Amt, Sum or Is before a capital letter is dropped. Then a space goes before
        ' each capital that follows a lower-case letter or a digit: IsCorrected gives "Corrected"
        ' and Box1Amount gives "Box1 Amount".
        Dim name = Regex.Replace(column, "^(Amt|Sum|Is)(?=[A-Z])", "")
        Return Regex.Replace(name, "(?<=[a-z0-9])(?=[A-Z])", " ")
    End Function

    Private Sub PrintPlain(output As String, copy As String, offset As PointF, secondOffset As Single, formsPerPage As Integer)
        ' Registers the font resolver that the XFont below needs.
        LanviLor.FontResolver.Register()
        Dim document As New PdfDocument
        Dim font As New XFont(LanviLor.FontResolver.FamilyName, 9)
        Dim page As PdfPage = Nothing
        Dim gfx As XGraphics = Nothing
        For index = 0 To Items.Count - 1
            ' formsPerPage must be at least 1. Slot 0 starts a new page and disposes the previous
            ' page's graphics.
            Dim slot = index Mod formsPerPage
            If slot = 0 Then
                If gfx IsNot Nothing Then gfx.Dispose()
                page = document.AddPage()
                gfx = XGraphics.FromPdfPage(page)
            End If
            ' Each slot starts 36 points from the top plus upDown. The page height less 72 points
            ' is split evenly between the slots, and every slot after the first also gets
            ' secondForm's shift. On a 792-point page with 2 slots, slot 1 starts at 36 + 360 +
            ' upDown + secondForm.
            Dim y = 36 + offset.Y + slot * (page.Height.Point - 72) / formsPerPage + If(slot > 0, secondOffset, 0)
            For Each line In FormLines(Items(index), copy)
                ' Lines are drawn 36 points plus leftRight from the left edge, 12 points apart.
                gfx.DrawString(line, font, XBrushes.Black, 36 + offset.X, y)
                y += 12
            Next
        Next
        ' gfx belongs to the last page; it is set here because PrintBatch returns before this on
        ' an empty batch.
        gfx.Dispose()
        ' Each run writes a new temporary file, so earlier PDFs are not overwritten.
        Dim path = TempPdfPath()
        document.Save(path)
        LastPdfPath = path
        If output = "View" Then
            OpenPdf(path)
        Else
            ' Render gets a zero offset and an empty size, because the shifts are already drawn
            ' into the page.
            Dim render As New LanviLor.Render(New List(Of String) From {path}, New PointF(0, 0), SizeF.Empty)
            render.PrintPdf()
        End If
    End Sub

    Private Sub ShowPdf(pdf As Stream)
        Dim path = TempPdfPath()
        ' The local is named file, so the File class is reached by its full name.
        Using file As FileStream = System.IO.File.Create(path)
            pdf.CopyTo(file)
        End Using
        LastPdfPath = path
        OpenPdf(path)
    End Sub

    Protected Function TempPdfPath() As String
        ' Creates the folder when needed; the Guid keeps names apart across runs of the same form.
        Directory.CreateDirectory(PrintTaxForms.TempPdfFolder)
        Return Path.Combine(PrintTaxForms.TempPdfFolder, FormName & "_" & Guid.NewGuid().ToString("N") & ".pdf")
    End Function

    ''' <summary>Shows a PDF in the system's viewer; where none is set up the file stays for the caller.</summary>
    Public Shared Sub OpenPdf(path As String)
        ' With OpenViewer off nothing opens; every caller sets LastPdfPath first, so the file can
        ' still be found.
        If Not PrintTaxForms.OpenViewer Then Return
        Try
            ShellUtil.Open(path)
        Catch ex As System.ComponentModel.Win32Exception
            ' When ShellUtil.Open throws a Win32Exception, the user is told where the file was
            ' saved instead.
            MessageBox.Show("The form was saved as " & path & ".", "Print Tax Form")
        End Try
    End Sub

    ''' <summary>Opens (output "View") or prints the instructions PDF of the copy from the Instructions folder.</summary>
    Protected Sub PrintInstructions(output As String, copy As String, Optional orientation As String = "")
        ' Form "W-2", copy "B" and orientation "L" give "W-2_B_L.pdf"; an empty orientation gives
        ' "W-2_B.pdf".
        Dim name = FormName & "_" & copy & If(orientation = "", "", "_" & orientation) & ".pdf"
        Dim path = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Instructions", name)
        ' A missing file only shows a message, and LastPdfPath keeps its earlier value.
        If Not File.Exists(path) Then
            MessageBox.Show("The instructions " & name & " are not installed.", "Print Tax Form")
            Return
        End If
        LastPdfPath = path
        If output = "View" Then
            OpenPdf(path)
        Else
            Dim render As New LanviLor.Render(New List(Of String) From {path}, New PointF(0, 0), SizeF.Empty)
            render.PrintPdf()
        End If
    End Sub

#End Region

End Class
