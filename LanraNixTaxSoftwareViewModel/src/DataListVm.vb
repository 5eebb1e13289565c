Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

''' <summary>
''' The recipient selection beside a tax form: the payer's recipients (top list) and the saved
''' forms of the form type (ready list), each searchable and sortable by a column.
''' </summary>
Public Class DataListVm
    Inherits BaseVm

    ''' <summary>
    ''' Both lists select these same aliases, so the top list and the ready list bind with the same
    ''' column names; Bind expects RecipientTIN and the three name columns to be present.
    ''' </summary>
    Private Const RecipientColumns As String =
        "Recipient.Id AS Id, BusinessEntity.TaxId AS RecipientTIN, BusinessEntity.PersNameFirst AS RecipientFirstName, " &
        "BusinessEntity.PersNameLast AS RecipientLastName, BusinessEntity.EntityName2 AS RecipientCompanyName"

    ''' <summary>The summary forms list the recipient forms they total.</summary>
    Private Shared ReadOnly SummaryOf As New Dictionary(Of String, String) From {
        {"W3", "W2"}, {"W3C", "W2c"}, {"1094B", "1095B"}, {"1094C", "1095C"}}

    ''' <summary>
    ''' Set once in the constructor from the form type, and Nothing when no IrsFormData table exists
    ''' for that type, in which case Forms returns an empty list.
    ''' </summary>
    Private ReadOnly _formTable As String

    Public Property Filers As BindingList(Of FilerVm)

    Public Sub New(mdiHostVm As MdiHostVm, formType As IrsFormType)
        ' Filers is filled once, when the view model is built, from FilerVm.LoadAll.
        Filers = FilerVm.LoadAll()
        _formTable = FormTable(formType)
    End Sub

    ''' <summary>The IrsFormData table of the form type ("1099-MISC" gives IrsFormData1099MISC); Nothing when none.</summary>
    Private Shared Function FormTable(formType As IrsFormType) As String
        ' Dashes and spaces are removed and the text is upper-cased, so the description
        ' "1099-MISC" becomes "1099MISC". A "W-3" description becomes "W3", which SummaryOf maps
        ' to "W2", so a summary form lists the W-2 rows it totals. A missing description becomes
        ' an empty string.
        Dim name = If(EnumUtil.GetEnumDescription(formType), String.Empty).Replace("-", "").Replace(" ", "").ToUpperInvariant()
        If SummaryOf.ContainsKey(name) Then name = SummaryOf(name)
        Return If(TableColumns("IrsFormData" & name).Count > 0, "IrsFormData" & name, Nothing)
    End Function

    Private Shared Function TableColumns(table As String) As List(Of String)
        Return Query("PRAGMA table_info(" & table & ")").AsEnumerable().Select(Function(c) c("name").ToString()).ToList()
    End Function

    ''' <summary>
    ''' First load of the top list, using the same query as the searched variant with no filter
    ''' text.
    ''' </summary>
    Public Sub PopulateNotFillRecipients(filerId As Integer, dgv As DataGridView, topColIndex As Integer)
        PopulateNotFillRecipientsChange(filerId, dgv, String.Empty, topColIndex)
    End Sub

    ''' <summary>Lists the payer's recipients matching the search text.</summary>
    Public Sub PopulateNotFillRecipientsChange(filerId As Integer, dgv As DataGridView, searchText As String, topColIndex As Integer)
        ' Every recipient of the payer is listed, whether or not a form of this type has been
        ' saved for them.
        Dim table = Query("SELECT " & RecipientColumns & " FROM Recipient JOIN BusinessEntity ON BusinessEntity.Id = Recipient.RecipientEntityId " &
                          "WHERE Recipient.FilerId = @FilerId", New SQLiteParameter("@FilerId", filerId))
        ' topColIndex picks the grid column whose DataPropertyName becomes the sort. An index
        ' outside the grid's columns, such as -1, leaves the list in query order.
        Bind(dgv, table, searchText, If(topColIndex >= 0 AndAlso topColIndex < dgv.Columns.Count, dgv.Columns(topColIndex).DataPropertyName, Nothing))
    End Sub

    Public Sub PopulateFilledRecipients(filerId As Integer, dgv As DataGridView, fillingMethod As Integer, colName As String)
        ' fillingMethod picks e-filed, paper or all forms, as described on Forms. The search
        ' variant below always passes 2, so a search runs over every saved form.
        Bind(dgv, Forms(_formTable, filerId, fillingMethod), String.Empty, colName)
    End Sub

    Public Sub PopulateFilledRecipientsChange(filerId As Integer, dgv As DataGridView, searchText As String, colName As String)
        ' Reads all forms (filling method 2) and then filters them by the search text.
        Bind(dgv, Forms(_formTable, filerId, 2), searchText, colName)
    End Sub

    Public Sub PopulateW2CFilledRecipients(filerId As Integer, dgv As DataGridView, fillingMethod As Integer, colName As String)
        ' W-2c forms come from the fixed IrsFormDataW2c table instead of _formTable, so these
        ' lists work whatever form type the view model was built with.
        Bind(dgv, Forms("IrsFormDataW2c", filerId, fillingMethod), String.Empty, colName)
    End Sub

    Public Sub PopulateFilledW2CRecipientsChange(filerId As Integer, dgv As DataGridView, searchText As String, colName As String)
        Bind(dgv, Forms("IrsFormDataW2c", filerId, 2), searchText, colName)
    End Sub

    ''' <summary>
    ''' The payer's saved forms in the table, one row per form with its ClientId (the transaction);
    ''' filling method 0 keeps the e-filed ones, 1 the paper ones, 2 all.
    ''' </summary>
    Private Shared Function Forms(table As String, filerId As Integer, fillingMethod As Integer) As DataTable
        ' With no form table the column list is empty, so the RecipientId check below returns the
        ' empty result.
        Dim columns = If(table Is Nothing, New List(Of String), TableColumns(table))
        If Not columns.Contains("RecipientId", StringComparer.OrdinalIgnoreCase) Then
            ' WHERE 0 is false for every row, which gives an empty table with the same columns as
            ' a real result, so Bind and the grid still find RecipientTIN and ClientId.
            Return Query("SELECT " & RecipientColumns & ", '' AS ClientId FROM Recipient JOIN BusinessEntity ON BusinessEntity.Id = Recipient.RecipientEntityId WHERE 0")
        End If
        ' A table without a ClientId column uses the form's own Id as text, so the ready list
        ' always has a ClientId column.
        Dim clientId = If(columns.Contains("ClientId", StringComparer.OrdinalIgnoreCase), "Form.ClientId", "CAST(Form.Id AS TEXT)")
        ' The e-file filter is added only for methods 0 and 1, and only when the table has
        ' IsEFile. Example: method 1 adds "AND Form.IsEFile = @IsEFile" with @IsEFile bound to 0,
        ' while method 2 returns every form.
        Dim method = If(fillingMethod < 2 AndAlso columns.Contains("IsEFile", StringComparer.OrdinalIgnoreCase), " AND Form.IsEFile = @IsEFile", String.Empty)
        ' Returns one row per form, not per recipient: a recipient with two saved forms appears
        ' twice, ordered by form Id.
        Return Query("SELECT " & RecipientColumns & ", " & clientId & " AS ClientId FROM " & table & " Form " &
                     "JOIN Recipient ON Recipient.Id = Form.RecipientId JOIN BusinessEntity ON BusinessEntity.Id = Recipient.RecipientEntityId " &
                     "WHERE Recipient.FilerId = @FilerId" & method & " ORDER BY Form.Id",
                     New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@IsEFile", If(fillingMethod = 0, 1, 0)))
    End Function

    ''' <summary>Decrypts the TINs, keeps the rows matching the search text and binds them sorted by the column.</summary>
    Private Shared Sub Bind(dgv As DataGridView, table As DataTable, searchText As String, sortColumn As String)
        ' TINs are stored encrypted. Each one is decrypted in the table before the search, so the
        ' user can search by the plain number.
        For Each row As DataRow In table.Rows
            row("RecipientTIN") = DataEncryption.Decrypt(row("RecipientTIN").ToString())
        Next
        If Not String.IsNullOrWhiteSpace(searchText) Then
            ' Matching is a case-insensitive substring test on the trimmed text. Empty or
            ' white-space-only text keeps every row.
            Dim text = searchText.Trim().ToLowerInvariant()
            ' The rows are copied to a list first, because removing rows from table.Rows while
            ' enumerating it would break the enumeration.
            For Each row In table.Rows.Cast(Of DataRow).ToList()
                ' A row is kept when any of the four columns contains the text. For example, "smi"
                ' keeps a recipient whose last name is "Smith".
                If Not {"RecipientTIN", "RecipientFirstName", "RecipientLastName", "RecipientCompanyName"}.Any(Function(c) row(c).ToString().ToLowerInvariant().Contains(text)) Then
                    table.Rows.Remove(row)
                End If
            Next
        End If
        ' A sort is set only when the table has that column. An empty or unknown name leaves the
        ' query order.
        If Not String.IsNullOrEmpty(sortColumn) AndAlso table.Columns.Contains(sortColumn) Then table.DefaultView.Sort = sortColumn
        ' Binding to DefaultView makes the grid follow its Sort.
        dgv.DataSource = table.DefaultView
        ' After each rebind no recipient is selected until the user picks one.
        dgv.ClearSelection()
    End Sub

    ''' <summary>Shows each list's row count under it.</summary>
    Public Sub SetRecordCount(notReady As DataGridView, notReadyCount As Label, ready As DataGridView, readyCount As Label)
        ' RowCount counts the grid's rows, so after a search the labels show the filtered counts.
        notReadyCount.Text = $"{notReady.RowCount} Record(s)"
        readyCount.Text = $"{ready.RowCount} Record(s)"
    End Sub
End Class
