' Prints the selected recipient tax forms. For each form type whose option is checked, it walks
' the recipient entries in lstSSN and passes each one's company, recipient and trans ids to that
' form's view model, but only while opt1096 is unchecked. The order for each form is fixed: reset
' its BPrintError flag, then prepare every recipient and print once for each checked copy (A, B,
' C, plus D for the 1099Ltc and 3921 forms), then mark every recipient as printed unless output is
' "View". txtRecipId and txtTrans act as scratch fields that every loop overwrites, so later steps
' read whatever the previous loop left there. Totals are built only on the last copy of a form,
' and only when chkTotal is checked.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Handles every checked form type in turn. output goes to each view model's Print call and is
    ''' then compared with "View" to decide whether records are marked as printed, so any other
    ''' value leads to the SetPrinted loops. The form-type checks are separate If blocks, not
    ''' ElseIf, so each checked option runs its own block in the order written. Nothing is printed
    ''' while opt1096 is checked, because every block requires it to be unchecked.
    ''' </summary>
    Private Sub PrintForm3Up(ByRef output As String)
        ' The loop counters are declared once for the whole method and set back to 0 before each
        ' loop, since every form block and copy branch reuses them.
        Dim intCount As Integer
        Dim intK As Integer
        Dim intJ As Integer
        ' Holds the copy letter (A, B, C or D) passed to each Print call; each copy branch assigns
        ' it just before use.
        Dim strRectypeToProcess As String
        ' Read again from lstSSN.Items.Count at the start of every copy branch rather than once
        ' for the method.
        Dim cntRecips As Integer
        ' The paper style text passed as the last argument to every Print call; it stays
        ' String.Empty when neither optPreprinted nor optLaser is checked.
        Dim strOutput As String = String.Empty
        ' Because of the If/ElseIf order, optPreprinted wins over optLaser if both report Checked.
        If optPreprinted.Checked Then
            strOutput = "PrePrinted"
        ElseIf optLaser.Checked Then
            strOutput = "Laser Generated"
        End If

        ' The 1098E block. VB's And evaluates both operands here, and the block runs only when
        ' opt98E is checked and opt1096 is exactly Unchecked, so an Indeterminate CheckState on
        ' opt1096 also skips it.
        If opt98E.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before any copy of this form is prepared or printed. This method never reads
            ' the flag again, so whatever the view model calls set is left for other code to
            ' inspect.
            PrintTax1098E.BPrintError = False   ' Set for this year's print.

            ' Copy A: prepare every recipient first, then make one Print1098E call for the whole
            ' copy.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                ' If lstSSN is empty, the prepare step is skipped entirely and lstTemp is not
                ' cleared, but Print1098E still runs for copy A with nothing newly prepared.
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' lstTemp is emptied and refilled with the text of each lstSSN entry, so both
                    ' lists hold the same strings in the same order and the prepare loop reads
                    ' this fresh copy.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        ' ToString means lstTemp receives the entry's text, not the original item
                        ' object.
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    ' intK runs from 0 to lstTemp.Items.Count - 1. Do Until tests before each
                    ' pass, so an empty list would run no iterations.
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Each entry is split by position: GetLeft with 9 gives the recipient id
                        ' and GetRight with 3 gives the trans id, each trimmed. If those helpers
                        ' return leading and trailing characters, an entry "123456789    007"
                        ' yields "123456789" and "007".
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        ' The trans id always comes from the last three characters taken from the
                        ' right, so the text between the two fields has no effect here.
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The ids travel through the text boxes, so after the loop txtRecipId and
                        ' txtTrans show the last entry's ids. txtCompID is read unchanged on every
                        ' pass.
                        _vm1098E.Prepare1098E(txtCompID.Text, txtRecipId.Text, txtTrans.Text)

                        intK = intK + 1
                    Loop
                End If
                ' One Print1098E call per copy, made after all recipients are prepared. It passes
                ' the copy letter, the three twip text boxes exactly as typed, and the paper style
                ' chosen at the top.
                _vm1098E.Print1098E(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B repeats the same prepare pass; it differs from copy A only by the optional
            ' PrintLast4Ssn step.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                ' Example: with three entries in lstSSN and copies A, B and C all checked,
                ' Prepare1098E runs nine times in total and Print1098E three times.
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1098E.Prepare1098E(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' When optYes is checked, PrintLast4Ssn runs after all recipients are prepared and
                ' before copy B prints. Copies A and C never make this call.
                If optYes.Checked Then
                    ' Takes no arguments, so it is given nothing beyond what the view model
                    ' already holds after the Prepare1098E calls just made.
                    _vm1098E.PrintLast4Ssn()
                End If
                _vm1098E.Print1098E(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C is the last copy for this form, so the optional totals step is placed here.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1098E.Prepare1098E(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1

                    Loop
                End If

                ' Totals run only when chkTotal is checked and the trans id left in txtTrans by
                ' the prepare loop (that of the last lstSSN entry) equals
                ' _vm.ValueOfTransIdForTotals. If lstSSN is empty, txtTrans keeps its earlier
                ' value and the test uses that.
                If chkTotal.Checked Then
                    ' ValueOfTransIdForTotals is read from the shared _vm, not from _vm1098E, so
                    ' every form type compares against the same value.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' A second pass that reads lstSSN directly rather than lstTemp. Each entry
                        ' is split the same way and passed to Combined1098E, so every recipient is
                        ' combined before PrintTotal runs.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            _vm1098E.Combined1098E(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Receives the last entry's trans id, because the loop above overwrites
                        ' txtTrans on each pass. With two entries ending in 005 and 009, it is
                        ' given 009.
                        _vm1098E.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Copy C is printed after PrintTotal has run, so the totals step for this form
                ' always comes before this Print1098E call.
                _vm1098E.Print1098E(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Runs once per form after all its copies, and only when output is anything other than
            ' "View". The value tested is the one held after the Print1098E calls, since output is
            ' also passed into them.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Called for every lstSSN entry, even when no copy checkbox was checked,
                    ' because this loop does not look at chkA, chkB or chkC.
                    _vm1098E.SetPrinted1098E(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 1098T block follows the same sequence with _vm1098T and PrintTax1098T. It is tested
        ' separately from the 1098E block, so if both options report Checked, both blocks run,
        ' 1098E first.
        If opt98T.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' The reset happens even when no copy checkbox is checked and nothing is printed for
            ' this form.
            PrintTax1098T.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1098T.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                ' A count of zero skips the copy-and-prepare step, but Print1098T below is still
                ' called for copy A.
                If cntRecips > 0 Then
                    ' Clearing first matters. Without it, lstTemp would still hold the previous
                    ' branch's strings and each recipient would be prepared again for every copy
                    ' already handled.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    ' Do Until compares intK with lstTemp.Items.Count before each pass, so the
                    ' loop ends after exactly as many passes as entries were just copied.
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Each call gets the same txtCompID text with that entry's recipient and
                        ' trans ids. The calls are made in list order, top entry first.
                        _vm1098T.Prepare1098T(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Made once for copy A, after every Prepare1098T call for this copy.
                _vm1098T.Print1098T(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1098T repeats the prepare pass over a freshly rebuilt lstTemp.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1098T.Prepare1098T(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step applies only to copy B. It runs after the prepare loop and
                ' before Print1098T, so it follows every Prepare1098T call for this copy.
                If optYes.Checked Then
                    _vm1098T.PrintLast4Ssn()
                End If
                ' Prints copy B with the letter "B" and the same twip offsets and paper style as
                ' the other copies.
                _vm1098T.Print1098T(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C is the final copy for 1098T and carries the totals step.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1098T.Prepare1098T(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If

                ' Skipped entirely when chkTotal is unchecked; copy C then prints without any
                ' Combined1098T or PrintTotal calls.
                If chkTotal.Checked Then
                    ' The test uses txtTrans as the prepare loop left it, so whether totals are
                    ' built depends on the trans id of the last lstSSN entry only.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Walks lstSSN from index 0 to Items.Count - 1, overwriting txtRecipId and
                        ' txtTrans on each pass.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' Example: with four recipients, Combined1098T is called four times,
                            ' once per entry, before the single PrintTotal call.
                            _vm1098T.Combined1098T(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Called once per form after the combine loop, with the company id and the
                        ' last entry's trans id.
                        _vm1098T.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If

                ' Prints copy C after the totals step.
                _vm1098T.Print1098T(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Skipped for "View", so viewing never calls SetPrinted1098T.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient by its recipient id and trans id; the company id is not
                    ' passed here.
                    _vm1098T.SetPrinted1098T(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

        ' The 1099A block: same steps, using _vm1099A and PrintTax1099A, with copies A, B and C
        ' and totals on C.
        If opt99A.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Cleared before this form's copies run, regardless of what the previous form's block
            ' did to its own flag.
            PrintTax1099A.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099A.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                ' Taken fresh here; the copy loop below runs exactly this many times.
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Prevents entries from an earlier copy or form block from staying in lstTemp
                    ' and being prepared twice.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' For an entry shorter than nine characters, the recipient id depends on
                        ' how GetLeft handles short input; the trim then removes any padding.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Each call uses the text box values just assigned, so the two lines above
                        ' must run first on every pass.
                        _vm1099A.Prepare1099A(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' One print of copy A covering everything prepared above.
                _vm1099A.Print1099A(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099A.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' The same positional split as in copy A; a change to the entry layout
                        ' must be made in every one of these loops.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1099A.Prepare1099A(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only when optYes is checked, and only within copy B.
                If optYes.Checked Then
                    _vm1099A.PrintLast4Ssn()
                End If
                ' Prints copy B after the optional last-four step.
                _vm1099A.Print1099A(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099A, the last copy, so the totals step follows.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1099A.Prepare1099A(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Requires both chkTotal and a match on the trans id in txtTrans; if either fails,
                ' copy C prints without totals.
                If chkTotal.Checked Then
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Reads lstSSN, the source list, rather than lstTemp; at this point both
                        ' hold the same entries.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' Combines each recipient in list order, using the same company id as
                            ' the prepare calls.
                            _vm1099A.Combined1099A(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Called once, after every Combined1099A call.
                        _vm1099A.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Copy C prints last in this form's sequence.
                _vm1099A.Print1099A(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking happens after every copy of 1099A has been printed.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' One call per lstSSN entry, in list order.
                    _vm1099A.SetPrinted1099A(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 1099C block, driven by _vm1099C and PrintTax1099C; its copy and totals layout
        ' matches 1099A.
        If opt99C.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of this form's sequence.
            PrintTax1099C.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099C.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                ' Only a positive count rebuilds lstTemp and runs Prepare1099C; the print below
                ' runs either way.
                If cntRecips > 0 Then
                    ' Rebuilt from scratch for each copy branch, so each branch prepares each
                    ' recipient exactly once.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id from the nine-character left field; it overwrites whatever
                        ' the previous pass or block left in txtRecipId.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares one recipient for the copy about to be printed.
                        _vm1099C.Prepare1099C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A after the last Prepare1099C call.
                _vm1099C.Print1099C(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099C.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    ' Loops over the snapshot in lstTemp; lstSSN is not read inside this loop.
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        _vm1099C.Prepare1099C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The optYes choice affects only copy B of each form.
                If optYes.Checked Then
                    _vm1099C.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099C.Print1099C(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099C, followed by the optional totals step.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' After this loop, txtTrans holds the last entry's trans id, which the
                        ' totals test below relies on.
                        _vm1099C.Prepare1099C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals are built only on this last copy, never on A or B.
                If chkTotal.Checked Then
                    ' If the last entry's trans id differs from ValueOfTransIdForTotals, both the
                    ' combine loop and PrintTotal are skipped.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Re-reads every lstSSN entry, so txtRecipId and txtTrans end up holding
                        ' the last entry's ids again.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One combine call per recipient, in list order.
                            _vm1099C.Combined1099C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Given the company id and the last trans id written by the loop above.
                        _vm1099C.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C after any totals.
                _vm1099C.Print1099C(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking when output is "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each lstSSN entry as printed for 1099C.
                    _vm1099C.SetPrinted1099C(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 1099Cap block: _vm1099Cap and PrintTax1099Cap, with copies A, B and C.
        If opt99CAP.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before this form's first copy.
            PrintTax1099Cap.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099Cap.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Emptied so that only the entries copied next are prepared for this copy.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        ' Copies each entry's text in index order, from 0 up to cntRecips - 1.
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id and trans id are split from the same entry text on each
                        ' pass.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Each entry is prepared once for copy A.
                        _vm1099Cap.Prepare1099Cap(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099Cap.Print1099Cap(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099Cap.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Preparation for copy B repeats even though the same recipients were
                        ' prepared for copy A; each copy branch does its own pass.
                        _vm1099Cap.Prepare1099Cap(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step applies to copy B only.
                If optYes.Checked Then
                    _vm1099Cap.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099Cap.Print1099Cap(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099Cap, with optional totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass leaves the last entry's trans id in txtTrans for the test
                        ' below.
                        _vm1099Cap.Prepare1099Cap(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals are considered only when chkTotal is checked.
                If chkTotal.Checked Then
                    ' The match is on the exact text of the last entry's trans id after trimming.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' The combine pass covers every lstSSN entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' Combines one recipient per pass.
                            _vm1099Cap.Combined1099Cap(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once, after all entries are combined.
                        _vm1099Cap.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm1099Cap.Print1099Cap(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking is skipped for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099Cap.
                    _vm1099Cap.SetPrinted1099Cap(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 1099G block: _vm1099G and PrintTax1099G, copies A, B and C, totals on C.
        If opt99G.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of the 1099G sequence.
            PrintTax1099G.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099G.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                ' With no entries, nothing is prepared, but copy A still prints.
                If cntRecips > 0 Then
                    ' Clearing here keeps each copy branch from inheriting entries left by the
                    ' previous branch.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same positional split as every other prepare loop in this method.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099G.Prepare1099G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099G.Print1099G(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099G.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient again for copy B.
                        _vm1099G.Prepare1099G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only when optYes is checked.
                If optYes.Checked Then
                    _vm1099G.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099G.Print1099G(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099G, followed by the totals step.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy C; the final pass sets txtTrans for the
                        ' totals test.
                        _vm1099G.Prepare1099G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' The comparison uses the trans id from the last lstSSN entry.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Walks every entry again, feeding the combine call.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm1099G.Combined1099G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total after the combine loop.
                        _vm1099G.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm1099G.Print1099G(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marks records only when output is not "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099G.
                    _vm1099G.SetPrinted1099G(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 1099Ltc block: _vm1099Ltc and PrintTax1099Ltc. Unlike most blocks it also has a copy
        ' D, and totals are built on D rather than C.
        If opt99LTC.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before any copy of this form.
            PrintTax1099Ltc.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099Ltc.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Rebuilt for each copy branch.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id from the left field of each entry.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099Ltc.Prepare1099Ltc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099Ltc.Print1099Ltc(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099Ltc.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm1099Ltc.Prepare1099Ltc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step applies to copy B only, as in every other form.
                If optYes.Checked Then
                    _vm1099Ltc.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099Ltc.Print1099Ltc(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099Ltc has no totals step, since copy D follows.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy C.
                        _vm1099Ltc.Prepare1099Ltc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Copy C prints directly after preparation; with chkTotal checked, totals still
                ' wait for copy D.
                _vm1099Ltc.Print1099Ltc(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy D for 1099Ltc, keyed by chkD, and the last copy for this form.
            If chkD.CheckState = CheckState.Checked Then
                'Do D recipients
                strRectypeToProcess = "D"
                cntRecips = lstSSN.Items.Count
                ' A count of zero skips preparation, but copy D still prints.
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id from the left field of each entry.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy D; the last pass leaves the trans id
                        ' used by the totals test.
                        _vm1099Ltc.Prepare1099Ltc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The totals step sits under copy D here, so unchecking chkD means no totals for
                ' 1099Ltc even when chkTotal is checked.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id with the shared ValueOfTransIdForTotals.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every lstSSN entry before the total is printed.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One combine call per recipient.
                            _vm1099Ltc.Combined1099Ltc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm1099Ltc.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy D after any totals.
                _vm1099Ltc.Print1099Ltc(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking runs after copy D, the last copy of this form.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099Ltc.
                    _vm1099Ltc.SetPrinted1099Ltc(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The opt99MSA option drives _vm1099Sa and PrintTax1099Sa, with copies A, B and C and
        ' totals on C.
        If opt99MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of this form's sequence.
            PrintTax1099Sa.BPrintError = False   ' Set for this year's print.

            ' Copy A.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                ' Only a positive count rebuilds lstTemp.
                If cntRecips > 0 Then
                    ' Cleared so each recipient is prepared once per copy.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same split as the other loops.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099Sa.Prepare1099Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099Sa.Print1099Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm1099Sa.Prepare1099Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only with optYes checked.
                If optYes.Checked Then
                    _vm1099Sa.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099Sa.Print1099Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C, the last copy here, with the totals step.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The final pass leaves the last entry's ids in the text boxes.
                        _vm1099Sa.Prepare1099Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Matches the last entry's trans id against the shared value.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry before the total.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm1099Sa.Combined1099Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once, after combining.
                        _vm1099Sa.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm1099Sa.Print1099Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking is skipped for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for this form.
                    _vm1099Sa.SetPrinted1099Sa(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

        ' The 1099Patr block: _vm1099Patr and PrintTax1099Patr, copies A, B and C, totals on C.
        If opt99PATR.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before this form's first copy.
            PrintTax1099Patr.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099Patr.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Cleared before copying so that stale entries are not prepared.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id and trans id taken from the same entry.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099Patr.Prepare1099Patr(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099Patr.Print1099Patr(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099Patr.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm1099Patr.Prepare1099Patr(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step for copy B.
                If optYes.Checked Then
                    _vm1099Patr.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099Patr.Print1099Patr(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099Patr, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass sets txtTrans for the totals test below.
                        _vm1099Patr.Prepare1099Patr(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every lstSSN entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm1099Patr.Combined1099Patr(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm1099Patr.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C after any totals.
                _vm1099Patr.Print1099Patr(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099Patr.
                    _vm1099Patr.SetPrinted1099Patr(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

        ' The 1099Q block: _vm1099Q and PrintTax1099Q, copies A, B and C, totals on C.
        If opt99Q.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of the 1099Q sequence.
            PrintTax1099Q.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099Q.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Emptied so each copy prepares each recipient exactly once.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same positional split.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099Q.Prepare1099Q(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099Q.Print1099Q(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099Q.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm1099Q.Prepare1099Q(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only with optYes checked.
                If optYes.Checked Then
                    _vm1099Q.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099Q.Print1099Q(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099Q, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The final pass leaves the last trans id in txtTrans.
                        _vm1099Q.Prepare1099Q(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares against the shared ValueOfTransIdForTotals.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm1099Q.Combined1099Q(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm1099Q.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm1099Q.Print1099Q(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking is skipped for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099Q.
                    _vm1099Q.SetPrinted1099Q(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

        ' The 1099S block: _vm1099S and PrintTax1099S, copies A, B and C, totals on C.
        If opt99S.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before any 1099S copy.
            PrintTax1099S.BPrintError = False   ' Set for this year's print.

            ' Copy A for 1099S.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Cleared before the snapshot is rebuilt.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same split of each entry into recipient id and trans id.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm1099S.Prepare1099S(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm1099S.Print1099S(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 1099S.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm1099S.Prepare1099S(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step for copy B.
                If optYes.Checked Then
                    _vm1099S.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm1099S.Print1099S(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 1099S, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass sets txtTrans for the totals test.
                        _vm1099S.Prepare1099S(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If

                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id with the shared value.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every lstSSN entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm1099S.Combined1099S(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm1099S.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm1099S.Print1099S(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 1099S.
                    _vm1099S.SetPrinted1099S(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 3921 block: _vm3921 and PrintTax3921, with copies A through D, and totals built on
        ' copy D as in the 1099Ltc block.
        If opt3921.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of the 3921 sequence.
            PrintTax3921.BPrintError = False   ' Set for this year's print.

            ' Copy A for 3921.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Rebuilt for each copy branch.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same positional split.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm3921.Prepare3921(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm3921.Print3921(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 3921.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm3921.Prepare3921(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step for copy B.
                If optYes.Checked Then
                    _vm3921.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm3921.Print3921(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 3921 has no totals step; totals come with copy D.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy C.
                        _vm3921.Prepare3921(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy C directly after preparation.
                _vm3921.Print3921(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy D for 3921, keyed by chkD.
            If chkD.CheckState = CheckState.Checked Then
                'Do D recipients
                strRectypeToProcess = "D"
                cntRecips = lstSSN.Items.Count
                ' A count of zero skips preparation, but copy D still prints.
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Recipient id from the left field of each entry.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy D; the last pass leaves the trans id
                        ' for the totals test.
                        _vm3921.Prepare3921(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If

                ' With chkD unchecked, this whole branch is skipped, so 3921 gets no totals even
                ' when chkTotal is checked.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm3921.Combined3921(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm3921.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy D after any totals.
                _vm3921.Print3921(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Marking runs after copy D.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 3921.
                    _vm3921.SetPrinted3921(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The 3922 block: _vm3922 and PrintTax3922, copies A, B and C, totals on C.
        If opt3922.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before this form's copies.
            PrintTax3922.BPrintError = False   ' Set for this year's print.

            ' Copy A for 3922.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Cleared before copying.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same split.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm3922.Prepare3922(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm3922.Print3922(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 3922.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm3922.Prepare3922(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only with optYes checked.
                If optYes.Checked Then
                    _vm3922.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm3922.Print3922(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 3922, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass sets txtTrans.
                        _vm3922.Prepare3922(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm3922.Combined3922(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm3922.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm3922.Print3922(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 3922.
                    _vm3922.SetPrinted3922(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

        ' The 5498Esa block: _vm5498Esa and PrintTax5498Esa, copies A, B and C, totals on C.
        If opt5498ESA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset at the start of the 5498Esa sequence.
            PrintTax5498Esa.BPrintError = False   ' Set for this year's print.

            ' Copy A for 5498Esa.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Cleared before the snapshot is rebuilt.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same split.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm5498Esa.Prepare5498Esa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm5498Esa.Print5498Esa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B for 5498Esa.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm5498Esa.Prepare5498Esa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' The last-four step for copy B.
                If optYes.Checked Then
                    _vm5498Esa.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm5498Esa.Print5498Esa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C for 5498Esa, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass sets txtTrans.
                        _vm5498Esa.Prepare5498Esa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm5498Esa.Combined5498Esa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm5498Esa.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm5498Esa.Print5498Esa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking for "View".
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for 5498Esa.
                    _vm5498Esa.SetPrinted5498Esa(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If
        ' The opt5498MSA option drives _vm5498Sa and PrintTax5498Sa. This is the last block in the
        ' method, so with every option checked it runs after all the others.
        If opt5498MSA.Checked And opt1096.CheckState = CheckState.Unchecked Then
            ' Reset before this form's copies.
            PrintTax5498Sa.BPrintError = False   ' Set for this year's print.

            ' Copy A.
            If chkA.CheckState = CheckState.Checked Then
                'Do A recipients
                strRectypeToProcess = "A"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    ' Cleared before copying.
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        ' Same split.
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy A.
                        _vm5498Sa.Prepare5498Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Prints copy A.
                _vm5498Sa.Print5498Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy B.
            If chkB.CheckState = CheckState.Checked Then
                'Do B recipients
                strRectypeToProcess = "B"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' Prepares each recipient for copy B.
                        _vm5498Sa.Prepare5498Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Runs only with optYes checked.
                If optYes.Checked Then
                    _vm5498Sa.PrintLast4Ssn()
                End If
                ' Prints copy B.
                _vm5498Sa.Print5498Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' Copy C, with totals.
            If chkC.CheckState = CheckState.Checked Then
                'Do C recipients
                strRectypeToProcess = "C"
                cntRecips = lstSSN.Items.Count
                If cntRecips > 0 Then
                    lstTemp.Items.Clear()
                    intCount = 0
                    Do Until intCount = cntRecips
                        lstTemp.Items.Add(lstSSN.Items(intCount).ToString)
                        intCount = intCount + 1
                    Loop
                    intK = 0
                    Do Until intK = lstTemp.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(intK).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(intK).ToString, 3))
                        ' The last pass sets txtTrans.
                        _vm5498Sa.Prepare5498Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        intK = intK + 1
                    Loop
                End If
                ' Totals require chkTotal.
                If chkTotal.Checked Then
                    ' Compares the last entry's trans id.
                    If txtTrans.Text = _vm.ValueOfTransIdForTotals Then
                        'Found the correct transid to build totals
                        'First complete the recipients
                        intJ = 0
                        ' Combines every entry.
                        Do Until intJ = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intJ).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intJ).ToString, 3))
                            ' One call per recipient.
                            _vm5498Sa.Combined5498Sa(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            intJ = intJ + 1
                        Loop
                        ' Builds the total once.
                        _vm5498Sa.PrintTotal(txtCompID.Text, txtTrans.Text)

                    End If
                End If
                ' Prints copy C.
                _vm5498Sa.Print5498Sa(output, strRectypeToProcess, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, strOutput)
            End If
            ' No marking for "View". After this loop, txtRecipId and txtTrans are left showing the
            ' last entry's ids.
            If output <> "View" Then
                intCount = 0
                Do Until intCount = lstSSN.Items.Count
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(intCount).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(intCount).ToString, 3))
                    ' Marks each recipient as printed for this form.
                    _vm5498Sa.SetPrinted5498Sa(txtRecipId.Text, txtTrans.Text)
                    intCount = intCount + 1
                Loop
            End If
        End If

    End Sub

End Class
