' Rebuilds the tax print form's two recipient list boxes for the current filer.
' CollectingRecipients reads the option controls: the corrected flag, the filing method, the top
' or bottom half, the sort order, the search text and some extras that only certain forms use. It
' passes these, with the filer id and both list boxes, to the view model whose form description
' matches the tax form combo box, and that view model fills the lists. It then clears any
' selection and the message label and switches the form to its found or not-found state depending
' on whether either list holds items.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Class TaxPrint
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' Nothing happens until _currFilerVm is set. After that the lists are always emptied before
    ''' any view model runs. Each form check is a separate If rather than ElseIf, so every
    ''' description is compared. A combo text that matches none of them leaves both lists empty and
    ''' ends in the not-found branch below.
    ''' </summary>
    Public Sub CollectingRecipients()

        ' variable to hold area code
        Dim StrAreaCode As String = String.Empty

        ' corrected
        Dim BlnCorrected As Boolean

        ' With no filer there is no Id to pass to any view model, so the lists and labels keep
        ' their previous contents.
        If _currFilerVm Is Nothing Then
            Return
        End If

        ' The DataSource must be detached before Items.Clear, because WinForms refuses to modify
        ' the Items collection of a data-bound ListBox. Without this step the clear would throw if
        ' a view model had bound the list on a previous run.
        lstPayees.DataSource = Nothing
        lstPrinted.DataSource = Nothing
        lstPayees.Items.Clear()
        lstPrinted.Items.Clear()

        ' These two checks together copy the check box state into BlnCorrected, so it is True
        ' exactly when chkCorrected is checked.
        If chkCorrected.Checked Then
            BlnCorrected = True
        End If

        If chkCorrected.Checked = False Then
            BlnCorrected = False
        End If

        Dim IntMethod As Integer

        ' The filing method comes from GetFillingMethod only while the fra96Info frame is visible.
        ' When the frame is hidden, the fixed value 2 is passed to the view models instead.
        If fra96Info.Visible = True Then
            IntMethod = GetFillingMethod()

        Else
            IntMethod = 2
        End If

        Dim BlnPrintTopHalf As Boolean

        ' BlnPrintTopHalf is True only when optTop is checked, so any other choice in that option
        ' group yields False.
        If optTop.Checked Then
            BlnPrintTopHalf = True
        Else
            BlnPrintTopHalf = False
        End If

        ' The lists are filled only when the combo text differs from _vm.SelectTaxForm. When it
        ' equals that value, no view model is asked and ClearOutListBox is called instead.
        If cboTaxForm.Text <> _vm.SelectTaxForm Then

            ' Each branch compares the combo text with the enum's description text, not with the
            ' enum value itself. The combo entries and the IrsFormType descriptions must therefore
            ' match exactly for any list to be filled.
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1098) Then
                _vm1098.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1098E) Then
                _vm1098E.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1098T) Then
                _vm1098T.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099A) Then

                _vm1099A.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099B) Then
                _vm1099B.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099C) Then

                _vm1099C.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Cap) Then

                _vm1099Cap.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Div) Then

                _vm1099Div.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099G) Then

                _vm1099G.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Int) Then

                _vm1099Int.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Ltc) Then

                _vm1099Ltc.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Misc) Then

                _vm1099Misc.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Nec) Then

                _vm1099Nec.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Oid) Then

                _vm1099OId.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Patr) Then
                _vm1099Patr.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Q) Then

                _vm1099Q.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099R) Then

                _vm1099R.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099S) Then

                _vm1099S.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Sa) Then

                _vm1099Sa.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W2G) Then
                _vmW2G.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F3921) Then

                _vm3921.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F3922) Then

                _vm3922.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F5498) Then

                _vm5498.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F5498Esa) Then

                _vm5498Esa.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F5498Sa) Then

                _vm5498Sa.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.FW2) Then

                ' The W-2 view model takes no corrected flag, so chkCorrected has no effect on the
                ' W-2 lists.
                _vmw2.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.FW3) Then

                ' W-3 filtering additionally receives the state combo text, which none of the
                ' 1098/1099 view models take.
                _vmw3.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, cboState.Text, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.FW2C) Then

                ' W-2C takes the year from cboYearW2C, while W-3C below reads a different combo,
                ' cboYear. The two forms therefore filter by separate year selections.
                _vmw2C.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, cboYearW2C.Text, IntMethod, BlnPrintTopHalf)

            End If

            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.FW3C) Then

                _vmw3C.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, cboYear.Text, IntMethod, BlnPrintTopHalf)

            End If

            ' 1095B
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095B) Then
                ' hmm, on continuation forms, the 1095-B continuation form prints the same way
                ' that the main recipient form does - the only difference is that you don't
                ' print the "payer" info
                If chkContinuation.CheckState = CheckState.Unchecked Then
                    ' When the continuation box is unchecked, the normal recipient population is
                    ' used. Any other CheckState, including Indeterminate, goes to
                    ' PopulateRecipientsForContinuation with the same arguments.
                    _vm1095B.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
                Else
                    _vm1095B.PopulateRecipientsForContinuation(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)
                End If

            End If

            ' 1095C
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095C) Then
                ' hmm, on continuation forms, the 1095-C continuation form prints the same way
                ' that the main recipient form does - the only difference is that you don't
                ' print the "payer" info
                If chkContinuation.CheckState = CheckState.Unchecked Then
                    ' 1095-C is the only form that also passes the portrait orientation flag, and
                    ' it does so to both the normal and the continuation population calls.
                    _vm1095C.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, optPortrait.Checked, BlnCorrected, IntMethod, BlnPrintTopHalf)
                Else
                    _vm1095C.PopulateRecipientsForContinuation(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, optPortrait.Checked, BlnCorrected, IntMethod, BlnPrintTopHalf)
                End If

            End If

#Region "Section for 1094-B"
            ' 1094B
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1094B) Then

                ' 1094-B is populated through the same call shape as the 1098/1099 forms, with no
                ' continuation variant.
                _vm1094B.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If

#End Region

#Region "Section for 1094-C"

            ' 1094C
            If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1094C) Then
                ' Only the 1094-C view model returns a value. StrAreaCode keeps String.Empty for
                ' every other form and is read only in the 1094-C not-found check below.
                StrAreaCode = _vm1094C.PopulateRecipientsForPrinting(_currFilerVm.Id, lstPayees, lstPrinted, cboTaxForm.Text, cboSort.Text, txtSearch.Text, BlnCorrected, IntMethod, BlnPrintTopHalf)

            End If
#End Region

        Else

            ' clear out the list boxes
            ClearOutListBox()

        End If

        ' Setting SelectedIndex to -1 leaves no recipient preselected in either list after
        ' repopulating.
        lstPayees.SelectedIndex = -1
        lstPrinted.SelectedIndex = -1

        lstPayees.Refresh()
        lstPrinted.Refresh()

        ' The message label is blanked before RecordFoundUI or NoRecordFoundUI runs.
        lblMessage.Text = String.Empty

        ' The not-found path is taken only when both lists are empty; if either list has an item,
        ' RecordFoundUI is called.
        If lstPayees.Items.Count = 0 AndAlso lstPrinted.Items.Count = 0 Then
            ' if there is no record. If correct is selected, make sure all corrected recipeirnts
            ' have been printed in corrected
            If cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1094C) Then
                ' For every form except 1094-C, two empty lists always lead to NoRecordFoundUI.
                NoRecordFoundUI()
            Else
                ' 1094C
                If Not BlnCorrected Then
                    NoRecordFoundUI()
                Else
                    ' For a corrected 1094-C with empty lists, NoRecordFoundUI runs only when the
                    ' view model returned the literal text "Nothing". For example, a returned
                    ' String.Empty leaves neither UI method called, so the form's state is not
                    ' changed.
                    If BlnCorrected AndAlso StrAreaCode = "Nothing" Then
                        NoRecordFoundUI()
                    End If
                End If
            End If
        Else
            ' RecordFoundUI runs whenever at least one list has items, whether they are in
            ' lstPayees, lstPrinted or both.
            RecordFoundUI()
        End If
    End Sub


#End Region

End Class
