' Handles the Print button of the tax-form printing window. It checks the form, recipient, copy
' and orientation choices on screen, builds the lstSSN work list of selected recipients (plus
' totals and void rows for multi-up layouts), lets the user pick a printer, and hands printing to
' per-form routines and view models. Control runs top to bottom through one long handler in which
' each checked form option triggers its own print call. lstSSN is shared state: it is filled from
' whichever of lstPayees or lstPrinted the _bList1/_bList2 flags select, then read back by the
' W-3, 1094 and 1096 paths to limit or mark what is printed. The Windows default printer is
' switched to the chosen printer and set back afterwards, at the end of a normal run and, when it
' was changed, in the Finally block.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports System.Data.SQLite
Imports System.Configuration
Imports Microsoft.Reporting.WinForms

Partial Friend Class TaxPrint
	Inherits System.Windows.Forms.Form

#Region "Handles Events"
	''' <summary>
	''' Runs the whole print request in one Try block. An early Exit Sub after a message leaves
	''' lstSSN, the list selections and the copy check boxes as they were, because the reset steps
	''' near the end of the method are skipped. The Finally block still runs on those exits and
	''' restores the default printer if this click switched it.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        ' Passed as the print-mode argument to the W-3, W-3C, 1094-B and 1094-C print calls,
        ' whether optPreprinted or optLaser is chosen.
        Dim strPreprinted As String = "PrePrinted"
        ' Stays empty unless a 1094-C page option is checked, in which case it carries "Page 1",
        ' "Page 2" or "Page 3" to Print1094C.
        Dim strPages As String = String.Empty

        Dim totalicut As String = String.Empty
        Dim okROcancel As Integer
        Dim strSpaces As String
        Dim sAns As String
        Dim strRecipId As String
        Dim strTrans As String

        ' DR1 starts as DialogResult.None (zero). When the e-file dialog is not shown, the OK test
        ' below passes and printing continues; only an OK from that dialog skips all printing.
        Dim DR1 As DialogResult
        ' Set only when the user picks a printer other than the current Windows default. The
        ' Finally block reads it to decide whether to restore _currMdiHostVm.DefaultPrinter.
        Dim printerChanged As Boolean = False

        Try
            ' Called before any validation, so it runs on every click, even when the request is
            ' later abandoned.
            _vm.RemoveTempPdf()

            ' The e-file prompt needs all three checks to pass. AndAlso stops at the first False,
            ' so CheckEfileShow() is called only when e-filing is available and the pop-up setting
            ' is on.
            If _currMdiHostVm.IsEfileAvailable AndAlso _currMdiHostVm.CheckEfilePopUp AndAlso CheckEfileShow() Then

                Dim dlg As New EfileEncourage
                ' Sets the dialog's Left to one pixel beyond this form's width.
                dlg.Left = Me.Width + 1
                DR1 = dlg.ShowDialog()
                dlg.Dispose()
            End If


            ' Everything below, including the printer switch and the cleanup, sits inside this
            ' test. An OK from the e-file dialog therefore ends the click with no printing and no
            ' reset of the screen.
            If DR1 <> System.Windows.Forms.DialogResult.OK Then
                ' Ten spaces separate the recipient id from the transaction code in every lstSSN
                ' entry. The entries are later split with GetLeft(…, 9) and GetRight(…, 3) and
                ' trimmed.
                strSpaces = New String(" ", 10)
                ' A fresh PrintTaxForms view model is used only for its message texts and for the
                ' transaction values of the totals and void rows.
                Dim printTaxFormsVm = New ViewModel.PrintTaxForms
                Dim listEntry As String
                ' Printing instructions is a separate path. When the box is checked, no tax form
                ' is printed on this click, and the box is cleared afterwards so the next click
                ' takes the form-printing path.
                If chkPrintInstructions.CheckState = CheckState.Checked Then
                    If lstPayees.Items.Count = 0 And lstPrinted.Items.Count > 0 Then ''TaxPayers Tab has payer(s) has and So that Tab1 payer should not prints after clickingon Payee Tab Printer Button(ex:1099s VoidCorrection) is selecting any payers
                        For Find1 As Integer = 0 To lstPrinted.Items.Count - 1
                            lstPrinted.SetSelected(Find1, False)
                        Next
                    ElseIf lstPrinted.Items.Count = 0 And lstPayees.Items.Count > 0 Then
                        For Find1 As Integer = 0 To lstPayees.Items.Count - 1
                            lstPayees.SetSelected(Find1, False)
                        Next
                    ElseIf lstPayees.Items.Count > 0 And lstPrinted.Items.Count > 0 Then
                        ' With both lists populated, _bList1 or _bList2 tells which list is
                        ' active, and the other list's selections are cleared. Only the active
                        ' list then keeps selected rows when TaxFormInstructions() runs. If
                        ' neither flag is set, both selections are kept.
                        If _bList1 Then
                            'for finding payer and payees at different tabs and trying prints on paryers tab
                            For Find1 As Integer = 0 To lstPayees.Items.Count - 1
                                lstPayees.SetSelected(Find1, False)
                            Next
                        ElseIf _bList2 Then
                            'for finding payer and payees at different tabs and trying prints on paryees tab
                            For Find1 As Integer = 0 To lstPrinted.Items.Count - 1
                                lstPrinted.SetSelected(Find1, False)
                            Next
                        End If
                    End If

                    TaxFormInstructions()
                    chkPrintInstructions.CheckState = CheckState.Unchecked
                    'After printing the 1095-C instructions the "Select All" button showed "DeSelect All",
                    'so its text is set back here.
                    cmdSelectAll.Text = printTaxFormsVm.SelectAllRecipients
                Else
                    ' NOTE This is looking at the W- 2 C capability
                    If lblMessage.Visible = True Then Exit Sub
                    ' The W-2C and W-3C year checks run only when a company id is shown; an empty
                    ' txtCompID skips both.
                    If txtCompID.Text <> "" Then
                        Dim ansW3C As Boolean = (optW3.Checked And cboState.Visible = True And Trim(cboState.Text) = "")
                        ' W-2C needs a year in cboYearW2C, while W-3C uses cboYear. A missing year
                        ' stops the click with a message.
                        If optW2C.Checked And Trim(cboYearW2C.Text) = "" Then
                            MsgBox("Please select the year to report W-2C tax.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        ElseIf optW3C.Checked And Trim(cboYear.Text) = "" Then ' Addtional code added for W-3C 06/03/2013
                            MsgBox("Please select the year to report W3C tax.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        End If
                    End If
                    ' lstSSN is rebuilt from scratch on every click. It is the work list that the
                    ' print paths below read, count and parse.
                    lstSSN.Items.Clear()
                    txtLink.Text = strFormLink
                    ' Only the list chosen by _bList1 (lstPayees) or _bList2 (lstPrinted) feeds
                    ' lstSSN. If neither flag is set, lstSSN stays empty, and the empty-selection
                    ' check below stops any form that needs recipients.
                    If _bList1 Then
                        For Each loopItem As DataRowView In lstPayees.SelectedItems
                            ' Column 0 of the bound row gives the recipient id. Column 1 is passed
                            ' through GetRight with 2 and trimmed to give the transaction code.
                            strRecipId = loopItem(0).ToString
                            strTrans = Trim(LanraNix.Utilities.StringUtil.GetRight(loopItem(1).ToString, 2))
                            listEntry = strRecipId & strSpaces & strTrans
                            lstSSN.Items.Add(listEntry)
                        Next


                        ' Two-up layouts get one extra row when Totals is checked, except for
                        ' W-2C, W-3, W-3C, 1096 and every 1094/1095 form. The row uses "99999" as
                        ' its recipient id and the view model's totals transaction value.
                        If opt2Up.Checked = True And optW2C.Checked = False And optW3.Checked = False And optW3C.Checked = False And opt1096.CheckState = CheckState.Unchecked _
                        And opt1095B.Checked = False And opt1095C.Checked = False And opt1094B.Checked = False And opt1094C.Checked = False AndAlso chkTotal.CheckState = CheckState.Checked Then
                            lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                        End If
                        ' Three-up layouts (any form but W-2) get rows appended after the
                        ' recipients when Totals is checked. The count is taken before any row is
                        ' added.
                        If opt3Up.Checked = True AndAlso optW2.Checked = False Then
                            _intTotal = lstSSN.Items.Count
                            If chkTotal.CheckState = CheckState.Checked Then
                                ' Worked cases: with 1 or 4 entries, a void row and a totals row
                                ' are added, giving 3 or 6. With 3 or 6 entries, one totals row is
                                ' added, giving 4 or 7. With 2 or 5 entries, one totals row is
                                ' added, giving 3 or 6. With 0 entries no branch matches and
                                ' nothing is added.
                                If (_intTotal > 3 AndAlso _intTotal Mod 3 = 1) OrElse _intTotal = 1 Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForVoid)
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                ElseIf (_intTotal >= 3 AndAlso _intTotal Mod 3 = 0) Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                ElseIf _intTotal = 2 OrElse (_intTotal > 3 AndAlso _intTotal Mod 3 = 2) Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                End If

                            End If

                        End If

                    ElseIf _bList2 Then
                        ' Same building and padding as the lstPayees branch above, taken from
                        ' lstPrinted instead; a change to one branch needs the same change here.
                        For Each loopItem As DataRowView In lstPrinted.SelectedItems
                            strRecipId = loopItem(0).ToString
                            strTrans = Trim(LanraNix.Utilities.StringUtil.GetRight(loopItem(1).ToString, 2))
                            listEntry = strRecipId & strSpaces & strTrans
                            lstSSN.Items.Add(listEntry)
                        Next
                        If opt2Up.Checked = True And optW2C.Checked = False And optW3.Checked = False And optW3C.Checked = False And opt1096.CheckState = CheckState.Unchecked _
                        And opt1095B.Checked = False And opt1095C.Checked = False And opt1094B.Checked = False And opt1094C.Checked = False AndAlso chkTotal.CheckState = CheckState.Checked Then
                            lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                        End If
                        If opt3Up.Checked = True AndAlso optW2.Checked = False Then
                            _intTotal = lstSSN.Items.Count
                            If chkTotal.CheckState = CheckState.Checked Then
                                If (_intTotal > 3 AndAlso _intTotal Mod 3 = 1) OrElse _intTotal = 1 Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForVoid)
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                ElseIf (_intTotal >= 3 AndAlso _intTotal Mod 3 = 0) Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                ElseIf _intTotal = 2 OrElse (_intTotal > 3 AndAlso _intTotal Mod 3 = 2) Then
                                    lstSSN.Items.Add("99999" & strSpaces & printTaxFormsVm.ValueOfTransIdForTotals)
                                End If

                            End If

                        End If

                    End If
                    ' Summary forms (W-3, W-3C, 1094-B, 1094-C and 1096) may go on with no
                    ' recipients, so this check skips them. For the others, a single entry with
                    ' Totals checked counts as empty. For example, a 2-up layout with nothing
                    ' selected holds just the totals row (count 1) and is rejected. The test also
                    ' rejects one real recipient when no row was appended, such as a W-2 on a 3-up
                    ' layout with Totals checked.
                    If optW3.Checked = False And optW3C.Checked = False And opt1094B.Checked = False And opt1094C.Checked = False And opt1096.CheckState = CheckState.Unchecked Then
                        If lstSSN.Items.Count = 0 OrElse (lstSSN.Items.Count = 1 AndAlso chkTotal.CheckState = CheckState.Checked) Then
                            ' The ACA wording is chosen when the window caption contains "ACA".
                            If Me.Text.Contains("ACA") Then
                                MsgBox(printTaxFormsVm.HasToSelectAcaEmployeesToPrint, vbOKOnly + vbInformation, "Print Tax Form")
                            Else
                                MsgBox(printTaxFormsVm.HasToSelectRecipientsToPrint, vbOKOnly + vbInformation, "Print Tax Form")
                            End If
                            Exit Sub
                        End If
                    End If
                    CalculateTwip()
                    ' One of the two print modes must be chosen, even for the forms whose print
                    ' calls below pass "PrePrinted" whatever is chosen.
                    If optPreprinted.Checked = False And optLaser.Checked = False Then
                        MsgBox("Please select Printing option (Pre-printed or Laser Generated) to print.", vbOKOnly + vbInformation, "Tax Form Printing")
                        Exit Sub
                    End If

                    ' For ACA forms, the A/B/C radio buttons are copied onto chkA/chkB/chkC as an
                    ' exclusive choice. The copy check below and the chkA tests in the 1094 paths
                    ' then see the radio selection. If none of optA, optB or optC is checked, the
                    ' check boxes keep their state.
                    If (opt1095B.Checked OrElse opt1095C.Checked OrElse opt1094B.Checked OrElse opt1094C.Checked) Then

                        If optA.Checked Then
                            chkA.CheckState = CheckState.Checked
                            chkB.CheckState = CheckState.Unchecked
                            chkC.CheckState = CheckState.Unchecked
                        End If
                        If optB.Checked Then
                            chkA.CheckState = CheckState.Unchecked
                            chkB.CheckState = CheckState.Checked
                            chkC.CheckState = CheckState.Unchecked
                        End If
                        If optC.Checked Then
                            chkA.CheckState = CheckState.Unchecked
                            chkB.CheckState = CheckState.Unchecked
                            chkC.CheckState = CheckState.Checked
                        End If
                    End If
                    ' At least one of the seven copy boxes (A, B, C, D, 1, 2, B2) must be checked.
                    If chkA.CheckState = CheckState.Unchecked And chkB.CheckState = CheckState.Unchecked And chkC.CheckState = CheckState.Unchecked And chkD.CheckState = CheckState.Unchecked And chk1.CheckState = CheckState.Unchecked And chk2.CheckState = CheckState.Unchecked And chkB2.CheckState = CheckState.Unchecked Then
                        MsgBox("Please select Copy option to print.", vbOKOnly + vbInformation, "Tax Form Printing")
                        Exit Sub
                    Else
                        'Make helper message for 1095B/C only when it is selected in copy check-boxes
                        If (opt1095B.Checked OrElse opt1095C.Checked) Then
                            ' Orientation is required only for 1095-B or 1095-C with copy B or C
                            ' checked; copy A alone goes on without it.
                            If (((chkB.CheckState = CheckState.Checked) OrElse (chkC.CheckState = CheckState.Checked))) Then
                                If optPortrait.Checked = False AndAlso optLandscape.Checked = False Then
                                    MsgBox("Please select Portrait or Landscape orientation to print.", vbOKOnly + vbInformation, "Tax Form Printing")
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                    ' A new PrintDialog opens on the current default printer. Cancel ends the
                    ' click before anything prints.
                    Dim Config As PrintDialog = New PrintDialog
                    Dim localprinterSettings As PrinterSettings
                    Dim printerName As String = String.Empty
                    If Config.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' A non-default choice is applied by making it the Windows default through
                        ' SetDefaultPrinter. printerChanged records this so the Finally block can
                        ' switch back even if printing throws.
                        If Not Config.PrinterSettings.IsDefaultPrinter Then
                            localprinterSettings = Config.PrinterSettings
                            printerName = localprinterSettings.PrinterName
                            SetDefaultPrinter(printerName)
                            printerChanged = True
                            localprinterSettings.PrinterName = printerName
                        End If
                    Else
                        Exit Sub
                    End If
                    ' From here on, printerName and totalicut are reused as scratch values.
                    ' Whichever variable is used, every PrintForm2Up call below receives ("Print",
                    ' "") and every PrintForm3Up call receives "Print".
                    If optW2.Checked = True Then
                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    If optW2C.Checked = True Then
                        totalicut = "Print"
                        PrintFormW2C(totalicut)
                    End If
                    ' W-3C is printed as copy A in pre-printed mode whatever copy and mode boxes
                    ' are set, and those boxes are set to match afterwards. When no year is
                    ' chosen, the prepare step is skipped but PrintW3C still runs.
                    If optW3C.Checked Then ' added for W-3 and W-3C
                        If Not cboYear.Text = "" Then
                            ' A state other than "X" is announced in a message before printing.
                            If Not cboState3C.Text = "X" Then
                                sAns = "you are viewing/printing " + cboState3C.Text + " state of W-3C."
                                MsgBox(sAns, vbOKOnly, "W-3C")
                            End If
                            Dim stateCodeCorrect As String = ""
                            Dim stateIdCorrect As String = ""
                            Dim stateCode As String = ""
                            Dim stateId As String = ""
                            ' A state text of one character or less leaves all four state values
                            ' empty. Otherwise the rows of PrintTaxW3C.DtTaxStates are scanned for
                            ' the Id equal to the combo's SelectedValue. The loop does not stop at
                            ' a match, so with duplicate Ids the last matching row wins.
                            If Len(cboState3C.Text) > 1 Then
                                For Each dataRow1 As DataRow In PrintTaxW3C.DtTaxStates.Rows
                                    If dataRow1("Id") = cboState3C.SelectedValue Then
                                        stateCodeCorrect = dataRow1("StateCodeCorrect").ToString()
                                        stateIdCorrect = dataRow1("StateIdCorrect").ToString()
                                        stateCode = dataRow1("StateCode").ToString()
                                        stateId = dataRow1("StateId").ToString()
                                    End If


                                Next
                            End If
                            ' The four state values, empty when no row matched, go with the
                            ' company id and year to the prepare step.
                            _vmw3C.PrepareW3CByFilerByState(txtCompID.Text, stateCodeCorrect, stateIdCorrect, stateCode, stateId, cboYear.Text)
                        End If
                        _vmw3C.PrintW3C("Print", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted)
                        chkA.CheckState = CheckState.Checked
                        optPreprinted.Checked = True
                    End If
                    ' W-3 is prepared for the whole filer and state unless lstPrinted is active
                    ' and lstSSN has entries. In that case the user chooses below between those
                    ' payees, the payer, or cancelling.
                    If optW3.Checked = True Then
                        If Not _bList2 OrElse (_bList2 AndAlso lstSSN.Items.Count < 1) Then
                            _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
                        End If
                        If _bList2 And lstSSN.Items.Count > 0 Then
                            sAns = "Would you like to print W-3 form for " & lstSSN.Items.Count & " payee(s) only?" & vbNewLine
                            sAns = sAns & "Click YES to print W-3 form for those payees." & vbNewLine
                            sAns = sAns & "Click NO to print W-3 form for the payer." & vbNewLine
                            sAns = sAns & "Click CANCEL to terminate this process."
                            okROcancel = MsgBox(sAns, vbYesNoCancel + vbQuestion, "Print Tax Form")
                            ' The YES path runs in this order: RevertW2ToUnFinished, then
                            ' ConvertListOfFinishedW2 for each listed id and code, then
                            ' PrepareW3ByFilerByState, and ConvertAllW2ToFinished last. The
                            ' preparation must stay between the per-payee calls and the final
                            ' conversion.
                            If okROcancel = vbYes Then
                                _vmw3.RevertW2ToUnFinished()
                                For FindK As Integer = 0 To lstSSN.Items.Count - 1
                                    ' Each entry is split back into recipient id and transaction
                                    ' code through txtRecipId and txtTrans. Their text is passed
                                    ' to the view model, and both boxes are cleared in the cleanup
                                    ' at the end.
                                    txtRecipId.Text = Trim(LanraNix.Utilities.StringUtil.GetLeft(lstSSN.Items(FindK).ToString, 9))
                                    txtTrans.Text = Trim(LanraNix.Utilities.StringUtil.GetRight(lstSSN.Items(FindK).ToString, 3))
                                    _vmw3.ConvertListOfFinishedW2(txtRecipId.Text, txtTrans.Text)
                                Next
                                _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
                                _vmw3.ConvertAllW2ToFinished()
                            ElseIf okROcancel = vbNo Then
                                ' NO drops the payee list and prepares the W-3 for the whole filer
                                ' and state.
                                lstSSN.Items.Clear()
                                _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
                            ElseIf okROcancel = vbCancel Then
                                ' CANCEL clears the list and stops before anything prints; the
                                ' Finally block still restores the default printer if it was
                                ' changed.
                                lstSSN.Items.Clear()
                                Exit Sub
                            End If
                        End If
                        ' As with W-3C, copy A and pre-printed mode are passed to PrintW3, and the
                        ' check boxes are then set to match.
                        _vmw3.PrintW3("Print", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted)
                        chkA.CheckState = CheckState.Checked
                        optPreprinted.Checked = True
                    End If
                    ' 1095-B and 1095-C both go through PrintAca with "Print".
                    If opt1095B.Checked Then
                        PrintAca("Print")

                    End If
                    If opt1095C.Checked Then
                        PrintAca("Print")

                    End If
                    ' 1094-B is printed only as pre-printed copy A and needs at least one entry in
                    ' lstSSN. Without a correction, the user first confirms the count; with a
                    ' correction, a notice is shown and printing follows.
                    If opt1094B.Checked Then
                        'Display helper Message
                        If (optPreprinted.Checked = False Or chkA.CheckState = CheckState.Unchecked) Then
                            MsgBox("Please select Printing and Copy options to print 1094-B.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        End If
                        If lstSSN.Items.Count = 0 Then
                            MsgBox("Please select policy holder(s) to print their 1094-B.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        Else
                            If chkCorrected.CheckState = CheckState.Unchecked Then
                                If lstSSN.Items.Count > 0 Then
                                    sAns = "Would you like to print 1094-B form for " & lstSSN.Items.Count & " policy holder(s) only?" & vbNewLine
                                    sAns = sAns & "Click YES to print 1094-B form for those policy holders." & vbNewLine
                                    sAns = sAns & "Click NO to terminate this process."
                                    okROcancel = MsgBox(sAns, vbQuestion + vbYesNo, "Print Tax Form")
                                    If okROcancel = vbYes Then
                                        ' Prepare1094B receives the count of lstSSN entries, which
                                        ' includes any rows appended in the 3-up step above.
                                        _vm1094B.Prepare1094B(txtCompID.Text, lstSSN.Items.Count)
                                        _vm1094B.Print1094B("Print", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted)

                                    ElseIf okROcancel = vbNo Then
                                        lstSSN.Items.Clear()
                                        Exit Sub
                                    End If
                                End If

                            ElseIf chkCorrected.CheckState = CheckState.Checked And lstSSN.Items.Count > 0 Then
                                MsgBox("You are about to print 1094-B tax correction.", vbOKOnly + vbInformation, "Print Tax Form")
                                _vm1094B.Prepare1094B(txtCompID.Text, lstSSN.Items.Count)
                                _vm1094B.Print1094B("Print", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted)
                            ElseIf chkCorrected.CheckState = CheckState.Checked And lstSSN.Items.Count = 0 Then
                                MsgBox("Please select policy holder(s) to print their 1094-B correction.", vbOKOnly + vbInformation, "Print Tax Form")
                                Exit Sub

                            End If

                        End If
                        ' i starts at zero by default, and each entry of lstSSN is parsed and
                        ' passed to SetPrinted1094B. The loop runs after either print branch,
                        ' since a NO answer has already exited.
                        Dim i As Integer

                        While i <> lstSSN.Items.Count

                            txtRecipId.Text = Trim(LanraNix.Utilities.StringUtil.GetLeft(lstSSN.Items(i).ToString, 9))
                            txtTrans.Text = Trim(LanraNix.Utilities.StringUtil.GetRight(lstSSN.Items(i).ToString, 3))
                            _vm1094B.SetPrinted1094B(txtRecipId.Text, txtTrans.Text)
                            i = i + 1

                        End While
                    End If
                    ' 1094-C shares the pre-printed copy A rule, but a correction may go ahead
                    ' with an empty list.
                    If opt1094C.Checked Then
                        If (optPreprinted.Checked = False Or chkA.CheckState = CheckState.Unchecked) Then
                            MsgBox("Please select Printing and Copy options to print 1094-C.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub

                        ElseIf lstSSN.Items.Count = 0 AndAlso chkCorrected.CheckState = CheckState.Unchecked Then
                            MsgBox("Please select employee(s) to print their 1094-C.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        End If
                        Dim dlg As Print1094Cmsg
                        Dim msgResult As Boolean = False
                        ' Page 1 asks for confirmation through Print1094Cmsg, given the company
                        ' id; other pages go ahead without it. A False MsgResult skips printing
                        ' and the marking loop, but the cleanup below still runs.
                        If optPage1.Checked Then
                            dlg = New Print1094Cmsg(_currMdiHostVm, Nothing)
                            dlg.RecipId = txtCompID.Text
                            dlg.ShowDialog()
                            msgResult = dlg.MsgResult
                            dlg.Dispose()

                        Else
                            msgResult = True
                        End If
                        If msgResult Then
                            ' If no page option is checked, strPages stays empty.
                            If optPage1.Checked Then
                                strPages = "Page 1"
                            End If
                            If optPage2.Checked Then
                                strPages = "Page 2"
                            End If
                            If optPage3.Checked Then
                                strPages = "Page 3"
                            End If
                            ' Prepare1094C's third argument is False for the normal run and True
                            ' for a correction; a correction prints even when lstSSN is empty.
                            If chkCorrected.CheckState = CheckState.Unchecked Then
                                If lstSSN.Items.Count > 0 Then
                                    sAns = "Would you like to print 1094-C form for " & lstSSN.Items.Count & " employee(s) only?" & vbNewLine
                                    sAns = sAns & "Click YES to print 1094-C form for those employees." & vbNewLine
                                    sAns = sAns & "Click NO to terminate this process."
                                    okROcancel = MsgBox(sAns, vbQuestion + vbYesNo, "Print Tax Form")
                                    If okROcancel = vbYes Then
                                        _vm1094C.Prepare1094C(txtCompID.Text, lstSSN.Items.Count, False)
                                        _vm1094C.Print1094C("Print", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted, strPages)

                                    ElseIf okROcancel = vbNo Then
                                        lstSSN.Items.Clear()
                                        Exit Sub
                                    End If
                                End If
                            ElseIf chkCorrected.CheckState = CheckState.Checked Then
                                MsgBox("You are about to print 1094-C tax correction.", vbOKOnly + vbInformation, "Print Tax Form")
                                _vm1094C.Prepare1094C(txtCompID.Text, lstSSN.Items.Count, True)
                                _vm1094C.Print1094C("Print", txtTwipUpDown1.Text, txtTwipLeftRight.Text, strPreprinted, strPages)
                            End If

                            Dim i As Integer

                            ' After printing, each entry is marked through SetPrinted1094C, using
                            ' the same id and code parsing as the other paths.
                            While i <> lstSSN.Items.Count

                                txtRecipId.Text = Trim(LanraNix.Utilities.StringUtil.GetLeft(lstSSN.Items(i).ToString, 9))
                                txtTrans.Text = Trim(LanraNix.Utilities.StringUtil.GetRight(lstSSN.Items(i).ToString, 3))
                                _vm1094C.SetPrinted1094C(txtRecipId.Text, txtTrans.Text)
                                i = i + 1

                            End While
                        End If
                    End If
                    ' Each 1099-family, 1098, 3921, 3922 and 5498 option prints only while the
                    ' 1096 box is clear. With 1096 checked, all of these are skipped and the 1096
                    ' block below prints instead.
                    If optW2G.Checked = True And opt1096.CheckState = CheckState.Unchecked Then 'added condition for 1096

                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    ' The 2-up or 3-up routine is picked by form type here, whatever opt2Up and
                    ' opt3Up say. In this method those two buttons only shape lstSSN above.
                    If opt99A.Checked = True And opt1096.CheckState = CheckState.Unchecked Then 'added condition for 1096

                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt99B.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        printerName = ""
                        PrintForm2Up(totalicut, printerName)
                    End If
                    If opt99C.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    If opt99CAP.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    If opt99DIV.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    If opt99G.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt99INT.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        printerName = ""
                        PrintForm2Up(totalicut, printerName)
                    End If
                    If opt99LTC.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    If opt99MISC.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    If opt99MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt99NEC.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        printerName = ""
                        PrintForm2Up(totalicut, printerName)
                    End If

                    If opt99OID.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    If opt99PATR.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt99Q.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt99R.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        printerName = ""
                        PrintForm2Up(totalicut, printerName)
                    End If
                    If opt99S.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    If opt98.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        totalicut = ""
                        PrintForm2Up(printerName, totalicut)
                    End If
                    If opt98E.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt98T.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt3921.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt3922.Checked And opt1096.CheckState = CheckState.Unchecked Then

                        totalicut = "Print"
                        PrintForm3Up(totalicut)
                    End If
                    If opt5498.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        totalicut = "Print"
                        printerName = ""
                        PrintForm2Up(totalicut, printerName)
                    End If
                    If opt5498ESA.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    If opt5498MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
                        printerName = "Print"
                        PrintForm3Up(printerName)
                    End If
                    ' For the 1096 summary, a correction needs selected payees and sets
                    ' isCorrectedNum to 1; otherwise it stays 0. As with W-3, the summary covers
                    ' the whole payer unless lstPrinted is active with entries. In that case YES
                    ' limits it to those payees, NO prepares it for the payer, and CANCEL stops.
                    If opt1096.CheckState = CheckState.Checked Then
                        Dim isCorrectedNum As Integer = 0
                        If chkCorrected.CheckState = CheckState.Checked AndAlso lstSSN.Items.Count = 0 Then
                            MsgBox("Please select payee(s) to print their 1096 correction.", vbOKOnly + vbInformation, "Print Tax Form")
                            Exit Sub
                        ElseIf chkCorrected.CheckState = CheckState.Checked Then
                            isCorrectedNum = 1
                            MsgBox("You are about to print 1096 tax form correction.", vbOKOnly + vbInformation, "Print Tax Form")
                        End If
                        ' The list is cleared before the payer-wide summary is prepared.
                        ' GetFillingMethod() and _taxFormTable go to every prepare call.
                        If Not _bList2 OrElse (_bList2 AndAlso lstSSN.Items.Count < 1) Then
                            lstSSN.Items.Clear()
                            _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod(), isCorrectedNum)
                        End If
                        If _bList2 AndAlso lstSSN.Items.Count > 0 Then
                            sAns = "Would you like to print 1096 form for " & lstSSN.Items.Count & " payee(s) only?" & vbNewLine
                            sAns = sAns & "Click YES to print 1096 form for those payees." & vbNewLine
                            sAns = sAns & "Click NO to print 1096 form for the payer." & vbNewLine
                            sAns = sAns & "Click CANCEL to terminate this process."
                            okROcancel = MsgBox(sAns, vbYesNoCancel + vbQuestion, "Print Tax Form")
                            ' Same ordering as the W-3 YES path, applied to _taxFormTable: revert,
                            ' mark each listed payee, prepare, then ConvertAllToFinished.
                            If okROcancel = vbYes Then

                                _vm1096.RevertTaxFormToUnFinished(_taxFormTable)

                                For FindK As Integer = 0 To lstSSN.Items.Count - 1
                                    txtRecipId.Text = Trim(LanraNix.Utilities.StringUtil.GetLeft(lstSSN.Items(FindK).ToString, 9))
                                    txtTrans.Text = Trim(LanraNix.Utilities.StringUtil.GetRight(lstSSN.Items(FindK).ToString, 3))
                                    _vm1096.ConvertListOfFinishedTaxForm(_taxFormTable, txtRecipId.Text, txtTrans.Text)
                                Next
                                _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod(), isCorrectedNum)
                                _vm1096.ConvertAllToFinished(_taxFormTable)
                            ElseIf okROcancel = vbNo Then
                                lstSSN.Items.Clear()
                                _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod(), isCorrectedNum)
                            ElseIf okROcancel = vbCancel Then
                                lstSSN.Items.Clear()
                                Exit Sub

                            End If

                        End If


                        ' Printed as copy A with the literal "PrePrinted", and the copy and mode
                        ' controls are then set to match.
                        _vm1096.Print1096("Print", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, "PrePrinted")
                        chkA.CheckState = CheckState.Checked
                        optPreprinted.Checked = True

                    End If
                    ' Cleanup after a completed run: the second-form box is cleared and hidden,
                    ' and ResetListboxes() runs both before and after ResetButton1094(). The
                    ' parsed id and code boxes and both work lists are then emptied. None of this
                    ' runs after an early Exit Sub.
                    chkSecondForm.CheckState = CheckState.Unchecked
                    chkSecondForm.Visible = False
                    'After printing the 1095-C instructions the "Select All" button showed "DeSelect All",
                    'so its text is set back here.
                    cmdSelectAll.Text = printTaxFormsVm.SelectAllRecipients
                    ResetListboxes()
                    ResetButton1094()
                    ResetListboxes()
                    txtRecipId.Text = ""
                    txtTrans.Text = ""
                    lstSSN.Items.Clear()
                    lstTemp.Items.Clear()
                    ' This restore runs whether or not the printer was changed. The Finally block
                    ' may then call SetDefaultPrinter again with the same value.
                    SetDefaultPrinter(_currMdiHostVm.DefaultPrinter)


                End If

            End If


        Catch e As System.Exception
            ' Any exception from the checks, dialogs or print calls lands here. A message
            ' containing "RPC server" is shown as a printer problem, and any other with its own
            ' text; the Finally block still runs afterwards.
            If e.Message.Contains("RPC server") Then
                MsgBox("There is error in the selected printer.  Please check your printer and try to print again.", vbOKOnly + vbInformation, "Printer")
            Else
                MsgBox(e.Message, vbCritical + vbOKOnly, "Printing Issue")
            End If

        Finally
            ' Runs on normal completion, on every Exit Sub inside the Try, and after an exception,
            ' so a switched printer is set back in all three cases.
            If printerChanged Then
                SetDefaultPrinter(_currMdiHostVm.DefaultPrinter)
            End If
        End Try
    End Sub
#End Region

End Class
