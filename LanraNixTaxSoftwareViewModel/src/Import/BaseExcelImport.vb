Imports System.Configuration
Imports System.Data.SQLite
Imports System.Globalization
Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports LanraNix.Utilities

''' <summary>
''' The Excel import of one payer and one form type, in the order the import screen runs it:
''' GetExcelData reads the template that "Get Template" saved (its first row holds the Excel
''' column names of TemplateRelation: the recipient's columns, those of "Recipients List", then
''' the form's), ValidateExcelData marks the bad rows, GetImportErrorData / DeleteExcelErrorData /
''' SaveToErrorExcel move them to ErrorExcel, Modify (overwrite) or Update (add) saves the
''' recipients, and UpdateTaxForm saves one form a row in the table TemplateRelation names.
''' Each form's class only names its form type.
''' </summary>
Public MustInherit Class BaseExcelImport
    Inherits BaseVm

    Private Const ErrorColumn As String = "ValidationError"
    Private Const RecipientTable As String = "BusinessEntity"

    Private ReadOnly _filer As FilerVm
    ''' <summary>The form type as TemplateRelation.FormType and ErrorExcel.FileType hold it.</summary>
    Protected ReadOnly FormType As String
    ''' <summary>TemplateRelation's rows of the import: ExcelName, FormDBName, FormBoxName.</summary>
    Private _relation As DataTable
    Private _errors As New DataTable
    ''' <summary>The table GetExcelData filled, which the screen validates and trims.</summary>
    Private _lastData As DataTable
    ''' <summary>The payer's recipients, by encrypted TIN, as PrepareData reads them.</summary>
    Private ReadOnly _recipientIds As New Dictionary(Of String, Long)

    Public Property CorrectedYear As String

    Public ReadOnly Property RecipientList As String = "Recipients List"
    Public ReadOnly Property SelectPayer As String = "Select Payer"
    Public ReadOnly Property YearName As String = "Year"
    Public ReadOnly Property String1 As String = " Reading "
    Public ReadOnly Property String2 As String = " data from the Excel file..."
    Public ReadOnly Property StringValidate As String = " Validating "
    Public ReadOnly Property StringChecking As String = " Checking "
    Public ReadOnly Property StringRecord As String = " Recording "
    Public ReadOnly Property StringSaving As String = " Saving "
    Public ReadOnly Property StringData As String = " data..."
    Public ReadOnly Property StringError As String = " errors..."
    Public ReadOnly Property StringSavingData As String = " Saving data, please wait..."
    Public ReadOnly Property StringIsImported As String = " is imported."
    Public ReadOnly Property StringFileImported As String = " file is imported."

    Protected Sub New(filer As FilerVm, formType As [Enum])
        Me.New(filer, EnumUtil.GetEnumDescription(formType))
    End Sub

    Protected Sub New(filer As FilerVm, formType As String)
        _filer = filer
        Me.FormType = formType
    End Sub

    Private ReadOnly Property FilerId As Integer
        Get
            Return _filer.Id
        End Get
    End Property

    ''' <summary>W-2 and W-2C cannot be filed by a payer in these territories.</summary>
    Public Shared Function IllegalStateW2(state As String) As Boolean
        Return {"AS", "GU", "MP", "PR", "VI"}.Contains(Trim(If(state, "")).ToUpperInvariant())
    End Function

    ''' <summary>Where the Excel files are copied to be read, so a file left open in Excel can be read.</summary>
    Private Shared ReadOnly Property ImportFolder As String
        Get
            Return Path.Combine(If(String.IsNullOrEmpty(TempFolderPath), Path.GetTempPath(), TempFolderPath), "ExcelImport")
        End Get
    End Property

    ''' <summary>Deletes the copies the earlier imports left.</summary>
    Public Sub CleanUpTempFolder()
        If Directory.Exists(ImportFolder) Then
            For Each f In Directory.GetFiles(ImportFolder)
                Try
                    File.Delete(f)
                Catch ex As IOException
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads up to count rows of the file's first sheet into data, one text column a template
    ''' column. Returns why the file cannot be imported, or an empty string.
    ''' </summary>
    Public Function GetExcelData(fileName As String, count As Integer, data As DataTable) As String
        _relation = Query("SELECT ExcelName, FormDBName, FormBoxName FROM TemplateRelation WHERE FormType = @FormType OR (FormType = @Recipients AND FormDBName = @Table) ORDER BY FormType <> @Recipients, Id",
                          New SQLiteParameter("@FormType", FormType), New SQLiteParameter("@Recipients", RecipientList), New SQLiteParameter("@Table", RecipientTable))
        Dim sheet As List(Of Dictionary(Of String, String))
        Try
            Directory.CreateDirectory(ImportFolder)
            Dim copy = Path.Combine(ImportFolder, Guid.NewGuid().ToString("N") & ".xlsx")
            Using source As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), target = File.Create(copy)
                source.CopyTo(target)
            End Using
            sheet = ReadSheet(copy)
        Catch ex As Exception
            Return "The Excel file could not be read: " & ex.Message
        End Try
        If sheet.Count = 0 Then Return "The Excel file is empty."
        Dim header = sheet(0)
        Dim columns = header.ToDictionary(Function(c) c.Value.Trim(), Function(c) c.Key, StringComparer.OrdinalIgnoreCase)
        Dim missing = ExcelNames().Where(Function(n) Not columns.ContainsKey(n)).ToList()
        If missing.Count > 0 Then Return "The Excel file is not the " & FormType & " template. Missing columns: " & String.Join(", ", missing)

        data.Columns.Clear()
        data.Rows.Clear()
        For Each name In ExcelNames()
            data.Columns.Add(name, GetType(String))
        Next
        For Each cells In sheet.Skip(1).Where(Function(r) r.Values.Any(Function(v) v.Trim() <> "")).Take(count)
            Dim row = data.NewRow()
            For Each name In ExcelNames()
                Dim value As String = Nothing
                row(name) = If(cells.TryGetValue(columns(name), value), value.Trim(), "")
            Next
            data.Rows.Add(row)
        Next
        If data.Rows.Count = 0 Then Return "The Excel file holds no records."
        _lastData = data
        Return String.Empty
    End Function

    Private Function ExcelNames() As IEnumerable(Of String)
        Return _relation.Rows.Cast(Of DataRow)().Select(Function(r) r("ExcelName").ToString())
    End Function

    ''' <summary>The rows of the workbook's first sheet, each cell's text by its column letters.</summary>
    Private Shared Function ReadSheet(fileName As String) As List(Of Dictionary(Of String, String))
        Dim rows As New List(Of Dictionary(Of String, String))
        Using doc = SpreadsheetDocument.Open(fileName, False)
            Dim book = doc.WorkbookPart
            Dim first = book.Workbook.Sheets.Elements(Of Sheet)().First()
            Dim part = CType(book.GetPartById(first.Id.Value), WorksheetPart)
            Dim strings = book.SharedStringTablePart?.SharedStringTable.Elements(Of SharedStringItem)().Select(Function(s) s.InnerText).ToList()
            For Each r In part.Worksheet.GetFirstChild(Of SheetData)().Elements(Of Row)()
                Dim index = CInt(If(r.RowIndex?.Value, CUInt(rows.Count + 1)))
                While rows.Count < index
                    rows.Add(New Dictionary(Of String, String))
                End While
                Dim cells = rows(index - 1)
                Dim position = 0
                For Each c In r.Elements(Of Cell)()
                    position += 1
                    Dim column = If(c.CellReference Is Nothing, ColumnLetters(position), New String(c.CellReference.Value.TakeWhile(AddressOf Char.IsLetter).ToArray()))
                    Dim text As String
                    If c.DataType IsNot Nothing AndAlso c.DataType.Value = CellValues.InlineString Then
                        text = c.InlineString.InnerText
                    ElseIf c.DataType IsNot Nothing AndAlso c.DataType.Value = CellValues.SharedString Then
                        text = strings(CInt(c.CellValue.Text))
                    Else
                        text = If(c.CellValue?.Text, "")
                    End If
                    cells(column) = text
                Next
            Next
        End Using
        Return rows
    End Function

    Private Shared Function ColumnLetters(position As Integer) As String
        Dim letters = ""
        While position > 0
            letters = ChrW(AscW("A"c) + (position - 1) Mod 26) & letters
            position = (position - 1) \ 26
        End While
        Return letters
    End Function

    ''' <summary>The declared type of each column of a table, by column name.</summary>
    Private Shared Function ColumnTypes(table As String) As Dictionary(Of String, String)
        Return Query("SELECT name, type FROM pragma_table_info(@Table)", New SQLiteParameter("@Table", table)).Rows.Cast(Of DataRow)().
            ToDictionary(Function(r) r("name").ToString(), Function(r) r("type").ToString().ToUpperInvariant(), StringComparer.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Converts a cell's text to its column's type; Nothing when it cannot be. Amounts may hold
    ''' "$" and thousands commas, dates may be Excel's day numbers, flags 1/0, yes/no, true/false, X.
    ''' </summary>
    Private Shared Function ToColumnValue(text As String, type As String) As Object
        If type.Contains("BIT") OrElse type.Contains("BOOL") Then
            Select Case text.ToUpperInvariant()
                Case "1", "TRUE", "YES", "Y", "X" : Return True
                Case "0", "FALSE", "NO", "N" : Return False
                Case Else : Return Nothing
            End Select
        End If
        Dim number As Decimal
        Dim isNumber = Decimal.TryParse(text.Replace("$", ""), NumberStyles.Number, CultureInfo.InvariantCulture, number)
        If type.Contains("DATE") Then
            Dim day As Date
            If isNumber Then Return Date.FromOADate(CDbl(number))
            Return If(Date.TryParse(text, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, day), CType(day, Object), Nothing)
        End If
        If type.Contains("INT") Then Return If(isNumber AndAlso number = Decimal.Truncate(number), CType(CLng(number), Object), Nothing)
        If type.Contains("DEC") OrElse type.Contains("NUM") OrElse type.Contains("REAL") OrElse type.Contains("MONEY") Then
            Return If(isNumber, CType(number, Object), Nothing)
        End If
        Return text
    End Function

    ''' <summary>The mapped cells of a row that hold a value, converted, keyed by column name.</summary>
    Private Function RowValues(row As DataRow, table As String, types As Dictionary(Of String, String)) As Dictionary(Of String, Object)
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each r In _relation.Rows.Cast(Of DataRow)().Where(Function(m) m("FormDBName").ToString().Equals(table, StringComparison.OrdinalIgnoreCase))
            Dim text = row(r("ExcelName").ToString()).ToString()
            If text <> "" Then values(r("FormBoxName").ToString()) = ToColumnValue(text, types(r("FormBoxName").ToString()))
        Next
        Return values
    End Function

    Private Function RecipientValues(row As DataRow) As Dictionary(Of String, Object)
        Return RowValues(row, RecipientTable, ColumnTypes(RecipientTable))
    End Function

    ''' <summary>The recipient's TIN as the screens store it: formatted, then encrypted.</summary>
    Private Shared Function EncryptedTaxId(values As Dictionary(Of String, Object)) As String
        Dim isSsn = values.ContainsKey("IsTaxIdSSN") AndAlso Equals(values("IsTaxIdSSN"), True)
        Return DataEncryption.Encrypt(StringUtil.GetFormattedTaxId(If(values.ContainsKey("TaxId"), values("TaxId").ToString(), ""), isSsn))
    End Function

    ''' <summary>
    ''' Writes in each row's ValidationError why it cannot be imported: a TIN that is not nine
    ''' digits, no name, or a cell that does not fit its box's type.
    ''' </summary>
    Public Sub ValidateExcelData(data As DataTable)
        If Not data.Columns.Contains(ErrorColumn) Then data.Columns.Add(ErrorColumn, GetType(String))
        Dim types = _relation.Rows.Cast(Of DataRow)().Select(Function(r) r("FormDBName").ToString()).Distinct(StringComparer.OrdinalIgnoreCase).
            ToDictionary(Function(t) t, Function(t) ColumnTypes(t), StringComparer.OrdinalIgnoreCase)
        For Each row As DataRow In data.Rows
            Dim errors As New List(Of String)
            Dim recipient = RecipientValues(row)
            Dim tin = If(recipient.ContainsKey("TaxId"), recipient("TaxId").ToString().Replace("-", "").Trim(), "")
            If tin.Length <> 9 OrElse Not tin.All(AddressOf Char.IsDigit) Then errors.Add("Invalid TIN")
            If Not {"EntityName1", "PersNameLast", "PersNameFirst"}.Any(Function(n) recipient.ContainsKey(n)) Then errors.Add("Name required")
            For Each r As DataRow In _relation.Rows
                Dim text = row(r("ExcelName").ToString()).ToString()
                If text <> "" AndAlso ToColumnValue(text, types(r("FormDBName").ToString())(r("FormBoxName").ToString())) Is Nothing Then
                    errors.Add("Invalid " & r("ExcelName").ToString())
                End If
            Next
            row(ErrorColumn) = String.Join("; ", errors)
        Next
    End Sub

    Private Shared Function IsRejected(row As DataRow) As Boolean
        Return row.Table.Columns.Contains(ErrorColumn) AndAlso row(ErrorColumn).ToString() <> ""
    End Function

    ''' <summary>Fills dtError with the rejected rows and keeps them for SaveToErrorExcel.</summary>
    Public Sub GetImportErrorData(dtError As DataTable)
        _errors = _lastData.Clone()
        For Each row In _lastData.Rows.Cast(Of DataRow)().Where(AddressOf IsRejected)
            _errors.ImportRow(row)
        Next
        dtError.Merge(_errors)
    End Sub

    ''' <summary>Drops the rejected rows from data.</summary>
    Public Sub DeleteExcelErrorData(data As DataTable)
        For Each row In data.Rows.Cast(Of DataRow)().Where(AddressOf IsRejected).ToList()
            data.Rows.Remove(row)
        Next
    End Sub

    ''' <summary>A cell of the row as typed, by the table and column it maps to; empty when none maps.</summary>
    Private Function Cell(row As DataRow, table As String, column As String) As String
        Dim map = _relation.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) r("FormDBName").ToString().Equals(table, StringComparison.OrdinalIgnoreCase) AndAlso
                                                                     r("FormBoxName").ToString().Equals(column, StringComparison.OrdinalIgnoreCase))
        Return If(map Is Nothing, "", row(map("ExcelName").ToString()).ToString())
    End Function

    ''' <summary>Writes the rejected rows that GetImportErrorData kept to ErrorExcel, for the Import Error List.</summary>
    Public Sub SaveToErrorExcel(data As DataTable)
        For Each row As DataRow In _errors.Rows
            Dim text = Function(column As String) Cell(row, RecipientTable, column)
            Execute("INSERT INTO ErrorExcel (FilerId, PayerId, TaxId, FirstName, LastName, CompanyName, Address1, Address2, City, State, Zip, FileType, ValidationError) " &
                    "VALUES (@FilerId, @FilerId, @TaxId, @FirstName, @LastName, @CompanyName, @Address1, @Address2, @City, @State, @Zip, @FileType, @ValidationError)",
                    New SQLiteParameter("@FilerId", FilerId), New SQLiteParameter("@TaxId", DataEncryption.Encrypt(text("TaxId"))),
                    New SQLiteParameter("@FirstName", text("PersNameFirst")), New SQLiteParameter("@LastName", text("PersNameLast")),
                    New SQLiteParameter("@CompanyName", text("EntityName1")), New SQLiteParameter("@Address1", text("AddressStreetLine1")),
                    New SQLiteParameter("@Address2", text("AddressStreetLine2")), New SQLiteParameter("@City", text("AddressCity")),
                    New SQLiteParameter("@State", text("AddressStateOrProvince")), New SQLiteParameter("@Zip", text("AddressPostalCode")),
                    New SQLiteParameter("@FileType", FormType), New SQLiteParameter("@ValidationError", row(ErrorColumn).ToString()))
        Next
        _errors.Clear()
    End Sub

    ''' <summary>The form's table as TemplateRelation names it; empty for the recipient list.</summary>
    Private Function FormTable() As String
        Dim tables = Query("SELECT FormDBName FROM TemplateRelation WHERE FormType = @FormType AND FormDBName <> @Table LIMIT 1",
                           New SQLiteParameter("@FormType", FormType), New SQLiteParameter("@Table", RecipientTable))
        Return If(tables.Rows.Count = 0, "", tables.Rows(0)(0).ToString())
    End Function

    ''' <summary>Overwrite: deletes the payer's forms of this type before the file's are saved.</summary>
    Public Sub DeleteData()
        Dim table = FormTable()
        If table <> "" Then Execute("DELETE FROM " & table & " WHERE RecipientId IN (SELECT Id FROM Recipient WHERE FilerId = @FilerId)", New SQLiteParameter("@FilerId", FilerId))
    End Sub

    ''' <summary>Overwrite: saves the rows' recipients, replacing the details of those the payer has.</summary>
    Public Sub Modify(data As DataTable)
        SaveRecipients(data, True)
    End Sub

    ''' <summary>Add: saves the rows' new recipients and keeps those the payer has as they are.</summary>
    Public Sub Update(data As DataTable)
        SaveRecipients(data, False)
    End Sub

    Private Sub SaveRecipients(data As DataTable, overwrite As Boolean)
        PrepareData()
        Dim types = ColumnTypes(RecipientTable)
        For Each row As DataRow In data.Rows
            Dim values = RowValues(row, RecipientTable, types)
            Dim tin = EncryptedTaxId(values)
            values("TaxId") = tin
            values("EntityType") = If(values.ContainsKey("PersNameLast") OrElse values.ContainsKey("PersNameFirst"), "Person", "Company")
            Dim names = values.Keys.ToList()
            Dim parameters = names.Select(Function(n, i) New SQLiteParameter("@p" & i, values(n))).ToList()
            If Not _recipientIds.ContainsKey(tin) Then
                Dim entityId = Query("INSERT INTO BusinessEntity (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n, i) "@p" & i)) &
                                     "); SELECT last_insert_rowid();", parameters.ToArray()).Rows(0)(0)
                _recipientIds(tin) = CLng(Query("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@EntityId, @FilerId); SELECT last_insert_rowid();",
                                                New SQLiteParameter("@EntityId", entityId), New SQLiteParameter("@FilerId", FilerId)).Rows(0)(0))
            ElseIf overwrite Then
                parameters.Add(New SQLiteParameter("@RecipientId", _recipientIds(tin)))
                Execute("UPDATE BusinessEntity SET " & String.Join(", ", names.Select(Function(n, i) n & " = @p" & i)) &
                        " WHERE Id = (SELECT RecipientEntityId FROM Recipient WHERE Id = @RecipientId)", parameters.ToArray())
            End If
        Next
    End Sub

    ''' <summary>Reads the payer's recipients by their encrypted TIN, for the forms to join.</summary>
    Public Sub PrepareData()
        _recipientIds.Clear()
        For Each r As DataRow In Query("SELECT r.Id, be.TaxId FROM Recipient r INNER JOIN BusinessEntity be ON r.RecipientEntityId = be.Id WHERE r.FilerId = @FilerId ORDER BY r.Id",
                                       New SQLiteParameter("@FilerId", FilerId)).Rows
            If Not _recipientIds.ContainsKey(r("TaxId").ToString()) Then _recipientIds(r("TaxId").ToString()) = CLng(r("Id"))
        Next
    End Sub

    ''' <summary>Saves one form a row, for the recipient of the row's TIN, as a finished form of the tax year.</summary>
    Public Sub UpdateTaxForm(data As DataTable)
        Dim table = FormTable()
        If table = "" Then Return
        Dim types = ColumnTypes(table)
        For Each row As DataRow In data.Rows
            Dim recipientId As Long
            If Not _recipientIds.TryGetValue(EncryptedTaxId(RecipientValues(row)), recipientId) Then Continue For
            Dim values = RowValues(row, table, types)
            values("RecipientId") = recipientId
            values("ClientId") = BaseIrsFormVm.NextClientId(table, recipientId)
            values("IsFinished") = True
            If types.ContainsKey("TaxYear") Then values("TaxYear") = CInt(Val(SoftwareTaxYear))
            SetFormValues(values)
            Dim names = values.Keys.ToList()
            Execute("INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")",
                    names.Select(Function(n, i) New SQLiteParameter("@p" & i, values(n))).ToArray())
        Next
    End Sub

    ''' <summary>Where a form sets columns of its own beyond the file's.</summary>
    Protected Overridable Sub SetFormValues(values As Dictionary(Of String, Object))
    End Sub
End Class
