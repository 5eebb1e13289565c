' Drives printing of tax forms for one company from the state of this form's controls. For each
' selected form family, it walks the recipient list lstSSN and splits each entry into a recipient
' id and a transaction id. It hands those ids to that family's view model to prepare, optionally
' adds second-form, last-four and totals data, and then asks the view model to print each checked
' copy code. The split ids travel through the txtRecipId and txtTrans boxes, so every view-model
' call depends on those boxes being set just before it. Unless output is "View", every listed
' recipient is then marked printed for that family. Any exception ends the whole run and is
' reported in a message box.
Imports LanraNix.Utilities
Imports LanraNix.Utilities.ScreenUtil
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports System.Data.SqlClient
Imports System.Windows
Imports System.IO

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs every print pass that the option and checkbox state asks for, in a fixed order of
    ''' families: optW2, opt99B, opt99DIV, opt99INT, opt99MISC, opt99NEC, opt99OID, opt99R, optW2G,
    ''' opt5498, opt98. Each family is tested with its own independent If, so more than one family
    ''' runs in a single call if more than one option reads as checked. output is passed to each
    ''' Print call and compared with "View" before marking. format is written back to the caller
    ''' only on the optW2 path, because it is ByRef.
    ''' </summary>
    Private Sub PrintForm2Up(ByRef output As String, Optional ByRef format As String = "")

        ' One Try covers every family. An exception in any view-model call skips all later copies
        ' and families. Marking comes after printing inside each family, so the failing family's
        ' recipients are also left unmarked.
        Try
            ' TransMin counts entries copied into lstTemp. RecipMin walks lstSSN directly in the
            ' passes that bypass lstTemp: the W-2 multi-up layouts and the B2 copies.
            Dim TransMin, RecipMin As Integer
            Dim I As Integer
            ' RecipMax holds lstSSN.Items.Count, re-read before each copy. With three entries, the
            ' copy loop takes indices 0, 1 and 2 and stops when TransMin reaches 3.
            Dim RecipMax As Integer
            ' J indexes both the prepare loops over lstTemp and the marking loops over lstSSN;
            ' every loop sets it back to 0 first, so no value leaks between loops.
            Dim J As Integer
            ' formType is the copy code handed to each Print call. Every pass assigns it before
            ' use, so a code never carries over from one pass to the next.
            Dim formType As String
            ' FormsFormat stays empty when neither optPreprinted nor optLaser is checked, and that
            ' empty value then goes to every Print call unchanged.
            Dim FormsFormat As String = String.Empty
            'check type of forms selected pre-printed or laser printer.

            If optPreprinted.Checked Then
                ' This exact text is passed unchanged as the last argument of every Print call in
                ' the method.
                FormsFormat = "PrePrinted"
            ElseIf optLaser.Checked Then
                ' optPreprinted is tested first, so if both options read as checked, the
                ' pre-printed value is the one used.
                FormsFormat = "Laser Generated"
            End If

            ' The W-2 family is the only one not gated on opt1096, and the only one whose layout
            ' depends on opt2Up and the multi-up options.
            If optW2.Checked Then
                ' The W-2 error flag on PrintTaxW2 is cleared before any W-2 work, so a failure
                ' recorded in an earlier run does not carry into this one.
                PrintTaxW2.BPrintError = False
                ' 2-up printing makes a separate pass for each checked copy (A, B, C, D, 1, 2).
                ' Each pass prepares every recipient again and ends with its own PrintW2 call.
                If opt2Up.Checked Then
                    ' The count is read again for each copy pass. When the list is empty, the
                    ' whole copy-A pass is skipped, including its PrintW2 call.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        ' Copy A is chosen through CheckState, so only a fully checked box starts
                        ' this pass; an indeterminate box does not.
                        If chkA.CheckState = CheckState.Checked Then
                            ' formType and format together tell PrintW2 which copy and layout to
                            ' print; every 2-up copy passes format "2UP".
                            formType = "A"
                            ' Because format is ByRef, the caller sees "2UP" after any 2-up W-2
                            ' pass has run, even if its own argument held something else.
                            format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            ' lstTemp is cleared first so it ends up holding exactly the lstSSN
                            ' entries, in the same order. Without the Clear, entries from the
                            ' previous pass would be prepared twice.
                            TransMin = 0
                            ' The loop ends when TransMin equals RecipMax, so an empty list would
                            ' add nothing; the outer count test already keeps that case out of
                            ' this pass.
                            Do Until TransMin = RecipMax
                                ' Each entry is stored as its ToString text, so lstTemp holds
                                ' strings whatever type the lstSSN items are.
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' The bound lstTemp.Items.Count is re-read on each iteration; with the
                            ' list just filled, it equals RecipMax.
                            Do Until J = lstTemp.Items.Count
                                ' StringUtil.GetLeft with 9, trimmed, gives the recipient id. It
                                ' is stored in txtRecipId because the next call reads it from that
                                ' box.
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                ' StringUtil.GetRight with 3 gives the transaction id. If GetLeft
                                ' returns "123456789" and GetRight returns " 01", Trim leaves
                                ' "123456789" and "01" in the two boxes.
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                ' PrepareW2 is called once per entry with the company, recipient
                                ' and transaction ids. PrintW2 is called only after every entry
                                ' has gone through this step.
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop
                            ' The second-form step follows the whole prepare loop and precedes
                            ' printing. It receives only the company id from txtCompID.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' Passes the raw text of txtTwipUpDown1, txtTwipLeftRight and
                            ' txtTwip2ndForm with no conversion here, so any parsing or validation
                            ' of those boxes happens inside PrintW2.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                        End If
                    End If
                    ' Copy B repeats the copy-A steps. This method reuses nothing from copy A: it
                    ' refills lstTemp and calls PrepareW2 for every entry again.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        If chkB.CheckState = CheckState.Checked Then
                            ' The colon puts two statements on one line; both assignments always
                            ' happen together.
                            formType = "B" : format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            ' TransMin restarts at 0 because the copy-A loop left it equal to the
                            ' old count.
                            TransMin = 0
                            Do Until TransMin = RecipMax
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' Same split and prepare as copy A, now with copy B selected.
                            Do Until J = lstTemp.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                ' The three ids reach PrepareW2 in the same order for every copy,
                                ' so each copy pass sees the recipients in list order.
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop

                            ' Copy B adds the second-form step under the same chkSecondForm
                            ' condition as copy A, again before printing.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' PrintW2 receives formType "B"; the twip text and FormsFormat are the
                            ' same values every W-2 copy receives.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                        End If
                    End If
                    ' Copy C starts its own pass with a fresh count and a refilled lstTemp.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        If chkC.CheckState = CheckState.Checked Then
                            ' Copy C is the only 2-up W-2 copy that may add the last-four step.
                            formType = "C" : format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            TransMin = 0
                            Do Until TransMin = RecipMax
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' Prepares every entry for copy C before the optional last-four and
                            ' second-form steps.
                            Do Until J = lstTemp.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop

                            ' Here PrintLast4Ssn comes before PrintOnSecondForm, the reverse of
                            ' the order used for copy B of the 1099 families.
                            If optYes.Checked Then
                                ' optYes is read at this point, so among the W-2 2-up copies it
                                ' affects only copy C.
                                _vmw2.PrintLast4Ssn()
                            End If

                            ' The second-form step runs after the last-four step for this copy.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' Whatever the optional steps added is in place before PrintW2 is
                            ' called for copy C.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                        End If
                    End If
                    ' Copy D is the W-2 copy that can carry totals.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        If chkD.CheckState = CheckState.Checked Then
                            ' Copy D uses formType "D" and, like every 2-up copy, format "2UP".
                            formType = "D" : format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            TransMin = 0
                            Do Until TransMin = RecipMax
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' After this loop, txtTrans holds the transaction id of the last
                            ' lstTemp entry, which the totals test below relies on.
                            Do Until J = lstTemp.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop

                            ' The second-form step runs before totals for copy D.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' Totals are added only when chkTotal is checked and the id left in
                            ' txtTrans by the last prepared entry matches
                            ' _vm.ValueOfTransIdForTotals.
                            If chkTotal.Checked Then
                                ' The comparison value is read from _vm each time a totals test
                                ' runs, not cached by this method.
                                Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                                ' Only the last entry's id is compared. If the entries end in "01"
                                ' and "02" and the totals value is "02", the test passes; if the
                                ' list order puts "01" last, totals are skipped even though "02"
                                ' is present.
                                If txtTrans.Text = ValueOfTransIdForTotals Then
                                    I = 0
                                    ' The totals loop walks lstSSN directly, not lstTemp. The two
                                    ' hold the same entries here because lstTemp was just refilled
                                    ' from lstSSN.
                                    Do Until I = lstSSN.Items.Count
                                        ' txtRecipId and txtTrans are overwritten again, so the
                                        ' prepare loop's last values are gone after this loop.
                                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                        ' CombinedW2 gets the same three ids as PrepareW2, but in
                                        ' a second, separate pass over every entry.
                                        _vmw2.CombinedW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                        I = I + 1
                                    Loop

                                    ' After the loop, txtTrans holds the last lstSSN entry's id,
                                    ' which is the value that passed the totals test. PrintTotal
                                    ' receives it together with the company id.
                                    _vmw2.PrintTotal(txtCompID.Text, txtTrans.Text)
                                End If
                            End If

                            ' PrintTotal, when it runs, comes before this PrintW2 call for copy D.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                        End If
                    End If
                    'added 5/4/2016 for 1 and 2 pages
                    RecipMax = lstSSN.Items.Count
                    ' The copy-1 pass has the same shape as copy A, with no last-four or totals
                    ' step.
                    If RecipMax > 0 Then
                        If chk1.CheckState = CheckState.Checked Then
                            ' formType "1" and format "2UP" are set together for the copy-1 print.
                            formType = "1" : format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            TransMin = 0
                            Do Until TransMin = RecipMax
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' Every entry is prepared again for copy 1.
                            Do Until J = lstTemp.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop

                            ' Copy 1 may add the second-form step like the other 2-up copies.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' PrintW2 for copy 1 receives the same twip text and FormsFormat as
                            ' the other copies.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                        End If
                    End If
                    ' Copy 2 is the last of the 2-up passes.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        If chk2.CheckState = CheckState.Checked Then
                            ' formType "2" selects the copy-2 print.
                            formType = "2" : format = "2UP"
                            'Load the lstTemp list control with the elements from lstSSN
                            lstTemp.Items.Clear()
                            TransMin = 0
                            Do Until TransMin = RecipMax
                                lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                                TransMin = TransMin + 1
                            Loop

                            'Now lets process the items within the lstTemp list
                            J = 0
                            ' Prepares every entry once more for copy 2.
                            Do Until J = lstTemp.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                                _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                J = J + 1
                            Loop

                            ' The second-form step for copy 2 comes after preparation, as in every
                            ' other copy.
                            If chkSecondForm.Checked Then
                                _vmw2.PrintOnSecondForm(txtCompID.Text)
                            End If

                            ' With all six copies checked, PrepareW2 runs six times per recipient
                            ' and PrintW2 six times in total.
                            _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                        End If
                    End If
                End If
                'print the form type 3UP 4UP-VERT 4UP-HOR
                If Not opt2Up.Checked Then
                    ' The multi-up path starts with an empty copy code. If none of opt3Up,
                    ' opt4Horiz or opt4Vert is checked, PrintW2 gets formType "" and format keeps
                    ' the value the caller passed in.
                    formType = ""
                    ' This path uses no lstTemp copy and no count guard; with an empty lstSSN the
                    ' loop does nothing, and PrintW2 is still called.
                    RecipMin = 0
                    ' The bound is read from lstSSN on each iteration, as in every loop that walks
                    ' it.
                    Do Until RecipMin = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(RecipMin).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(RecipMin).ToString, 3))
                        ' Each recipient is prepared exactly once for the multi-up run, because
                        ' this path makes a single PrintW2 call.
                        _vmw2.PrepareW2(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                        RecipMin = RecipMin + 1
                    Loop
                    ' The three layout tests are independent Ifs; if more than one read as
                    ' checked, opt4Vert, the last one tested, decides.
                    If opt3Up.Checked Then
                        formType = "3UP" : format = "3UP"
                    End If
                    If opt4Horiz.Checked Then
                        ' The horizontal and vertical four-up layouts share format "4UP" and
                        ' differ only in formType.
                        formType = "4UP-HOR" : format = "4UP"
                    End If
                    If opt4Vert.Checked Then
                        ' For example, with opt4Vert checked, PrintW2 receives format "4UP" and
                        ' formType "4UP-VERT", and the caller's format also becomes "4UP".
                        formType = "4UP-VERT" : format = "4UP"
                    End If
                    ' This path has no second-form, last-four or totals step; PrintW2 gets the
                    ' same twip text and FormsFormat as the 2-up calls.
                    _vmw2.PrintW2(format, output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If

                ' Marking covers both the 2-up and multi-up W-2 paths and runs after all W-2
                ' printing. The empty Then branch means a "View" run leaves every record unmarked.
                If output = "View" Then
                Else
                    ' J restarts at 0 for the marking pass over lstSSN.
                    J = 0
                    ' Every lstSSN entry is marked, whether or not any copy box was checked, so a
                    ' 2-up run with no copies selected still marks every listed recipient.
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrintedW2 receives only the recipient and transaction ids, not the
                        ' company id that the prepare calls receive.
                        _vmw2.SetPrintedW2(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            ' Runs only when opt99B is checked and opt1096 is unchecked; an indeterminate opt1096
            ' also blocks it, since only CheckState.Unchecked passes the test.
            If opt99B.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099B.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' From this family on, the count test guards only the copy and prepare loops;
                    ' PrintOnSecondForm and the Print call still run when lstSSN is empty.
                    formType = "A"
                    ' The count is taken before lstTemp is cleared and refilled for this pass.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 because the W-2 passes leave it at their last
                        ' count.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            ' lstTemp is rebuilt in lstSSN order, so Prepare1099B sees recipients
                            ' in list order.
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' The same split into recipient id and transaction id as in the W-2
                            ' passes, stored in the same two boxes.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099B is called once per entry; Print1099B follows only after
                            ' the whole loop.
                            _vm1099B.Prepare1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step is outside the count test, so with an empty list it
                    ' still runs for the company.
                    If chkSecondForm.Checked Then
                        _vm1099B.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099B takes no format argument, unlike PrintW2; output, the copy code,
                    ' the twip text and FormsFormat are passed through unchanged.
                    _vm1099B.Print1099B(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B for this family repeats the copy-A steps and may add the last-four
                    ' step.
                    formType = "B"
                    RecipMax = lstSSN.Items.Count
                    ' With an empty list, only the copy and prepare loops are skipped; the rest of
                    ' copy B still runs.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' The copy loop stops when TransMin reaches RecipMax, one add per counted
                        ' entry.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy B; this method keeps nothing
                            ' from the copy-A pass.
                            _vm1099B.Prepare1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' For copy B, the second-form step comes first and the last-four step second.
                    If chkSecondForm.Checked Then
                        _vm1099B.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step on copy B of this family, not on copy C as in
                    ' the W-2 2-up path.
                    If optYes.Checked Then
                        _vm1099B.PrintLast4Ssn()
                    End If

                    ' Print1099B gets formType "B" once any optional steps are done.
                    _vm1099B.Print1099B(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C is where this family's totals are offered.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list skips only the preparation; the totals test then compares
                    ' whatever txtTrans held before this pass.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' After this loop, txtTrans holds the last entry's transaction id, which
                        ' the totals test reads.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099B.Prepare1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals, as in the W-2 copy D.
                    If chkSecondForm.Checked Then
                        _vm1099B.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Same rule as the W-2 totals: the last prepared transaction id must equal
                    ' _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the single id left by the last entry is compared, not every id in
                        ' the list.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly, giving each entry a second
                            ' call after preparation.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099B receives the same three ids as Prepare1099B did.
                                _vm1099B.Combined1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop

                            ' PrintTotal gets the company id and the last entry's transaction id
                            ' left in txtTrans by the loop above.
                            _vm1099B.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Totals, when added, are in place before this Print1099B call for copy C.
                    _vm1099B.Print1099B(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkc
                'added 5/4/2016 for 1 and 2 pages
                ' only print the RecordA section of the XML file
                If chk1.CheckState = CheckState.Checked Then
                    ' The chk1 pass prepares every entry again and calls Print1099B with formType
                    ' "A", the same code the chkA pass uses.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' Preparation is skipped for an empty list, but the print call below still
                    ' runs.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Each entry goes through Prepare1099B again for this pass.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099B.Prepare1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' chkSecondForm applies to this pass the same way as to the lettered copies.
                    If chkSecondForm.Checked Then
                        _vm1099B.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' This call and the chkA call differ only in which box started them.
                    _vm1099B.Print1099B(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chk1
                'print forms types 2
                If chk2.CheckState = CheckState.Checked Then
                    ' The chk2 pass also hands Print1099B formType "A"; with chkA, chk1 and chk2
                    ' all checked, Print1099B is called three times with "A".
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' As in the other 1099-B passes, the count guards only the copy and prepare
                    ' loops.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again before the chk2 print.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099B.Prepare1099B(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step applies to the chk2 pass the same way as to the others.
                    If chkSecondForm.Checked Then
                        _vm1099B.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Last Print1099B call of this family; marking follows.
                    _vm1099B.Print1099B(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If


                ' Unless output is "View", every lstSSN entry is marked with SetPrinted99B,
                ' whichever copies ran, before the opt99DIV test.
                If output = "View" Then
                Else
                    ' J restarts at 0 for the marking loop.
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99B receives only the recipient and transaction ids.
                        _vm1099B.SetPrinted99B(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If 'print 1099-B

            ' Same shape as the opt99B block with copies A, B and C; chk1 and chk2 are not read in
            ' this family.
            If opt99DIV.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099Div.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A of this family uses the same lstTemp fill and prepare loop as every
                    ' lettered copy.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' With an empty list, Print1099Div still runs after the skipped preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 so the fill takes every lstSSN entry.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' txtRecipId and txtTrans are overwritten per entry and read by the
                            ' call below.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099Div is called for each entry before this copy is printed.
                            _vm1099Div.Prepare1099Div(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step for copy A, outside the count test.
                    If chkSecondForm.Checked Then
                        _vm1099Div.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099Div takes the same argument list as Print1099B.
                    _vm1099Div.Print1099Div(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B for this family may add the last-four step after the second-form
                    ' step.
                    formType = "B"
                    RecipMax = lstSSN.Items.Count
                    ' The count is re-read rather than reused from copy A.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy B.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Div.Prepare1099Div(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step precedes the last-four step on copy B.
                    If chkSecondForm.Checked Then
                        _vm1099Div.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' optYes is consulted on copy B only in this family.
                    If optYes.Checked Then
                        _vm1099Div.PrintLast4Ssn()
                    End If
                    ' Copy B prints after both optional steps.
                    _vm1099Div.Print1099Div(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries the totals option for this family.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans untouched, so the totals test below would
                    ' compare an earlier value.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' The last entry prepared here sets the transaction id the totals test
                        ' compares.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Div.Prepare1099Div(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step comes before totals on copy C.
                    If chkSecondForm.Checked Then
                        _vm1099Div.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Totals are added only when chkTotal is checked and the ids match as in the
                    ' other families.
                    If chkTotal.Checked Then
                        ' The comparison value is read from _vm, the shared view model, not from
                        ' _vm1099Div.
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099Div is called once per lstSSN entry, after all
                                ' preparation for this copy.
                                _vm1099Div.Combined1099Div(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last lstSSN entry's transaction id left in
                            ' txtTrans.
                            _vm1099Div.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If
                    ' Print1099Div for copy C runs whether or not totals were added.
                    _vm1099Div.Print1099Div(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkc
                If output = "View" Then
                Else
                    ' Marking for this family, skipped only when output is "View".
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99Div marks each listed recipient, whichever copies were
                        ' printed.
                        _vm1099Div.SetPrinted99Div(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If    'print 1099-DIV

            ' Same gating on opt1096 as the other 1099 families; this block offers copies A, B, C,
            ' 1 and 2.
            If opt99INT.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099Int.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A of this family starts with the usual fill of lstTemp.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and the prepare loop depend on a non-empty list.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 before refilling lstTemp.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' The split fills txtRecipId and txtTrans for the call below.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099Int is called for each entry in list order.
                            _vm1099Int.Prepare1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1099Int.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Print1099Int receives the same kinds of arguments as the other 1099 Print
                    ' calls.
                    _vm1099Int.Print1099Int(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If

                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B here offers the last-four step, as in the other 1099 families.
                    formType = "B"
                    RecipMax = lstSSN.Items.Count
                    ' The count is taken fresh for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy B.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Int.Prepare1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step comes before the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1099Int.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1099Int.PrintLast4Ssn()
                    End If
                    ' Prints copy B after the optional steps.
                    _vm1099Int.Print1099Int(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list skips only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' The prepare loop leaves the last entry's transaction id in txtTrans for
                        ' the totals test.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Int.Prepare1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step for copy C comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1099Int.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Totals need chkTotal and a match between the last prepared id and
                    ' _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' A single comparison against the last entry decides whether totals are
                        ' built.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop calls Combined1099Int for each lstSSN entry.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099Int receives the same three ids as the prepare call.
                                _vm1099Int.Combined1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal is handed the last entry's transaction id.
                            _vm1099Int.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If
                    ' Print1099Int for copy C follows the optional totals step.
                    _vm1099Int.Print1099Int(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkc
                'added 5/4/2016 for 1 and 2 pages
                ' only print the RecordA section of the XML file
                If chk1.CheckState = CheckState.Checked Then
                    ' The chk1 pass hands Print1099Int formType "A", the same code chkA uses.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' As in the lettered copies, only preparation depends on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for this pass.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Int.Prepare1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' chkSecondForm applies to this pass too.
                    If chkSecondForm.Checked Then
                        _vm1099Int.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Print call for the chk1 pass.
                    _vm1099Int.Print1099Int(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If

                'added this for page 2 processing 5/4/2016
                If chk2.CheckState = CheckState.Checked Then
                    ' The chk2 pass also passes formType "A", so up to three "A" prints can happen
                    ' for this family in one run.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' The count test again covers only the fill and prepare loops.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for the chk2 pass.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Int.Prepare1099Int(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step applies here as well.
                    If chkSecondForm.Checked Then
                        _vm1099Int.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Last Print1099Int call of this family.
                    _vm1099Int.Print1099Int(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If

                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99Int marks every listed recipient.
                        _vm1099Int.SetPrinted99Int(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If    'print 1099-INT

            ' This family offers copies A, B, C, 1, 2 and B2, the last only when chkB2 is visible.
            If opt99MISC.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099Misc.BPrintError = False
                ' This family also clears the flag on EfileTax1099Misc, not just its print flag,
                ' before printing.
                EfileTax1099Misc.BPrintError = False
                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A uses the usual fill and prepare steps.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list skips the fill and preparation, but not the print.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 for the fill.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' The split ids go into the two boxes that Prepare1099Misc reads from.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099Misc is called for every entry before copy A prints.
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1099Misc.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099Misc prints copy A.
                    _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B for this family offers the last-four step.
                    formType = "B"
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy B.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1099Misc.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1099Misc.PrintLast4Ssn()
                    End If

                    ' Prints copy B after the optional steps.
                    _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' With an empty list, txtTrans keeps its earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' The last entry prepared here sets the id the totals test compares.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1099Misc.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's transaction id is compared.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099Misc receives each entry's three ids in turn.
                                _vm1099Misc.Combined1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop

                            ' PrintTotal receives the last entry's transaction id.
                            _vm1099Misc.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Print1099Misc for copy C follows the optional totals step.
                    _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkc


                'added 5/5/2016 for 1 and 2 pages
                'print forms types 1
                If chk1.CheckState = CheckState.Checked Then
                    ' Unlike the opt99B and opt99INT page passes, this family hands "1" and "2" as
                    ' formType.
                    formType = "1"
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy 1.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step applies to copy 1.
                    If chkSecondForm.Checked Then
                        _vm1099Misc.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Prints copy 1.
                    _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chk1
                'print forms types 2
                If chk2.CheckState = CheckState.Checked Then
                    ' formType "2" selects the copy-2 print for this family.
                    formType = "2"
                    RecipMax = lstSSN.Items.Count
                    ' The count test again covers only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy 2.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step applies to copy 2.
                    If chkSecondForm.Checked Then
                        _vm1099Misc.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Prints copy 2.
                    _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chk2
                'added 5/5/2016: this was not printing page two form
                'print forms types B2
                If chkB2.Visible Then
                    ' B2 runs only when chkB2 is both visible and checked; a checked but hidden
                    ' box is ignored.
                    If chkB2.CheckState = CheckState.Checked Then
                        ' The B2 pass reads lstSSN directly with RecipMin and has no count guard
                        ' and no second-form step.
                        formType = "B2"
                        'print the form type 2UP  
                        RecipMin = 0
                        ' With an empty list this loop does nothing, but Print1099Misc below is
                        ' still called.
                        Do Until RecipMin = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(RecipMin).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(RecipMin).ToString, 3))
                            ' Each entry is prepared once for the B2 print.
                            _vm1099Misc.Prepare1099Misc(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            RecipMin = RecipMin + 1
                        Loop
                        ' B2 offers the last-four step under optYes, like copy B.
                        If optYes.Checked Then
                            _vm1099Misc.PrintLast4Ssn()
                        End If
                        ' Print1099Misc with formType "B2".
                        _vm1099Misc.Print1099Misc(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                    End If
                End If

                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99Misc marks each listed recipient, including when only B2 was
                        ' printed.
                        _vm1099Misc.SetPrinted99Misc(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            ' Same copy set as the opt99MISC block (A, B, C, 1, 2 and B2 when visible), but only
            ' the PrintTax1099Nec flag is cleared.
            If opt99NEC.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099Nec.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A starts with the usual fill and preparation.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on a non-empty list.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 before the fill.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' The split ids are stored in the boxes that Prepare1099Nec reads.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099Nec is called for every entry before copy A prints.
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1099Nec.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099Nec prints copy A.
                    _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'print forms types Employee records  B style
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B offers the last-four step for this family.
                    formType = "B"
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy B.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1099Nec.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1099Nec.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans holding an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' The last prepared entry sets the id the totals test compares.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1099Nec.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's id takes part in the comparison.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099Nec is called once per entry.
                                _vm1099Nec.Combined1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vm1099Nec.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Print1099Nec for copy C follows the optional totals step.
                    _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If

                'end chkc
                'added 5/4/2016 for 1 and 2 pages
                'print forms types 1
                If chk1.CheckState = CheckState.Checked Then
                    ' formType "1" selects copy 1 for this family, as in the opt99MISC block.
                    formType = "1"
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy 1.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step applies to copy 1.
                    If chkSecondForm.Checked Then
                        _vm1099Nec.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Prints copy 1.
                    _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If
                'end chk1
                'print forms types 2
                If chk2.CheckState = CheckState.Checked Then
                    ' formType "2" selects copy 2.
                    formType = "2"
                    RecipMax = lstSSN.Items.Count
                    ' The count test covers only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy 2.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step applies to copy 2.
                    If chkSecondForm.Checked Then
                        _vm1099Nec.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Prints copy 2.
                    _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If
                'end chk2

                'print forms types B2    `Besides Employee records (i.e., Employer records), add B2,..
                If chkB2.Visible Then
                    ' As with the opt99MISC block, B2 needs chkB2 both visible and checked.
                    If chkB2.CheckState = CheckState.Checked Then
                        ' The B2 pass reads lstSSN directly, with no lstTemp fill and no
                        ' second-form step.
                        formType = "B2"
                        'print the form type 2UP  
                        RecipMin = 0
                        ' An empty list skips this loop, but the print below still runs.
                        Do Until RecipMin = lstSSN.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(RecipMin).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(RecipMin).ToString, 3))
                            ' Each entry is prepared once for the B2 print.
                            _vm1099Nec.Prepare1099Nec(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            RecipMin = RecipMin + 1
                        Loop
                        ' optYes adds the last-four step for B2.
                        If optYes.Checked Then
                            _vm1099Nec.PrintLast4Ssn()
                        End If
                        ' Print1099Nec with formType "B2".
                        _vm1099Nec.Print1099Nec(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                    End If
                End If

                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99Nec marks every listed recipient.
                        _vm1099Nec.SetPrinted99Nec(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            ' This family offers copies A, B and C only, with the same opt1096 gating as the
            ' others.
            If opt99OID.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099Oid.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A uses the usual fill and preparation.
                    formType = "A"
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        ' TransMin restarts at 0 for the fill.
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            ' The split ids go into the two boxes that the next call reads.
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099Oid is called for every entry before copy A prints.
                            _vm1099OId.Prepare1099Oid(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1099OId.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099Oid prints copy A.
                    _vm1099OId.Print1099Oid(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B offers the last-four step for this family.
                    formType = "B"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count test covers only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' Every entry is prepared again for copy B.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099OId.Prepare1099Oid(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1099OId.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1099OId.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vm1099OId.Print1099Oid(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans with an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        ' The last prepared entry sets the id the totals test compares.
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            _vm1099OId.Prepare1099Oid(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1099OId.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's transaction id is compared.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099Oid is called once per entry.
                                _vm1099OId.Combined1099Oid(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vm1099OId.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Print1099Oid for copy C follows the optional totals step.
                    _vm1099OId.Print1099Oid(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99Oid marks every listed recipient.
                        _vm1099OId.SetPrinted99Oid(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If
            'print forms For 1099-r 	
            If opt99R.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax1099R.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' This family offers copies A, B, C and D; the last-four step is offered on
                    ' both B and C, and totals move to copy D.
                    formType = "A"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare1099R is called for every entry before copy A prints.
                            _vm1099R.Prepare1099R(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1099R.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1099R prints copy A.
                    _vm1099R.Print1099R(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B uses the same steps as copy A plus the optional last-four step.
                    formType = "B"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy B.
                            _vm1099R.Prepare1099R(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1099R.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1099R.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vm1099R.Print1099R(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If

                'end chkb

                'print forms types C
                If chkC.CheckState = CheckState.Checked Then
                    ' Unlike most families, copy C here has no totals step and offers the
                    ' last-four step.
                    formType = "C"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count test covers only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy C.
                            _vm1099R.Prepare1099R(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy C.
                    If chkSecondForm.Checked Then
                        _vm1099R.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy C too, after the second-form step.
                    If optYes.Checked Then
                        _vm1099R.PrintLast4Ssn()
                    End If

                    ' Prints copy C.
                    _vm1099R.Print1099R(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If

                'print forms types D 
                If chkD.CheckState = CheckState.Checked Then
                    ' Copy D carries this family's totals.
                    formType = "D"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans with an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' The last prepared entry sets the id the totals test compares.
                            _vm1099R.Prepare1099R(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1099R.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's id takes part in the comparison.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1099R is called once per entry.
                                _vm1099R.Combined1099R(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vm1099R.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If
                    ' Print1099R for copy D follows the optional totals step.
                    _vm1099R.Print1099R(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted99R marks every listed recipient.
                        _vm1099R.SetPrinted99R(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            ' This family offers copies A, B, C, D, 1 and 2, with the last-four step on B and C
            ' and totals on D.
            If optW2G.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTaxW2G.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' Copy A uses the usual fill and preparation.
                    formType = "A"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' PrepareW2G is called for every entry before copy A prints.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' PrintW2G takes no format argument, unlike PrintW2.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B offers the last-four step.
                    formType = "B"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy B.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vmW2G.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb

                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C also offers the last-four step in this family.
                    formType = "C"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count test covers only the fill and preparation.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy C.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy C.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy C.
                    If optYes.Checked Then
                        _vmW2G.PrintLast4Ssn()
                    End If

                    ' Prints copy C.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If

                'print forms types D 
                If chkD.CheckState = CheckState.Checked Then
                    ' Copy D carries this family's totals.
                    formType = "D"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans with an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' The last prepared entry sets the id the totals test compares.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's transaction id is compared.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' CombinedW2G is called once per entry.
                                _vmW2G.CombinedW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vmW2G.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' PrintW2G for copy D follows the optional totals step.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'print forms types 1
                If chk1.CheckState = CheckState.Checked Then
                    ' formType "1" selects copy 1 for this family.
                    formType = "1"
                    ' Only the fill and preparation depend on the count.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy 1.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step applies to copy 1.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Prints copy 1.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If
                'end chk1
                'print forms types 2
                If chk2.CheckState = CheckState.Checked Then
                    ' formType "2" selects copy 2.
                    formType = "2"
                    ' The count test covers only the fill and preparation.
                    RecipMax = lstSSN.Items.Count
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop
                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy 2.
                            _vmW2G.PrepareW2G(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If
                    ' The second-form step applies to copy 2.
                    If chkSecondForm.Checked Then
                        _vmW2G.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Last PrintW2G call of this family.
                    _vmW2G.PrintW2G(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)
                End If
                'end chk2
                If output = "View" Then
                Else
                    ' Marking for this family, skipped only when output is "View".
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrintedW2G marks every listed recipient.
                        _vmW2G.SetPrintedW2G(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            'print forms for 5498 	
            If opt5498.Checked And opt1096.CheckState = CheckState.Unchecked Then
                'advise the variable which is monitored for a print error

                PrintTax5498.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' This family offers copies A, B and C only.
                    formType = "A"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Prepare5498 is called for every entry before copy A prints.
                            _vm5498.Prepare5498(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm5498.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print5498 prints copy A.
                    _vm5498.Print5498(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B offers the last-four step.
                    formType = "B"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy B.
                            _vm5498.Prepare5498(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm5498.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm5498.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vm5498.Print5498(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans with an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' The last prepared entry sets the id the totals test compares.
                            _vm5498.Prepare5498(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm5498.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's transaction id is compared.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined5498 is called once per entry.
                                _vm5498.Combined5498(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vm5498.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Print5498 for copy C follows the optional totals step.
                    _vm5498.Print5498(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If

                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))

                        ' SetPrinted5498 marks every listed recipient.
                        _vm5498.SetPrinted5498(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

            'print forms for 1098 	
            If opt98.Checked And opt1096.CheckState = CheckState.Unchecked Then
                ' advise the variable which is monitored for a print error
                PrintTax1098.BPrintError = False

                ' only print the RecordA section of the XML file
                If chkA.CheckState = CheckState.Checked Then
                    ' This final family offers copies A, B and C.
                    formType = "A"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' Only the fill and preparation depend on the count.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))

                            ' Prepare1098 is called for every entry before copy A prints.
                            _vm1098.Prepare1098(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step for copy A.
                    If chkSecondForm.Checked Then
                        _vm1098.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' Print1098 prints copy A.
                    _vm1098.Print1098(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chka
                'print forms types B
                If chkB.CheckState = CheckState.Checked Then
                    ' Copy B offers the last-four step.
                    formType = "B"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' The count is read again for copy B.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' Every entry is prepared again for copy B.
                            _vm1098.Prepare1098(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                            J = J + 1
                        Loop
                    End If

                    ' The second-form step precedes the last-four step.
                    If chkSecondForm.Checked Then
                        _vm1098.PrintOnSecondForm(txtCompID.Text)
                    End If

                    ' optYes adds the last-four step for copy B.
                    If optYes.Checked Then
                        _vm1098.PrintLast4Ssn()
                    End If

                    ' Prints copy B.
                    _vm1098.Print1098(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                'end chkb
                'print forms types C 
                If chkC.CheckState = CheckState.Checked Then
                    ' Copy C carries this family's totals.
                    formType = "C"
                    'print the form type 2UP  
                    RecipMax = lstSSN.Items.Count
                    ' An empty list leaves txtTrans with an earlier value for the totals test.
                    If RecipMax > 0 Then
                        'Load the lstTemp list control with the elements from lstSSN
                        lstTemp.Items.Clear()
                        TransMin = 0
                        Do Until TransMin = RecipMax
                            lstTemp.Items.Add(lstSSN.Items(TransMin).ToString)
                            TransMin = TransMin + 1
                        Loop

                        'Now lets process the items within the lstTemp list
                        J = 0
                        Do Until J = lstTemp.Items.Count
                            txtRecipId.Text = Trim(StringUtil.GetLeft(lstTemp.Items(J).ToString, 9))
                            txtTrans.Text = Trim(StringUtil.GetRight(lstTemp.Items(J).ToString, 3))
                            ' The last prepared entry sets the id the totals test compares.
                            _vm1098.Prepare1098(txtCompID.Text, txtRecipId.Text, txtTrans.Text)

                            J = J + 1
                        Loop
                    End If
                    ' The second-form step comes before totals.
                    If chkSecondForm.Checked Then
                        _vm1098.PrintOnSecondForm(txtCompID.Text)
                    End If
                    ' Totals need chkTotal and a match with _vm.ValueOfTransIdForTotals.
                    If chkTotal.Checked Then
                        Dim ValueOfTransIdForTotals As String = _vm.ValueOfTransIdForTotals
                        ' Only the last entry's transaction id is compared.
                        If txtTrans.Text = ValueOfTransIdForTotals Then
                            I = 0
                            ' The totals loop walks lstSSN directly.
                            Do Until I = lstSSN.Items.Count
                                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(I).ToString, 9))
                                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(I).ToString, 3))
                                ' Combined1098 is called once per entry.
                                _vm1098.Combined1098(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                                I = I + 1
                            Loop
                            ' PrintTotal receives the last entry's transaction id.
                            _vm1098.PrintTotal(txtCompID.Text, txtTrans.Text)
                        End If
                    End If

                    ' Print1098 for copy C follows the optional totals step.
                    _vm1098.Print1098(output, formType, txtTwipUpDown1.Text, txtTwipLeftRight.Text, txtTwip2ndForm.Text, FormsFormat)

                End If
                ' Marking for this family, skipped only when output is "View".
                If output = "View" Then
                Else
                    J = 0
                    Do Until J = lstSSN.Items.Count
                        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(J).ToString, 9))
                        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(J).ToString, 3))
                        ' SetPrinted1098 marks every listed recipient; after this loop, txtRecipId
                        ' and txtTrans are left showing the last entry.
                        _vm1098.SetPrinted1098(txtRecipId.Text, txtTrans.Text)
                        J = J + 1
                    Loop
                End If
            End If

        Catch ex As Exception
            ' Shows only the exception message, in a critical box titled "Print Tax Forms".
            ' Nothing is rethrown, so the method returns normally and the caller gets no failure
            ' signal from it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Print Tax Forms")
        End Try

    End Sub

End Class
