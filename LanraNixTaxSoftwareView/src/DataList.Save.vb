Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tax form control this screen hosts: New adds exactly one to the form tab.
    ''' </summary>
    Private Function HostedIrsForm() As Object
        Return tabIrsForm1099misc.Controls.OfType(Of UserControl)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Saves the hosted form. Save returns Nothing after showing its own message, the validation
    ''' messages when the form is not valid, or what the update reports. A save that went through
    ''' clears the form's change flag, and the recipient lists are reloaded to show it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim irsForm As Object = HostedIrsForm()
        If irsForm Is Nothing Then Exit Sub
        Dim messages As Dictionary(Of String, String) = irsForm.Save()
        If messages Is Nothing Then Exit Sub
        If messages.Count > 0 Then
            MsgBox(String.Join(vbCrLf, messages.Values), MsgBoxStyle.Information, Text)
        End If
        If Not irsForm.Changes() AndAlso Not IsSummaryForm() Then
            CollectingRecipients()
        End If
    End Sub

    ''' <summary>The transmittal forms: the special forms but 1095-C, which is a recipient's form.</summary>
    Private Function IsSummaryForm() As Boolean
        Return _listOfSpecialIrsForms.Contains(SelectedIrsForm) AndAlso SelectedIrsForm <> LanraNix.TaxSoftware.Enums.IrsFormType.Form1095C
    End Function

    ''' <summary>
    ''' Opens the saved form of the clicked row: column 0 holds the recipient id and column 5 the
    ''' transaction id. The summary forms list their recipients here but open no single form.
    ''' </summary>
    Private Sub dgvRecipFormsReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsReadyForFiling.CellClick
        If SelectedFiler Is Nothing OrElse SelectedFiler.Id = 0 OrElse e.RowIndex < 0 Then Exit Sub
        If IsSummaryForm() Then Exit Sub
        ' As in the other grid, a prompt answered 6 keeps the form that is open.
        If UnsavedPopup() = 6 Then Exit Sub

        dgvRecipFormsNotReadyForFiling.ClearSelection()
        _selectedRecipientId = DgvGetRecipientVm(sender)
        Dim trans As String = dgvClientIdVM(sender)
        If _selectedRecipientId = -1 OrElse trans Is Nothing Then Exit Sub
        _selectedtransId = CInt(Val(trans))
        CurrentFilerId = SelectedFiler.Id

        ' A saved form can be printed, saved again and deleted.
        cmdCompPrint.Enabled = True
        btnSave.Enabled = True
        cmdDelete.Enabled = True
        cmdDelete.Visible = True

        Dim irsForm As Object = HostedIrsForm()
        If irsForm IsNot Nothing Then irsForm.SetViewModel(_selectedRecipientId, CurrentFilerId, trans)
    End Sub

    ''' <summary>
    ''' Mono raises CellClick before it selects the clicked row, and the click handlers read the
    ''' selected row: selecting it on mouse-down hands them the row the user clicked.
    ''' </summary>
    Private Sub RecipientGrid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRecipFormsNotReadyForFiling.CellMouseDown, dgvRecipFormsReadyForFiling.CellMouseDown
        If e.RowIndex >= 0 AndAlso e.Button = MouseButtons.Left Then CType(sender, DataGridView).Rows(e.RowIndex).Selected = True
    End Sub

End Class
