' Runs the preview path of the tax print form. One click handler finds which form option is
' checked, reads the filer, state, year, recipient list and print offsets from the form's
' controls, and passes them in "View" mode to the matching view model or shared print routine.
' Summary forms (W-3, W-3C, 1094-B, 1094-C and 1096) reset their print error flag, are prepared
' first and printed second, so each Prepare call must come before its Print call. The recipient
' list lstSSN is shared state: some branches narrow a summary to the listed entries, and some
' clear the list when the user declines. Recipient forms go to PrintForm2Up, PrintForm3Up,
' PrintFormW2C or PrintAca.
Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.Enums.TaxForms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "W3"

#End Region

#Region "1094-B"

#End Region

#Region "1094-C"

#End Region

    ''' <summary>
    ''' Each form block below is a separate If rather than an ElseIf chain, so they are checked in
    ''' turn, and an Exit Sub inside any block also skips every block after it. sStatus stays
    ''' "PrePrinted" for every print call here, and sPage1 is filled only for 1094-C.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPreview.Click
        Dim answer As Integer
        Dim sFormAttribute As String
        Dim sPage1 As String
        Dim sStatus As String
        sStatus = "PrePrinted"
        sFormAttribute = String.Empty
        sPage1 = String.Empty
        ' The layout checks run in order, so a later match overwrites an earlier one. If none of
        ' the four layout options is checked, sFormAttribute reaches PrintForm2Up empty.
        If optW2.Checked Then
            If opt2Up.Checked Then
                sFormAttribute = "2UP"
            End If
            If opt3Up.Checked Then
                sFormAttribute = "3UP"
            End If
            If opt4Horiz.Checked Then
                sFormAttribute = "4UP-HOR"
            End If
            If opt4Vert.Checked Then
                sFormAttribute = "4UP-VERT"
            End If
            PrintForm2Up("View", sFormAttribute)
        End If

        If optW2C.Checked Then
            PrintFormW2C("View")
        End If
        If optW3C.Checked Then

            ' Cleared before preparing so an error flag left by a previous run does not carry into
            ' this preview.
            PrintTaxW3C.BPrintError = False
            ' With no year chosen, the prepare step is skipped entirely and PrintW3C still runs on
            ' whatever _vmw3C already holds.
            If cboYear.Text <> "" Then
                If cboState3C.Text <> "X" Then
                    MsgBox("you are viewing/printing " & cboState3C.Text & " state of W-3C.", MsgBoxStyle.OkOnly, "W-3C")
                End If

                Dim sStateCodeCorrect As String
                sStateCodeCorrect = ""
                Dim sStateIdCorrect As String
                sStateIdCorrect = ""
                Dim sNewStateCode As String
                sNewStateCode = ""
                Dim sNewStateId As String
                sNewStateId = ""
                ' The state lookup runs only when the combo text is longer than one character, so
                ' a one-letter entry such as X leaves all four state values empty. Rows are
                ' matched on Id against SelectedValue; if several rows match, the last one wins,
                ' and with no match the empty strings are passed on.
                If Len(cboState3C.Text) > 1 Then
                    For Each dr As DataRow In PrintTaxW3C.DtTaxStates.Rows
                        If dr("Id") = cboState3C.SelectedValue Then
                            sStateCodeCorrect = dr("StateCodeCorrect").ToString
                            sStateIdCorrect = dr("StateIdCorrect").ToString
                            sNewStateCode = dr("StateCode").ToString
                            sNewStateId = dr("StateId").ToString
                        End If
                    Next
                End If
                _vmw3C.PrepareW3CByFilerByState(txtCompID.Text, sStateCodeCorrect, sStateIdCorrect, sNewStateCode, sNewStateId, cboYear.Text)
            End If
            _vmw3C.PrintW3C("View", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus)
            ' Leaves Copy A and preprinted selected afterwards, the same pair the 1094-B and
            ' 1094-C blocks require.
            chkA.CheckState = CheckState.Checked
            optPreprinted.Checked = True
        End If
        If optW3.Checked Then
            PrintTaxW3.BPrintError = False
            ' Outside list mode, or with an empty list, the W-3 is prepared for the whole filer
            ' and state at once and no prompt follows.
            If Not _bList2 OrElse (_bList2 AndAlso lstSSN.Items.Count < 1) Then
                _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
            End If
            If _bList2 And lstSSN.Items.Count > 0 Then
                ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel button set, which
                ' is why the answer is compared with vbYes, vbNo and vbCancel below.
                answer = MsgBox("Would you like to preview W-3 form for " & lstSSN.Items.Count & _
                            " recipient(s) only?" & vbCrLf & "Click YES to preview W-3 form for those recipients." & vbCrLf & _
                            "Click NO to preview W-3 form for the payer." & vbCrLf & "Click CANCEL to terminate this process.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore, "Print Tax Form")
                ' Yes limits the W-3 to the listed recipients. No clears the list and prepares for
                ' the whole payer. Cancel clears the list and leaves without a preview.
                If answer = vbYes Then
                    _vmw3.RevertW2ToUnFinished()
                    ' The loop bound is Count itself, but the check at the top exits on that last
                    ' value, so with 3 items iRows takes only 0, 1 and 2.
                    For iRows = 0 To lstSSN.Items.Count
                        If iRows = lstSSN.Items.Count Then
                            Exit For
                        End If
                        ' Each list entry's text must hold the recipient id in its first nine
                        ' characters and the txtTrans value in its last three. Both are trimmed
                        ' and written into the text boxes before being passed on.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(iRows).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(iRows).ToString, 3))
                        _vmw3.ConvertListOfFinishedW2(txtRecipId.Text, txtTrans.Text)
                    Next
                    ' Prepare runs after the revert and the per-recipient marking but before
                    ' ConvertAllW2ToFinished. Moving it after that final call would prepare from
                    ' the state that call leaves rather than from the marking of the listed
                    ' recipients.
                    _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
                    _vmw3.ConvertAllW2ToFinished()
                ElseIf answer = vbNo Then
                    ' The No answer drops the recipient selection, so it does not carry over, and
                    ' the W-3 is prepared for the whole filer.
                    lstSSN.Items.Clear()
                    _vmw3.PrepareW3ByFilerByState(txtCompID.Text, cboState.Text, txtStateId.Text)
                ElseIf answer = vbCancel Then
                    lstSSN.Items.Clear()
                    Exit Sub
                End If
            End If
            _vmw3.PrintW3("View", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus)
            chkA.CheckState = CheckState.Checked
            optPreprinted.Checked = True
        End If
        If opt1094B.Checked Then
            PrintTax1094B.BPrintError = False
            ' Or evaluates both sides, and either an unselected preprinted option or an unchecked
            ' Copy A stops the preview.
            If optPreprinted.Checked = False Or chkA.CheckState = CheckState.Unchecked Then
                MsgBox("Please select Printing and Copy options to view 1094-B.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
            ' An empty list stops here whether or not the correction box is checked, so the
            ' corrected branch further down always sees at least one entry.
            If lstSSN.Items.Count = 0 Then
                MsgBox("Please select policy holder(s) to view their 1094-B.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
            If chkCorrected.CheckState = CheckState.Unchecked Then
                If lstSSN.Items.Count > 0 Then
                    answer = MsgBox("Would you like to preview 1094-B form for " & lstSSN.Items.Count & _
                            " policy holder(s) only?" & vbCrLf & "Click YES to preview 1094-B form for those policy holders." & vbCrLf & _
                            "Click NO to terminate this process.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Print Tax Form")
                    ' No clears the list and stops.
                    If answer = vbYes Then
                        ' Only the list count is passed; the listed entries themselves are not
                        ' handed to the view model here.
                        _vm1094B.Prepare1094B(txtCompID.Text, lstSSN.Items.Count)
                        _vm1094B.Print1094B("View", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus)
                    ElseIf answer = vbNo Then
                        lstSSN.Items.Clear()
                        Exit Sub
                    End If
                End If
            ElseIf chkCorrected.CheckState = CheckState.Checked And lstSSN.Items.Count > 0 Then
                MsgBox("You are about to preview 1094-B tax form correction.", MsgBoxStyle.Information, "Print Tax Form")
                If optPreprinted.Checked Then
                    _vm1094B.Prepare1094B(txtCompID.Text, lstSSN.Items.Count)
                    _vm1094B.Print1094B("View", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus)
                End If
            ElseIf chkCorrected.CheckState = CheckState.Checked And lstSSN.Items.Count = 0 Then
                MsgBox("Please select policy holder(s) to preview their 1094-B correction.", MsgBoxStyle.Information, "Print Tax Form")
            End If
        End If
        If opt1094C.Checked Then
            PrintTax1094C.BPrintError = False
            If optPreprinted.Checked = False Or chkA.CheckState = CheckState.Unchecked Then
                MsgBox("Please select Printing and Copy options to view 1094-C.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
            ' Unlike 1094-B, an empty list is allowed when the correction box is checked, and
            ' Prepare1094C is then called with a count of 0.
            If lstSSN.Items.Count = 0 AndAlso chkCorrected.CheckState = CheckState.Unchecked Then
                MsgBox("Please select employee(s) to view their 1094-C.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
            ' Only the checked page option sets sPage1. If none is checked, it reaches Print1094C
            ' empty.
            If optPage1.Checked Then sPage1 = "Page 1"
            If optPage2.Checked Then sPage1 = "Page 2"
            If optPage3.Checked Then sPage1 = "Page 3"
            If chkCorrected.CheckState = CheckState.Unchecked Then
                If lstSSN.Items.Count > 0 Then
                    answer = MsgBox("Would you like to preview 1094-C form for " & lstSSN.Items.Count & _
                            " employee(s) only?" & vbCrLf & "Click YES to preview 1094-C form for those employees." & vbCrLf & _
                            "Click NO to terminate this process.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Print Tax Form")
                    If answer = vbYes Then
                        ' The third argument follows the correction box: False on this uncorrected
                        ' path and True on the corrected path below.
                        _vm1094C.Prepare1094C(txtCompID.Text, lstSSN.Items.Count, False)

                        _vm1094C.Print1094C("View", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus, sPage1)
                    ElseIf answer = vbNo Then
                        lstSSN.Items.Clear()
                        Exit Sub
                    End If
                End If
            ElseIf chkCorrected.CheckState = CheckState.Checked Then
                MsgBox("You are about to preview 1094-C tax form correction.", MsgBoxStyle.Information, "Print Tax Form")
                _vm1094C.Prepare1094C(txtCompID.Text, lstSSN.Items.Count, True)
                _vm1094C.Print1094C("View", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus, sPage1)
            End If
        End If

        ' 1095-B and 1095-C share PrintAca with the same argument, and that routine decides which
        ' form it prints.
        If opt1095B.Checked Then
            PrintAca("View")
        End If
        If opt1095C.Checked Then
            PrintAca("View")
        End If

        ' Each recipient form below prints only while the 1096 box is unchecked, because a checked
        ' box routes this click to the 1096 block at the end. Each form goes either to
        ' PrintForm2Up with an empty layout attribute or to PrintForm3Up, unlike W-2, which passes
        ' the chosen layout.
        If optW2G.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")

        End If

        If opt99A.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99B.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99C.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99CAP.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99DIV.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99G.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99INT.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99LTC.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99MISC.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99NEC.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If

        If opt99MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99OID.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99PATR.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99Q.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt99R.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt99S.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt98.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt98E.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt98T.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt3921.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt3922.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt5498.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm2Up("View", "")
        End If
        If opt5498ESA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        If opt5498MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            PrintForm3Up("View")
        End If
        ' iCorrected turns the correction box into 0 or 1 for Prepare1096ByMethod. A correction
        ' with no payees listed stops before anything is prepared.
        If opt1096.CheckState = CheckState.Checked Then
            PrintTax1096.BPrintError = False
            Dim iCorrected As Integer
            iCorrected = 0
            If chkCorrected.CheckState = CheckState.Checked AndAlso lstSSN.Items.Count = 0 Then
                MsgBox("Please select payee(s) to preview their 1096 correction.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            ElseIf chkCorrected.CheckState = CheckState.Checked Then
                iCorrected = 1
                MsgBox("You are about to preview 1096 tax form correction.", MsgBoxStyle.Information, "Print Tax Form")
            End If
            ' Outside list mode, any leftover entries are cleared and the 1096 is prepared for the
            ' whole payer, using the filing method from GetFillingMethod and the correction flag.
            If Not _bList2 OrElse (_bList2 AndAlso lstSSN.Items.Count < 1) Then
                lstSSN.Items.Clear()
                _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod, iCorrected)
            End If
            If _bList2 AndAlso lstSSN.Items.Count > 0 Then
                ' The style flags combine to the Yes/No/Cancel button set, as in the W-3 prompt.
                answer = MsgBox("Would you like to preview 1096 form for " & lstSSN.Items.Count & _
                            " payee(s) only?" & vbCrLf & "Click YES to preview 1096 form for those payees." & vbCrLf & _
                            "Click NO to preview 1096 form for the payer." & vbCrLf & "Click CANCEL to terminate this process.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore, "Print Tax Form")
                ' Same answers as the W-3 prompt. The revert, mark, prepare and restore
                ' order is the same, applied to _taxFormTable.
                If answer = vbYes Then
                    _vm1096.RevertTaxFormToUnFinished(_taxFormTable)
                    ' This is the same bounded loop as the W-3 one, so iRows runs from 0 to Count
                    ' - 1.
                    For iRows = 0 To lstSSN.Items.Count
                        If iRows = lstSSN.Items.Count Then
                            Exit For
                        End If
                        ' List entries are split the same way as for W-3: the first nine
                        ' characters become the recipient id and the last three go to txtTrans.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(iRows).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(iRows).ToString, 3))
                        _vm1096.ConvertListOfFinishedTaxForm(_taxFormTable, txtRecipId.Text, txtTrans.Text)
                    Next
                    _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod, iCorrected)
                    _vm1096.ConvertAllToFinished(_taxFormTable)
                ElseIf answer = vbNo Then
                    lstSSN.Items.Clear()
                    _vm1096.Prepare1096ByMethod(txtCompID.Text, _taxFormTable, GetFillingMethod, iCorrected)
                ElseIf answer = vbCancel Then
                    lstSSN.Items.Clear()
                    Exit Sub
                End If
            End If
            ' Print1096 runs after whichever prepare path ran above, including the No answer that
            ' prepared for the whole payer.
            _vm1096.Print1096("View", "A", txtTwipUpDown1.Text, txtTwipLeftRight.Text, sStatus)
        End If

    End Sub
End Class
