' Handles the New button on the recipient list by deciding, from the chosen payer and the two
' recipient grids, whether the selected IRS form's user control starts blank or is filled from an
' existing recipient. The handler reads a recipient id from each grid through DgvGetRecipientVm.
' When UnsavedPopup answers Yes, it puts the selection back on the matching ready-for-filing row
' instead of creating anything. Otherwise it may ask a Yes/No/Cancel question whose answer is kept
' in the shared StringUtil.RetVar. That answer picks, for each form type, between SetNewViewModel,
' which takes a recipient id and the payer id, and SetNewViewModelByBtn, which takes only the
' payer id. After that, the grids, payer picker and search stay usable, Delete is hidden and
' Cancel and Save are offered.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Class DataList
    Inherits Form

    ''' <summary>
    ''' Click handler for cmdNew. It has three exits before any form control is touched: no payer
    ''' chosen, a Yes from UnsavedPopup, and Cancel on the overwrite prompt. Every other path clears
    ''' both grid selections, runs the form-type Select and then resets the button states.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click

        ' This is only true when the form is outside _listOfSpecialIrsForms, so it always equals
        ' the negation of the Contains test used again before the prompt. Both gates therefore
        ' open together.
        Dim UpdateExistingFormEntry As Boolean = False

        'check if the existing ReadyForFiling/NotReadyForFiling list contains this IRS Form's data
        'so that we confirm to update the data or not(adding new entry)
        If _listOfSpecialIrsForms.Contains(SelectedIrsForm) Then
            UpdateExistingFormEntry = False 'do not prompt or update existing form data
        Else

            'For all other forms   IRS forms except the ones listed next ask to update
            UpdateExistingFormEntry = True
        End If

        ' A SelectedIndex of -1 (nothing selected) and of 0 are both rejected, so the first combo
        ' entry is never accepted as a payer. The warning's caption is the form's enum
        ' description.
        If cboCompany.SelectedIndex <= 0 Then
            MsgBox("Please select a payer/company.", MsgBoxStyle.Exclamation, EnumUtil.GetEnumDescription(SelectedIrsForm))
            Exit Sub
        End If

        Dim SelectedPayerId = SelectedFiler.Id
        ' Each grid yields a recipient id, with -1 meaning the grid gave none, which the test
        ' below relies on. For example, an empty not-ready grid and a ready grid returning 42 give
        ' -1 and 42.
        Dim nIdNotReadyForFiling As Integer = DgvGetRecipientVm(Me.dgvRecipFormsNotReadyForFiling)
        Dim nIdReadyForFiling As Integer = DgvGetRecipientVm(Me.dgvRecipFormsReadyForFiling)

        ' This defaults to the not-ready recipient, and that default is what sends the ElseIf
        ' branches below to a blank form when no prompt was shown.
        Dim CurrentRecipientId As Integer = nIdNotReadyForFiling
        ' RetVar is shared state, so it is reset to 0 here. 0 matches none of vbYes (6), vbNo (7)
        ' or Cancel (2), so a stale answer from an earlier prompt can't pick a branch, and a click
        ' with no prompt leaves 0 for the Select below.
        StringUtil.RetVar = 0
        ' A Yes here abandons the new entry. The loop looks for the ready-list row whose column 0
        ' equals _selectedRecipientId and whose column 5 equals _selectedtransId, and selects it.
        ' If no row matches, nothing else in the handler runs, because the creation logic sits in
        ' the Else branch.
        If UnsavedPopup() = vbYes Then

            Dim dgRow As DataGridViewRow
            For Each dgRow In dgvRecipFormsReadyForFiling.Rows
                If dgRow.Cells(0).Value = _selectedRecipientId AndAlso dgRow.Cells(5).Value = _selectedtransId Then
                    ' Setting the current cell to column 1 of the matched row moves the ready
                    ' grid's selection there. The other grid is cleared so that only one recipient
                    ' appears selected.
                    dgvRecipFormsReadyForFiling.CurrentCell = dgRow.Cells(1)
                    dgvRecipFormsNotReadyForFiling.ClearSelection()
                    Exit Sub
                End If
            Next

        Else

            ' When both grids return ids, or both return -1, this block is skipped. RetVar then
            ' stays 0 and every form falls through to SetNewViewModelByBtn.
            If nIdNotReadyForFiling = -1 AndAlso nIdReadyForFiling <> -1 Then 'If no payers in Not ready for filing but data in ready for filing list then give a warning)
                'check if this form data exists in both lists(ready for filing and not ready for filing list)
                ' then--?Confirm with the user that they want to override any previous changes.

                If (Not _listOfSpecialIrsForms.Contains(Me.SelectedIrsForm)) Then
                    ' The prompt's third button, Cancel, is the default. The answer is stored in
                    ' RetVar rather than a local because the Select below reads it from there.
                    ' StrDataEditedNew is a format string filled with the form's description.
                    StringUtil.RetVar = MyMsg.XMsgBox(String.Format(QueryBuilder.StrDataEditedNew, EnumUtil.GetEnumDescription(SelectedIrsForm)),
                                                     EnumUtil.GetEnumDescription(SelectedIrsForm), MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button3, 0, 0, "Yes", "No", "Cancel")
                End If

                ' This is set only for the forms that prompt. A Yes below therefore copies the
                ' ready-list recipient rather than the not-ready one; the others get a blank form.
                If UpdateExistingFormEntry Then CurrentRecipientId = nIdReadyForFiling 'Set the currently selected tax payer id to be on ready for filing list 
            End If

            ' Cancel can only come from the prompt above, so this exit happens only for
            ' non-special forms whose recipients exist in the ready list alone.
            If StringUtil.RetVar = MsgBoxResult.Cancel Then
                Exit Sub
            Else

                ' Both selections are cleared before the control is reloaded, so neither grid
                ' still points at the recipient whose data may have been copied.
                dgvRecipFormsNotReadyForFiling.ClearSelection()
                dgvRecipFormsReadyForFiling.ClearSelection()

                ' Every case follows one rule. Trace a non-special form with ids -1 and 42: Yes
                ' gives SetNewViewModel(42, payer), No gives SetNewViewModelByBtn(payer), and
                ' Cancel has already left. For a special form with the same ids, there is no
                ' prompt, RetVar is 0 and CurrentRecipientId stays -1, which equals
                ' nIdNotReadyForFiling, so ByBtn runs. A form type with no case loads nothing but
                ' still gets the button reset below.
                Select Case SelectedIrsForm
                    Case IrsFormType.Frm1099
                        ' A Yes in RetVar passes CurrentRecipientId, which after the overwrite
                        ' prompt is the ready-list id, so the new entry is built from that
                        ' recipient's data.
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099MiscUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            ' This gives a blank form for the payer. It is reached on No, or
                            ' whenever CurrentRecipientId was never swapped away from the
                            ' not-ready id.
                            IrsForm1099MiscUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Nec
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099NecUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099NecUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.FrmW2
                        If StringUtil.RetVar = vbYes Then
                            UcIrsFormW2.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            UcIrsFormW2.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1098
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1098Uc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1098Uc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1098E
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1098EUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1098EUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If

                    Case IrsFormType.Frm1098T
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1098TUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1098TUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If

                    ' This case is written with the full enum path, but it tests the same
                    ' IrsFormType enum as the imported name used in the other cases.
                    Case LanraNix.TaxSoftware.Enums.IrsFormType.Frm1099A
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099AUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099AUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099B
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099BUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099BUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099C
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099CUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099CUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Cap
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099CapUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099CapUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Div
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099DivUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099DivUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099G
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099GUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099GUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099INT
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099IntUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099IntUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Ltc
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099LtcUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099LtcUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Oid
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099OidUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099OidUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Patr
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099PatrUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099PatrUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Q
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099QUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099QUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099R
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099RUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099RUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099S
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099SUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099SUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm1099Sa
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1099SaUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1099SaUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm3921
                        If StringUtil.RetVar = vbYes Then
                            IrsForm3921Uc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm3921Uc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm3922
                        If StringUtil.RetVar = vbYes Then
                            IrsForm3922Uc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm3922Uc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm5498
                        If StringUtil.RetVar = vbYes Then
                            IrsForm5498Uc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm5498Uc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm5498Esa
                        If StringUtil.RetVar = vbYes Then
                            IrsForm5498EsaUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm5498EsaUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.Frm5498Sa
                        If StringUtil.RetVar = vbYes Then
                            IrsForm5498SaUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm5498SaUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.W2G
                        If StringUtil.RetVar = vbYes Then
                            IrsFormW2GUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsFormW2GUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    Case IrsFormType.W2C
                        If StringUtil.RetVar = vbYes Then
                            IrsFormW2CUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsFormW2CUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                    ' This is the last case and there is no Case Else. A form type added to
                    ' IrsFormType needs its own case of this same shape, or New will load nothing
                    ' for it.
                    Case IrsFormType.Frm1095C
                        If StringUtil.RetVar = vbYes Then
                            IrsForm1095CUc1.SetNewViewModel(CurrentRecipientId, SelectedPayerId)
                        ElseIf StringUtil.RetVar = vbNo OrElse CurrentRecipientId = nIdNotReadyForFiling Then
                            IrsForm1095CUc1.SetNewViewModelByBtn(SelectedPayerId)
                        End If
                End Select
            End If
            ' This runs after every non-Cancel path through the Select, including form types that
            ' had no case. The grids, payer combo and search stay enabled, so recipient or payer
            ' can still be changed while the new entry is open.
            Me.dgvRecipFormsNotReadyForFiling.Enabled = True
            Me.dgvRecipFormsReadyForFiling.Enabled = True
            Me.cboCompany.Enabled = True
            Me.pnlRecipientSearch.Enabled = True
            Me.cmdSearch.Enabled = True
            ' Delete is both disabled and hidden, while Cancel is enabled and shown. During a new
            ' entry, Cancel is therefore offered and Delete is not.
            Me.cmdDelete.Enabled = False
            Me.cmdDelete.Visible = False
            Me.CmdCancel.Enabled = True
            Me.CmdCancel.Visible = True
            ' Save and New are re-enabled. Because New stays clickable, a second click reruns this
            ' handler from the start, including the payer check and UnsavedPopup.
            Me.btnSave.Enabled = True
            Me.cmdNew.Enabled = True
        End If


    End Sub

End Class
