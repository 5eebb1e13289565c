' Handles a click in the grid of recipient forms not yet ready for filing by loading the clicked
' recipient into the editor control for the IRS form type currently chosen. Before switching, it
' calls UnsavedPopup, and on a result of 6 it moves the grid's current cell back to the recipient
' already loaded instead of switching. Otherwise it clears the ready-for-filing grid's selection,
' and stores the recipient and filer ids in the form's _selectedRecipientId and CurrentFilerId
' fields. It then resets the action buttons and passes both ids to one form-specific user control,
' chosen by SelectedIrsForm.
Imports System.Web
Imports System.Threading.Thread
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.Interfaces
Imports LanraNix.TaxSoftware.View.UserControls
Imports LanraNix.TaxSoftware.ViewModel
Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    Private Sub dgvRecipFormsNotReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsNotReadyForFiling.CellClick
        ' Clicks do nothing unless a filer is selected and its Id is nonzero, so no recipient
        ' loads and no button changes until then.
        If SelectedFiler IsNot Nothing AndAlso SelectedFiler.Id <> 0 Then
            ' When UnsavedPopup returns 6, the click is undone rather than followed. The loop
            ' finds the row whose first cell equals the recipient still loaded and makes that row
            ' current again, so the highlight stays on the form being edited.
            If UnsavedPopup() = 6 Then
                For Each rows As DataGridViewRow In dgvRecipFormsNotReadyForFiling.Rows
                    If rows.Cells(0).Value = _selectedRecipientId Then
                        ' The second cell of the matching row is made current, which moves the
                        ' grid's selection back to the previously loaded recipient.
                        dgvRecipFormsNotReadyForFiling.CurrentCell = rows.Cells(1)
                        Exit Sub
                    End If
                Next
                ' This Exit Sub runs whenever no row matched, so on this path the clicked row is
                ' never loaded even if the old recipient is no longer listed.
                Exit Sub
            End If

            ' Clearing the other grid's selection keeps only one recipient highlighted across the
            ' ready and not-ready lists.
            dgvRecipFormsReadyForFiling.ClearSelection()
            ' The id must be stored before the Select Case below, because every loading branch
            ' passes _selectedRecipientId to its control.
            _selectedRecipientId = DgvGetRecipientVm(sender)
            If SelectedFiler IsNot Nothing Then
                CurrentFilerId = SelectedFiler.Id
            End If

            ' Sets the buttons for a recipient opened from the not-ready list: print and save are
            ' enabled, delete is shown but disabled, and cancel is hidden and disabled.
            cmdCompPrint.Enabled = True
            btnSave.Enabled = True
            cmdDelete.Enabled = False
            cmdDelete.Visible = True
            CmdCancel.Enabled = False
            CmdCancel.Visible = False

            ' Exactly one user control receives the ids. For example, with Form1099Nec selected,
            ' recipient 42 under filer 7 results only in IrsForm1099NecUc1.SetNewViewModel(42, 7).
            ' Form1098C, Form1098F, Form1099K, Form5498QA, FormW3 and any unlisted type load
            ' nothing, although the buttons above have already been changed.
            Select Case SelectedIrsForm
                Case IrsFormType.Form1095B
                    IrsForm1095Buc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1095C
                    IrsForm1095Cuc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1098
                    IrsForm1098Uc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1098C
                    Exit Select
                Case IrsFormType.Form1098E
                    IrsForm1098Euc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1098F
                    Exit Select
                Case IrsFormType.Form1098T
                    IrsForm1098Tuc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099A
                    IrsForm1099Auc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099B
                    IrsForm1099Buc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099C
                    IrsForm1099Cuc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Cap
                    IrsForm1099CapUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Div
                    IrsForm1099DivUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099G
                    IrsForm1099Guc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Int
                    IrsForm1099IntUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099K
                    Exit Select
                Case IrsFormType.Form1099Ltc
                    IrsForm1099LtcUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Misc
                    IrsForm1099MiscUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Nec
                    IrsForm1099NecUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Oid
                    IrsForm1099OidUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Patr
                    IrsForm1099PatrUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Q
                    IrsForm1099Quc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099R
                    IrsForm1099Ruc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099S
                    IrsForm1099Suc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form1099Sa
                    IrsForm1099SaUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form3921
                    IrsForm3921Uc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form3922
                    IrsForm3922Uc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form5498
                    IrsForm5498Uc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form5498Esa
                    IrsForm5498EsaUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.Form5498QA
                    Exit Select
                Case IrsFormType.Form5498Sa
                    IrsForm5498SaUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.FormW2
                    UcIrsFormW2.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.FormW2C
                    IrsFormW2Cuc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.FormW2G
                    IrsFormW2GUc1.SetNewViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case IrsFormType.FormW3
                    Exit Select
                Case IrsFormType.FormW3C
                    ' FormW3C is the only branch that calls SetViewModel rather than
                    ' SetNewViewModel on its control.
                    IrsFormW3Cuc1.SetViewModel(_selectedRecipientId, CurrentFilerId)
                    Exit Select
                Case Else
            End Select
        End If
    End Sub


End Class
