' Drives the print dialog's form-type choice for W-2, 1099, 1098, 5498, 3921/3922 and ACA
' (1094/1095) returns: the combo text picks a radio button, and each radio's CheckedChanged
' handler reshapes the copy, format, printing and recipient-list controls to suit that form.
' SelectTaxForm only sets which copies are allowed and checks one option; the handlers shown do
' the heavier reconfiguration. The Off helpers clear whole groups of options first, so the newly
' checked one is the only form left selected. Both recipient list handlers share _bList1/_bList2
' (which list is active) and _intCount (rows selected), which the count label and the Select All
' button text are built from.
#Region "Imports"

Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

#End Region

#Region "Windows Forms Defined"
Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "Variable Decalaration"

#Region "Global Variables"
#End Region

#Region "Form Variables"
#End Region

#End Region

#Region "For Forms Selection"

#Region "Select Tax Form (Click Event)"
    ''' <summary>
    ''' Maps the combo text to one form option. UnchkCopies runs first so each case starts from no
    ''' copies chosen, then BasicCopies and, for W-2, W-2C, W-2G, 1099-MISC, 1099-NEC and 1099-R,
    ''' ExtraCopies turn on the copies that form allows. Checking the option raises its
    ''' CheckedChanged handler, which does the rest of the layout. Text with no matching case leaves
    ''' copies unchecked and selects nothing.
    ''' </summary>
    Private Sub SelectTaxForm()
        'The following names are the same as what appears in the pull down menu.
        Call UnchkCopies()
        Select Case cboTaxForm.Text
            Case "W-2"
                Call BasicCopies()
                Call ExtraCopies()
                optW2.Checked = True
            Case "W-2C"
                Call BasicCopies()
                Call ExtraCopies()
                optW2C.Checked = True
            ' W-3 and W-3C take no BasicCopies call here; only copy A is checked, and the
            ' recipient list is shown.
            Case "W-3"
                optW3.Checked = True
                chkA.CheckState = System.Windows.Forms.CheckState.Checked
                Call DiplayRecipientList(True)
            Case "W-3C"
                optW3C.Checked = True
                chkA.CheckState = System.Windows.Forms.CheckState.Checked
                Call DiplayRecipientList(True)
            ' The ACA transmittal cases only check the option; that option's handler sets every
            ' other control.
            Case "1094-B"
                opt1094B.Checked = True

            Case "1094-C"
                opt1094C.Checked = True

            ' Most non-W-2 cases call OffW2 first so the W-2 options are cleared and fra1099 is
            ' shown, then turn off copy D for forms that have no copy D.
            Case "1095-B"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt1095B.Checked = True

            Case "1095-C"
                Call OffW2()
                Call BasicCopies()
                opt1095C.Checked = True

            Case "W-2G"
                Call OffW2()
                Call BasicCopies()
                Call ExtraCopies()
                optW2G.Checked = True

            Case "1099-A"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99A.Checked = True

            Case "1099-B"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99B.Checked = True

            Case "1099-C"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99C.Checked = True

            Case "1099-CAP"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99CAP.Checked = True

            Case "1099-DIV"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99DIV.Checked = True

            Case "1099-G"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99G.Checked = True

            Case "1099-INT"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99INT.Checked = True

            Case "1099-LTC"
                Call OffW2()
                Call BasicCopies()
                opt99LTC.Checked = True

            Case "1099-MISC"
                Call OffW2()
                Call BasicCopies()
                Call ExtraCopies()
                opt99MISC.Checked = True

            Case "1099-NEC"
                Call OffW2()
                Call BasicCopies()
                Call ExtraCopies()
                opt99NEC.Checked = True

            Case "1099-SA"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99MSA.Checked = True

            Case "1099-OID"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99OID.Checked = True

            Case "1099-PATR"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99PATR.Checked = True

            Case "1099-Q"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99Q.Checked = True

            ' 1099-R is the only 1099 that keeps copy D and turns off copies 1 and 2 instead.
            Case "1099-R"
                Call OffW2()
                Call BasicCopies()
                Call ExtraCopies()
                chkD.Enabled = True
                optD.Enabled = True
                opt1.Enabled = False
                opt2.Enabled = False
                chk1.Enabled = False
                chk2.Enabled = False
                opt99R.Checked = True

            Case "1099-S"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt99S.Checked = True

            Case "1098"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt98.Checked = True

            Case "1098-E"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt98E.Checked = True

            Case "1098-T"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt98T.Checked = True

            ' 3921 is handled like most 1099s except copy D stays enabled.
            Case "3921"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = True
                optD.Enabled = True
                opt3921.Checked = True

            Case "3922"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt3922.Checked = True

            Case "5498"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt5498.Checked = True

            Case "5498-ESA"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt5498ESA.Checked = True

            Case "5498-SA"
                Call OffW2()
                Call BasicCopies()
                chkD.Enabled = False
                optD.Enabled = False
                opt5498MSA.Checked = True

            ' 1096 checks no option of its own; SelectLink re-checks the form named in
            ' StrFormLink, so the summary follows the form that was last chosen.
            Case "1096"
                Call OffW2()
                Call SelectLink()
        End Select

    End Sub

#End Region

#Region "Off All Forms"
    ''' <summary>
    ''' Clears only the W-2 family options and hides the 1096 info frame and the state combo. It
    ''' ends by showing fra1099, so when it runs after Off1099 or Off98 that frame ends up visible.
    ''' </summary>
    Private Sub OffW2()
        '***********************************************************
        '* Description: Off W2 Series Forms
        '* Created: 03/09/2006
        '***********************************************************
        optW2.Checked = False
        optW2C.Checked = False
        optW3.Checked = False
        optW3C.Checked = False
        fra96Info.Visible = False
        cboState.Visible = False
        fra1099.Visible = True

    End Sub
    ''' <summary>
    ''' Unchecks every 1099 option, including 1099-H, which SelectTaxForm has no case for, and hides
    ''' fra1099.
    ''' </summary>
    Private Sub Off1099()
        opt99A.Checked = False
        opt99B.Checked = False
        opt99C.Checked = False
        opt99CAP.Checked = False
        opt99DIV.Checked = False
        opt99G.Checked = False
        opt99H.Checked = False
        opt99INT.Checked = False
        opt99LTC.Checked = False
        opt99MISC.Checked = False
        opt99NEC.Checked = False
        opt99MSA.Checked = False
        opt99OID.Checked = False
        opt99PATR.Checked = False
        opt99Q.Checked = False
        opt99R.Checked = False
        opt99S.Checked = False
        fra1099.Visible = False
    End Sub
    ''' <summary>
    ''' Clears the remaining groups: W-2G, the 1098s, 3921/3922, the 5498s and the ACA forms.
    ''' </summary>
    Private Sub Off98()
        optW2G.Checked = False
        opt98.Checked = False
        opt98E.Checked = False
        opt98T.Checked = False
        opt3921.Checked = False
        opt3922.Checked = False
        opt5498.Checked = False
        opt5498ESA.Checked = False
        opt5498MSA.Checked = False
        opt1095B.Checked = False
        opt1095C.Checked = False
        opt1094B.Checked = False
        opt1094C.Checked = False
        fra1099.Visible = False
    End Sub

#End Region

#Region "Open Frm1099"
    ''' <summary>
    ''' Only 1099-MISC may print 2-up. opt3Up is disabled only in that branch and is otherwise left
    ''' as it was. The 4-up layouts and both year frames are always turned off.
    ''' </summary>
    Private Sub Frm1099Format()
        If opt99MISC.Checked = True Then
            opt2Up.Enabled = True
            opt3Up.Enabled = False
        Else
            opt2Up.Enabled = False
        End If

        opt4Horiz.Enabled = False
        opt4Vert.Enabled = False

        fraYear.Visible = False
        fraYearW2C.Visible = False

    End Sub
#End Region

#Region "Open Wage"
    ''' <summary>
    ''' Re-enables the 2-up and both 4-up layouts for W-2 style forms; opt3Up is not touched.
    ''' </summary>
    Private Sub FrmW2Format()
        opt2Up.Enabled = True
        opt4Horiz.Enabled = True
        opt4Vert.Enabled = True

    End Sub
#End Region

#Region "Select Link"
    ''' <summary>
    ''' StrFormLink holds form codes without hyphens (for example "1099MSA", unlike the combo's
    ''' "1099-SA"), so these tests cannot be swapped for the combo texts. The codes are all
    ''' different, so at most one option is checked. Codes set by the ACA handlers, such as "1094B"
    ''' or "1095B", match none and leave every option as it was.
    ''' </summary>
    Private Sub SelectLink()
        If StrFormLink = "W2G" Then optW2G.Checked = True
        If StrFormLink = "1099A" Then opt99A.Checked = True
        If StrFormLink = "1099B" Then opt99B.Checked = True
        If StrFormLink = "1099C" Then opt99C.Checked = True
        If StrFormLink = "1099CAP" Then opt99CAP.Checked = True
        If StrFormLink = "1099DIV" Then opt99DIV.Checked = True
        If StrFormLink = "1099G" Then opt99G.Checked = True
        If StrFormLink = "1099H" Then opt99H.Checked = True
        If StrFormLink = "1099INT" Then opt99INT.Checked = True
        If StrFormLink = "1099LTC" Then opt99LTC.Checked = True
        If StrFormLink = "1099MISC" Then opt99MISC.Checked = True
        If StrFormLink = "1099NEC" Then opt99NEC.Checked = True
        If StrFormLink = "1099MSA" Then opt99MSA.Checked = True
        If StrFormLink = "1099OID" Then opt99OID.Checked = True
        If StrFormLink = "1099PATR" Then opt99PATR.Checked = True
        If StrFormLink = "1099Q" Then opt99Q.Checked = True
        If StrFormLink = "1099R" Then opt99R.Checked = True
        If StrFormLink = "1099S" Then opt99S.Checked = True
        If StrFormLink = "1098" Then opt98.Checked = True
        If StrFormLink = "1098E" Then opt98E.Checked = True
        If StrFormLink = "1098T" Then opt98T.Checked = True
        If StrFormLink = "3921" Then opt3921.Checked = True
        If StrFormLink = "3922" Then opt3922.Checked = True
        If StrFormLink = "5498" Then opt5498.Checked = True
        If StrFormLink = "5498ESA" Then opt5498ESA.Checked = True
        If StrFormLink = "5498MSA" Then opt5498MSA.Checked = True
    End Sub

#End Region

#Region "Refresh Entries Payees"
    ''' <summary>
    ''' Counts the selected payee rows and marks the payee list as the active one. Example: 3 of 10
    ''' rows selected gives a label of "3" followed by the payee text, and the button text is left
    ''' as it was. 10 of 10 switches it to the deselect text. With an empty list the count is 0, and
    ''' the zero branch is tested first, so the select text wins.
    ''' </summary>
    Private Sub lstPayees_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPayees.SelectedIndexChanged
        Dim index As Integer

        _bList1 = True
        _bList2 = False
        _intCount = 0

        ' The labels are switched inside the loop, so they change only when at least one row is
        ' selected; the zero case is handled after the loop.
        For index = 0 To lstPayees.Items.Count - 1
            If lstPayees.GetSelected(index) = True Then
                lblAnalysis.Visible = False
                lblCount.Visible = True
                _intCount = _intCount + 1
            End If
        Next

        lblCount.Text = _intCount & _vm.SelectPayeesToPrint

        If _intCount > 0 Then
            _bList1 = True
            _bList2 = False
        End If

        If _intCount = 0 Then
            lblAnalysis.Visible = True
            lblCount.Visible = False
            cmdSelectAll.Text = _vm.SelectAllRecipients
        ElseIf _intCount = lstPayees.Items.Count Then
            lblAnalysis.Visible = False
            lblCount.Visible = True
            cmdSelectAll.Text = _vm.DeselectAllRecipients
        End If

        'UseCheckedListBox Change
        DisplayPrintTotalBox()

        ' The move-down button is off while a summary form (1094-B, 1094-C, W-3 or 1096) is
        ' chosen. If opt1096 is indeterminate, neither branch runs and the button keeps its state.
        If opt1094B.Checked = True OrElse opt1094C.Checked = True OrElse optW3.Checked = True OrElse opt1096.CheckState = CheckState.Checked Then
            cmdDown.Enabled = False
        ElseIf opt1094B.Checked = False AndAlso opt1094C.Checked = False AndAlso optW3.Checked = False AndAlso opt1096.CheckState = CheckState.Unchecked Then
            cmdDown.Enabled = True
        End If

        'Use Check List Box
        Print2NdForm()

        Call ResetButton1094()

        ' The replacement is case-sensitive, so only the lower-case word "payee" in the view model
        ' text is changed.
        If _currMdiHostVm.SoftwareVersion = 1 Then
            Me.lblCount.Text = Me.lblCount.Text.Replace("payee", "employee")
        End If
    End Sub

#End Region

#Region "Refresh Entries Printed"
    ''' <summary>
    ''' Mirrors the payee handler for the printed list, and also marks the printed list as the
    ''' active one.
    ''' </summary>
    Private Sub lstPrinted_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPrinted.SelectedIndexChanged
        Dim index As Integer
        _bList1 = False
        _bList2 = True
        _intCount = 0

        ' Clears every payee selection first so only one list holds a selection, which keeps the
        ' count and the active-list flags pointing at a single list.
        For index = 0 To lstPayees.Items.Count - 1
            lstPayees.SetSelected(index, False)
        Next index

        For index = 0 To lstPrinted.Items.Count - 1
            If lstPrinted.GetSelected(index) = True Then
                lblAnalysis.Visible = False
                lblCount.Visible = True
                _intCount = _intCount + 1
            End If
        Next

        lblCount.Text = _intCount & _vm.SelectAllPrintedRecipients

        ' Setting the flags again after the loop keeps lstPrinted marked active whenever it has a
        ' selection, even if clearing lstPayees changed them in between.
        If _intCount > 0 Then
            _bList1 = False
            _bList2 = True
        End If

        If _intCount = 0 Then
            lblAnalysis.Visible = True
            lblCount.Visible = False
            cmdSelectAll.Text = _vm.SelectAllRecipients
        ElseIf _intCount = lstPrinted.Items.Count Then
            lblAnalysis.Visible = False
            lblCount.Visible = True
            cmdSelectAll.Text = _vm.DeselectAllRecipients
        End If

        'UseCheckedListBox Change
        DisplayPrintTotalBox()

        ' Unlike the payee handler, this one leaves cmdDown as it is, and it resets the 1094
        ' buttons before the second-form update.
        Call ResetButton1094()
        Print2NdForm()

        If _currMdiHostVm.SoftwareVersion = 1 Then
            Me.lblCount.Text = Me.lblCount.Text.Replace("payee", "employee")
        End If
    End Sub

#End Region

#Region "Enable 1094B"
    ''' <summary>
    ''' Runs only when the option becomes checked; the sender is late-bound, so it must expose
    ''' Checked. The form is locked to pre-printed stock with copy A only, no n-up layouts, no
    ''' e-file and no SSN truncation. StrFormLink is set to "1094B", which SelectLink does not
    ''' recognise.
    ''' </summary>
    Private Sub opt1094B_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt1094B.CheckedChanged
        If eventSender.Checked Then
            cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType._1094B)


            ' OffW2 runs after Off1099, so fra1099 is left visible.
            Call Off1099()
            Call OffW2()
            Call LineUpDown1095()
            Call ColumnLeftRight1095()

            opt1096.CheckState = CheckState.Unchecked

            opt2Up.Checked = False
            opt2Up.Enabled = False
            opt3Up.Enabled = False
            opt4Horiz.Enabled = False
            opt4Vert.Enabled = False

            Call CopySelectionForAca(True)
            Call BonusMisc(False)
            Call EnabledCopies(False)
            Call TruncateSsn(False)

            fraPrinting.Enabled = True
            optPreprinted.Enabled = True
            optPreprinted.Checked = True
            optLaser.Enabled = False
            optLaser.Checked = False

            chkA.Enabled = True ' Sequenced before optA.  (1099 style code: After optA)
            optA.Enabled = True
            optA.Checked = True
            chkA.CheckState = System.Windows.Forms.CheckState.Checked
            ' The option is already checked, so this assignment raises no new CheckedChanged event
            ' and causes no recursion.
            opt1094B.Checked = True
            Call DiplayRecipientList(True)
            lbSort.Visible = True
            cboSort.Visible = False

            ' Other code reads StrFormLink to tell which form is active.
            StrFormLink = "1094B"

            chkEfile.CheckState = System.Windows.Forms.CheckState.Unchecked

            ' The payer handler is run again so the recipient data reloads for the newly selected
            ' form.
            Call cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False

            Call DisplayPrintTotalBox()
            Call EnableAlignment(True)

            fraFormat.Enabled = False
            fra96Info.Visible = False
            fraYear.Visible = False
            fraYearW2C.Visible = False
            Call FormatAca(False)
            ' Setting optA.Checked to True when it is already checked raises no event, so the copy
            ' A handler is called directly to make sure its setup always runs.
            Call optA_CheckedChanged(eventSender, eventArgs)
            fraOrientation.Visible = True

            ' Only the 1094-C handler shows fraPage1094C; this one and the 1095-B handler hide it.
            chkContinuation.Visible = False
            fraPage1094C.Visible = False
        End If
    End Sub

#End Region

#Region "Enable 1094C"
    ''' <summary>
    ''' Like the 1094-B handler, except copy A's check box is cleared, copies B and C are disabled
    ''' after BasicCopies, and the 1094-C page frame is shown. Unlike 1094-B it makes no FormatAca
    ''' call and does not show fraOrientation. The Else branch runs when the option is unchecked, so
    ''' the wider copy frame lasts only while 1094-C is selected.
    ''' </summary>
    Private Sub opt1094C_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt1094C.CheckedChanged
        If eventSender.Checked Then
            cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType._1094C)


            Call Off1099()
            Call OffW2()
            Call LineUpDown1095()
            Call ColumnLeftRight1095()

            opt1096.CheckState = CheckState.Unchecked

            opt2Up.Checked = False
            opt2Up.Enabled = False
            opt3Up.Enabled = False
            opt4Horiz.Enabled = False
            opt4Vert.Enabled = False

            Call CopySelectionForAca(True)
            Call BonusMisc(False)
            Call EnabledCopies(False)
            Call TruncateSsn(False)

            fraPrinting.Enabled = True
            optPreprinted.Enabled = True
            optPreprinted.Checked = True
            optLaser.Enabled = False
            optLaser.Checked = False

            ' 1094-B checks chkA here, but 1094-C clears it and relies on optA being checked
            ' further down.
            chkA.CheckState = System.Windows.Forms.CheckState.Unchecked
            opt1094C.Checked = True
            Call DiplayRecipientList(True)
            lbSort.Visible = True
            cboSort.Visible = False

            StrFormLink = "1094C"

            chkEfile.CheckState = System.Windows.Forms.CheckState.Unchecked

            Call cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False

            Call DisplayPrintTotalBox()
            Call EnableAlignment(True)

            fraFormat.Enabled = False
            fra96Info.Visible = False
            fraYear.Visible = False
            fraYearW2C.Visible = False
            fraCopy.Width = 200    'Sq - 7696 - 06/05/2020 Widen copy frame to accommodate longer text
            ' BasicCopies runs before B and C are disabled; in the other order it could enable
            ' them again.
            Call BasicCopies()
            optA.Checked = True
            optB.Enabled = False
            optC.Enabled = False
            Call optA_CheckedChanged(eventSender, eventArgs)
            chkContinuation.Visible = False
            fraPage1094C.Visible = True
        Else
            fraCopy.Width = 187 'Sq - 7696 - 06/05/2020 restore copy frame to original width
        End If
    End Sub
#End Region

#Region "Enable 1095B"
    ''' <summary>
    ''' ResetTaxBoolean runs first to clear the previous form's flags. Recipient copies show
    ''' truncated SSNs, 1096 is disabled as well as unchecked, and both paper types are enabled with
    ''' neither chosen. The continuation check box gets its Part IV text here, but its visibility is
    ''' left unchanged.
    ''' </summary>
    Private Sub opt1095B_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt1095B.CheckedChanged
        If eventSender.Checked Then
            Call ResetTaxBoolean()
            cboState.Visible = False
            fraYearW2C.Visible = False
            Call BonusMisc(False)
            'Truncate ssn for recipient copies
            Call TruncateSsn(True)
            Call Off1099()
            Call OffW2()
            Call LineUpDown1095()
            Call ColumnLeftRight1095()
            Call EnabledCopies(True)
            opt2Up.Checked = False
            opt2Up.Enabled = False
            opt3Up.Enabled = False
            opt4Horiz.Enabled = False
            opt4Vert.Enabled = False
            opt1096.CheckState = CheckState.Unchecked
            opt1096.Enabled = False
            ' The option is already checked, so this raises no further CheckedChanged event.
            opt1095B.Checked = True
            optPreprinted.Enabled = True
            optPreprinted.Checked = False
            optLaser.Enabled = True
            optLaser.Checked = False
            StrFormLink = "1095B"
            chkEfile.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' Copies are cleared again and copy D disabled before BasicCopies runs further down,
            ' so only the basic copies and copy A end up on.
            Call UnchkCopies()
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = System.Windows.Forms.CheckState.Unchecked
            Call CopySelectionForAca(True)

            Call cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())

            chkSecondForm.Visible = False
            fraFormat.Enabled = False
            fraYear.Visible = False
            fra96Info.Visible = False
            fraCopy.Enabled = True

            Call DisplayPrintTotalBox()
            Call EnableAlignment(True)
            Call FormatAca(True)
            Call BasicCopies()

            optA.Checked = True
            ' Called directly for the same reason as in the 1094-B handler: checking an already
            ' checked optA raises no event.
            Call optA_CheckedChanged(eventSender, eventArgs)
            fraPage1094C.Visible = False
            chkContinuation.Text = "Continuation Form (Part IV)"
        End If

    End Sub

#End Region

#End Region

End Class
#End Region
