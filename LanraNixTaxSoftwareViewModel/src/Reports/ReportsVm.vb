Imports System.Data.SQLite
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums

''' <summary>
''' The choices of the Reports window: the captions it compares against, and the payers and
''' recipients a report can run on. Each list starts with its "all" entry (Id 0).
''' </summary>
Public Class ReportsVm
    Inherits BaseVm

    Public ReadOnly Property MasterReport As String = "Master Database Report"
    Public ReadOnly Property PayerRecipientInfo As String = "Payer/Recipient Report"
    Public ReadOnly Property SummaryReport As String = "Summary Report"
    Public ReadOnly Property TotalsReport As String = "Totals Report"
    Public ReadOnly Property SelectPayer As String = "Select Payer"
    Public ReadOnly Property SelectRecipient As String = "Select Recipient(s)"
    Public ReadOnly Property SelectTaxForm As String = "Select Form"
    Public ReadOnly Property SelectSortOption As String = "Select Sort Option"
    Public ReadOnly Property AllPayers As String = "All Payers"
    Public ReadOnly Property AllEmployers As String = "All Companies"
    Public ReadOnly Property AllRecipients As String = "All Recipients"
    Public ReadOnly Property NoneRecipient As String = "None"

    Private ReadOnly _edition As ApplicationPermissionEnum

    Public Sub New(mdiHostVm As MdiHostVm)
        Me.New(SoftwareVersion)
    End Sub

    Public Sub New(edition As ApplicationPermissionEnum)
        _edition = edition
    End Sub

    ''' <summary>Every payer.</summary>
    Public Function GetData() As DataTable
        Return Payers(String.Empty)
    End Function

    ''' <summary>
    ''' Lists the payers with a finished form of taxForm (every payer when taxForm is empty) after
    ''' the "all" entry, which reads "All Companies" in the ACA edition.
    ''' </summary>
    Public Sub PayerList(payerBox As ComboBox, taxForm As String)
        Bind(payerBox, Payers(taxForm), If(_edition = ApplicationPermissionEnum.Aca, AllEmployers, AllPayers))
    End Sub

    ''' <summary>
    ''' Lists the payer's recipients with a finished form of taxForm after "All Recipients"; only
    ''' "None" when there are none.
    ''' </summary>
    Public Sub RecipientList(payerId As String, recipientBox As ComboBox, taxForm As String)
        Dim table = ReportContainerVm.FormTable(taxForm)
        Dim list As New DataTable
        If ReportContainerVm.Exists(table) Then
            list = Query(
                "SELECT Recipient.Id, COALESCE(NULLIF(TRIM(IFNULL(e.PersNameFirst, '') || ' ' || IFNULL(e.PersNameLast, '')), ''), e.EntityName2) AS Name " &
                "FROM Recipient INNER JOIN BusinessEntity AS e ON e.Id = Recipient.RecipientEntityId " &
                "WHERE Recipient.FilerId = @FilerId AND Recipient.Id IN (SELECT RecipientId FROM " & table & " WHERE IsFinished = 1) ORDER BY Name",
                New SQLiteParameter("@FilerId", CLng(Val(payerId))))
        End If
        Bind(recipientBox, list, If(list.Rows.Count > 0, AllRecipients, NoneRecipient))
    End Sub

    Private Shared Function Payers(taxForm As String) As DataTable
        Dim sql = "SELECT Filer.Id, e.EntityName1 AS Name FROM Filer INNER JOIN BusinessEntity AS e ON e.Id = Filer.FilerEntityId"
        If taxForm <> String.Empty Then
            Dim table = ReportContainerVm.FormTable(taxForm)
            If Not ReportContainerVm.Exists(table) Then Return New DataTable
            sql &= " WHERE Filer.Id IN (SELECT Recipient.FilerId FROM Recipient INNER JOIN " & table & " AS frm ON frm.RecipientId = Recipient.Id WHERE frm.IsFinished = 1)"
        End If
        Return Query(sql & " ORDER BY Name, Filer.Id")
    End Function

    ''' <summary>
    ''' Binds the box to the list, the entry first, showing Name and giving Id as an Integer, the
    ''' type the Reports window sets SelectedValue with when nothing is chosen.
    ''' </summary>
    Private Shared Sub Bind(box As ComboBox, list As DataTable, entry As String)
        Dim items As New DataTable
        items.Columns.Add("Id", GetType(Integer))
        items.Columns.Add("Name", GetType(String))
        items.Rows.Add(0, entry)
        For Each row As DataRow In list.Rows
            items.Rows.Add(CInt(row("Id")), row("Name"))
        Next
        box.DataSource = Nothing
        box.DisplayMember = "Name"
        box.ValueMember = "Id"
        box.DataSource = items
    End Sub
End Class
