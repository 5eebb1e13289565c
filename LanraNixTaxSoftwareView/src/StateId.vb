' A Windows Forms dialog that lets the user record, change and delete state IDs by state code for
' one filer. The constructor gives the filer id to both the form and the view model and fills the
' grid, and Load then binds the state-code combo from a SQLite query. Choosing a state in the
' combo, or clicking a grid row, copies that state's code and ID into the editing controls. The
' Save button's caption ("Save" or "Update") decides which view-model call runs, and the grid is
' reloaded after each save or delete attempt.
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Configuration
Imports LanraNix.Utilities

Public Class StateId
    Private _vm As New StateCodeVm
    ''' <summary>
    ''' Filer id kept on the form. It is passed to every GetStateByStateCode lookup and given to the
    ''' view model again before each save.
    ''' </summary>
    Private Fid As Integer
    Public Sub New(ByVal filerId As Integer)
        InitializeComponent()
        Me.Fid = filerId
        _vm.Filerld = filerId
        ' This runs before Load, so the grid is filled before the combo is bound.
        Call StateList()
    End Sub

    Private Sub State_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim xConnectionString As String
        Dim xDataSet As DataSet
        xConnectionString = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()


        xDataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(xConnectionString, QueryBuilder.GetUsStateCodeList)
        If xDataSet.Tables(0) IsNot Nothing AndAlso xDataSet.Tables(0).Rows.Count > 0 Then
            cboState.DisplayMember = "StateOrProvinceCode"
            cboState.ValueMember = "StateOrProvinceCode"
            cboState.DataSource = xDataSet.Tables(0)
            cboState.SelectedIndex = -1

        End If
        GrideList.AllowUserToAddRows = False
        ' The caption comes from whether the view model returns rows for the combo's current text.
        If _vm.GetStateByStateCode(cboState.Text.Trim(), Fid).Rows.Count > 0 Then
            BtSave.Text = "Update"
        Else
            BtSave.Text = "Save"
        End If
        GrideList.ClearSelection()

    End Sub

    Private Sub StateList()
        GrideList.ReadOnly = True
        GrideList.DataSource = _vm.GetStateTaxData()
        ' Sorts once by column 1, the state code, then hides column 0, the record id that delete
        ' reads. DisableSort then stops header clicks from sorting the grid again.
        GrideList.Sort(GrideList.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)
        GrideList.Columns(0).Visible = False

        If GrideList.Rows.Count < 1 Then
            btDelete.Enabled = False
        Else
            btDelete.Enabled = True
        End If
        GrideList.ClearSelection()
        DisableSort()
    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    Private Sub BtSave_Click(sender As Object, e As EventArgs) Handles BtSave.Click


        ' Save goes ahead only when both the trimmed code and the trimmed ID are non-blank. For
        ' example, "NY" with a blank ID shows the message instead.
        If (Not cboState.Text.Trim() = String.Empty AndAlso (txtStateId.Text.Trim() = String.Empty)) _
                    OrElse (cboState.Text.Trim() = String.Empty AndAlso (Not txtStateId.Text.Trim() = String.Empty)) OrElse (cboState.Text.Trim() = String.Empty AndAlso (txtStateId.Text.Trim() = String.Empty)) Then
            MsgBox("Please select a State Code and enter State ID.", MsgBoxStyle.Exclamation, "State ID")
        Else
            ' The state ID is always stored upper-cased.
            _vm.StateId = txtStateId.Text.Trim().ToUpper()
            _vm.StateCode = cboState.Text.Trim()
            _vm.Filerld = Fid
            ' The caption picks insert or update, and both paths refresh the tax forms afterwards.
            ' The Save branch leaves the caption as "Save", so only one branch runs per click.
            If BtSave.Text = "Save" Then
                _vm.SaveStateCode()
                Call _vm.UpdateStateIdTaxForms()
            End If
            If BtSave.Text = "Update" Then
                _vm.UpdateStateCode()
                Call _vm.UpdateStateIdTaxForms()
                'refresh the state wise tax forms with latest state id 
            End If
            ' The caption is computed again, so the next click updates the record that was just
            ' saved.
            If _vm.GetStateByStateCode(cboState.Text.Trim(), Fid).Rows.Count > 0 Then
                BtSave.Text = "Update"
            Else
                BtSave.Text = "Save"
            End If

        End If
        ' The grid reloads even when validation failed.
        Call StateList()
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        If cboState.Text.Trim() = String.Empty Then
            MsgBox("Please select a state to delete.", MsgBoxStyle.Exclamation, "State ID")
        ElseIf Not String.IsNullOrEmpty(cboState.Text.Trim()) AndAlso txtStateId.Text.Trim() = String.Empty Then
            MsgBox("No State ID found for the state of " & cboState.Text.Trim() & ".", MsgBoxStyle.Exclamation, "State ID")
        Else
            ' If GetStateCode returns no rows, nothing is deleted, but the grid still reloads.
            If _vm.GetStateCode().Rows.Count > 0 Then
                ' Delete the grid row whose state code matches the combo; nothing is deleted
                ' when none matches.
                Dim deleteRow As DataGridViewRow = Nothing
                For Each row As DataGridViewRow In GrideList.Rows
                    ' This is an exact, case-sensitive comparison against the untrimmed combo
                    ' text, unlike the trimmed checks above.
                    If row.Cells(1).Value.ToString().Equals(cboState.Text) Then
                        deleteRow = row
                        Exit For
                    End If
                Next
                If deleteRow Is Nothing Then
                    MsgBox("No State ID found for the state of " & cboState.Text.Trim() & ".", MsgBoxStyle.Exclamation, "State ID")
                Else
                    ' The record id from hidden column 0 is parsed into SId, which Delete uses.
                    _vm.SId = Integer.Parse(deleteRow.Cells(0).Value.ToString())
                    _vm.Delete()
                    txtStateId.Clear()
                    BtSave.Text = "Save"
                End If
            End If
            Call StateList()
        End If
    End Sub

    Private Sub cboState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboState.SelectedIndexChanged
        ' The first matching row's StateID fills the text box, and the first grid row with the
        ' same code is selected.
        Dim dt As DataTable = _vm.GetStateByStateCode(cboState.Text.Trim(), Fid)
        If dt.Rows.Count > 0 Then
            BtSave.Text = "Update"
            txtStateId.Text = dt.Rows(0)("StateID").ToString().Trim()
            Dim index = -1
            For Each row As DataGridViewRow In GrideList.Rows

                If row.Cells(1).Value.ToString().Equals(cboState.Text) Then
                    index = row.Index
                    GrideList.Rows(index).Selected = True
                    Exit For

                End If
            Next
        Else
            BtSave.Text = "Save"
            txtStateId.Text = ""
            GrideList.ClearSelection()
        End If


    End Sub
    Private Sub GrideList_Click(sender As Object, e As EventArgs) Handles GrideList.Click
        'bind grid click

        Dim xConnectionString As String
        Dim xDataSet As DataSet
        ' The combo is bound here only when it has no data source, which happens when Load's query
        ' returned no rows.
        If cboState.DataSource Is Nothing Then
            xConnectionString = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            xDataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(xConnectionString, QueryBuilder.GetUsStateCodeList)
            cboState.DisplayMember = "StateOrProvinceCode"
            cboState.ValueMember = "StateOrProvinceCode"
            cboState.DataSource = xDataSet.Tables(0)
        End If

        If GrideList.Rows.Count > 0 Then
            ' Copies the current row's code (column 1) and ID (column 2) into the editing
            ' controls.
            cboState.Text = GrideList.CurrentRow.Cells(1).Value.ToString().Trim()
            txtStateId.Text = GrideList.CurrentRow.Cells(2).Value.ToString().Trim()
        End If

        DisableSort()
    End Sub

    Private Sub DisableSort()
        ' Only the visible columns 1 and 2 are made unsortable; column 0 stays hidden.
        GrideList.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrideList.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub GrideList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrideList.CellContentClick

    End Sub

End Class
