' Arranges and updates the tax-form print dialog as the user switches forms, copies, payers and
' layouts. Helpers set the 1096 summary frame layout, decide whether the total and void boxes
' appear, open instructions through the view model for the checked form, fill the alignment combo
' boxes, and switch captions and controls between ACA and general form printing. Shared form state
' ties them together: _intCount, _bList1 and _bList2 feed the total-box logic, and _currFilerVm
' records the chosen payer. ScreenUIforAca relabels through LabelPrintAca before hiding and
' disabling controls, and CopyFormatAca decides when that ACA layout applies.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.Enums
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.UpdateCheck

Partial Friend Class TaxPrint
    Inherits Form

#Region "Private Methods"
    ''' <summary>
    ''' Places each label 14 units above its paired input, for example lblMethod at 16 and cboMethod
    ''' at 30. Each following pair steps down by about 28 to 30 units.
    ''' </summary>
    Private Sub Fra1096Standard()
        fra96Info.Height = 232

        lblMethod.Top = 16
        cboMethod.Top = 30

        lblFormsFiled.Top = 58
        txtCount.Top = 72

        lblTotalAmount.Top = 100
        txtAmt.Top = 114

        lblFedTax.Top = 144
        txtFedTax.Top = 158

        lblFormsPrinted.Top = 188
        txtPrinted.Top = 202

        lblState.Top = 235
        cboState.Top = 232

    End Sub
    Private Sub DisplayPrintTotalBox()
        ' Resets the count first so a value from an earlier call is not reused when neither list
        ' flag is set.
        _intCount = 0
        ' VB's And binds tighter than Or, so the first test groups as (1099-MISC And Not 2-up) Or
        ' the other forms. Any match hides both boxes and unchecks them, so a hidden box is never
        ' left checked.
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Misc) And Not opt2Up.Checked Or cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Nec) Or cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095C) Or cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095B) Or opt1094B.Checked Or opt1094C.Checked Or optW3.Checked Or optW3C.Checked Or opt1096.CheckState = CheckState.Checked Then
            chkTotal.Visible = False
            chkVoid.Visible = False
            chkTotal.CheckState = CheckState.Unchecked
            chkVoid.CheckState = CheckState.Unchecked
            Exit Sub
        End If
        ' If both list flags are set, the lstPrinted count wins, because it is assigned second.
        If _bList1 = True Then
            _intCount = lstPayees.SelectedItems.Count
        End If

        If _bList2 = True Then
            _intCount = lstPrinted.SelectedItems.Count
        End If

        If _intCount = 0 Then
            chkTotal.Visible = False
            chkVoid.Visible = False
            chkTotal.CheckState = CheckState.Unchecked
            chkVoid.CheckState = CheckState.Unchecked
        Else
            If _intCount > 0 Then
                ' chkTotal is shown only when chkBB and chkB2 are both unchecked. It also needs
                ' chkD checked for MISC, DIV, B, INT and R, or chkC checked for any other form.
                ' Example: 1099-DIV with chkD checked and two payees selected makes it visible.
                If chkBB.CheckState = CheckState.Unchecked AndAlso chkB2.CheckState = CheckState.Unchecked Then
                    If ((cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Misc) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Div) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099B) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099Int) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1099R)) AndAlso chkD.CheckState = CheckState.Checked) OrElse (cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Misc) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Div) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099R) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099B) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Int) AndAlso chkC.CheckState = CheckState.Checked) Then
                        chkTotal.Visible = True
                    End If
                End If

                ' No branch in this method ever shows chkVoid, so it stays hidden for any non-zero
                ' count.
                chkVoid.Visible = False

                ' Summary and ACA forms override the decision above and hide both boxes again.
                If optW3.Checked Or optW3C.Checked Or opt1096.CheckState = CheckState.Checked Or opt1095B.Checked = 1 Or opt1095C.Checked = 1 Or opt1094B.Checked = 1 Or opt1094C.Checked = 1 Then
                    chkTotal.Visible = False
                    chkVoid.Visible = False
                End If
            End If
        End If

        ' Runs after the count checks, so for forms outside the five listed 1099 types, chkC shows
        ' chkTotal even with no payees selected or with chkBB or chkB2 checked. It applies only to
        ' forms that did not exit at the first test.
        If chkC.CheckState = CheckState.Checked AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Misc) AndAlso
            cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099B) AndAlso
            cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Div) AndAlso
            cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099Int) AndAlso
            cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.F1099R) Then
            chkTotal.Visible = True
        End If

        If optW2G.Checked Then
            chkVoid.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Finds the checked form option and calls that form's view model with "View" and a copy
    ''' letter, usually "B". Most branches exit right after the call. The 1099-LTC, 1099-R, W-2 and
    ''' ACA branches go on to pick copies, layout or orientation. If no option is checked, nothing
    ''' is shown.
    ''' </summary>
    Private Sub TaxFormInstructions()
        Dim sCopy As String
        Dim sOption As String
        If opt98.Checked Then
            _vm1098.Print1098Instructions("View", "B")
            Exit Sub
        End If

        If opt98E.Checked Then
            _vm1098E.Print1098EInstructions("View", "B")
            Exit Sub
        End If

        If opt98T.Checked Then
            _vm1098T.Print1098TInstructions("View", "B")
            Exit Sub
        End If

        If opt99A.Checked Then
            _vm1099A.Print1099AInstructions("View", "B")
            Exit Sub
        End If

        If opt99B.Checked Then
            _vm1099B.Print1099BInstructions("View", "B")
            Exit Sub
        End If

        If opt99C.Checked Then
            _vm1099C.Print1099CInstructions("View", "B")
            Exit Sub
        End If

        If opt99CAP.Checked Then
            _vm1099Cap.Print1099CapInstructions("View", "B")
            Exit Sub
        End If

        If opt99DIV.Checked Then
            _vm1099Div.Print1099DivInstructions("View", "B")
            Exit Sub
        End If

        If opt99G.Checked Then
            _vm1099G.Print1099GInstructions("View", "B")
            Exit Sub
        End If
        If opt99INT.Checked Then
            _vm1099Int.Print1099IntInstructions("View", "B")
            Exit Sub
        End If
        ' For 1099-LTC, the copy checks below choose which instructions are shown. Otherwise the
        ' ElseIf chain below is tested instead.
        If opt99LTC.Checked Then
            ' With both copy boxes checked, Copy B is shown first and then Copy C. The next two
            ' tests handle a single copy.
            If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Checked Then
                _vm1099Ltc.Print1099LtcInstructions("View", "B")
                _vm1099Ltc.Print1099LtcInstructions("View", "C")
            End If
            If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Unchecked Then
                _vm1099Ltc.Print1099LtcInstructions("View", "B")
            End If
            If chkB.CheckState = CheckState.Unchecked AndAlso chkC.CheckState = CheckState.Checked Then
                _vm1099Ltc.Print1099LtcInstructions("View", "C")
            End If
            If chkB.CheckState = CheckState.Unchecked And chkC.CheckState = CheckState.Unchecked Then
                MsgBox("Please select Copy B or C to view/print tax instructions for 1099-R.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
        ElseIf opt99MISC.Checked Then
            _vm1099Misc.Print1099MiscInstructions("View", "B")
            Exit Sub
        ElseIf opt99NEC.Checked Then
            _vm1099Nec.Print1099NecInstructions("View", "B")
            Exit Sub
        ElseIf opt99MSA.Checked Then
            _vm1099Sa.Print1099SaInstructions("View", "B")
            Exit Sub
        ElseIf opt99OID.Checked Then
            _vm1099OId.Print1099OidInstructions("View", "B")
            Exit Sub
        ElseIf opt99PATR.Checked Then
            _vm1099Patr.Print1099PatrInstructions("View", "B")
            Exit Sub
        ElseIf opt99Q.Checked Then
            _vm1099Q.Print1099QInstructions("View", "B")
            Exit Sub
        ElseIf opt99R.Checked Then
            ' Uses the same copy selection as 1099-LTC: both, B only or C only. With neither
            ' checked, the user gets a prompt.
            If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Checked Then
                _vm1099R.Print1099RInstructions("View", "B")
                _vm1099R.Print1099RInstructions("View", "C")
            End If
            If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Unchecked Then
                _vm1099R.Print1099RInstructions("View", "B")
            End If
            If chkB.CheckState = CheckState.Unchecked AndAlso chkC.CheckState = CheckState.Checked Then
                _vm1099R.Print1099RInstructions("View", "C")
            End If
            If chkB.CheckState = CheckState.Unchecked And chkC.CheckState = CheckState.Unchecked Then
                MsgBox("Please select Copy B or C to view/print tax instructions for 1099-R.", MsgBoxStyle.Information, "Print Tax Form")
                Exit Sub
            End If
        ElseIf opt99S.Checked Then
            _vm1099S.Print1099SInstructions("View", "B")
            Exit Sub
        ElseIf opt3921.Checked Then
            _vm3921.Print3921Instructions("View", "B")
            Exit Sub
        ElseIf opt3922.Checked Then
            _vm3922.Print3922Instructions("View", "B")
            Exit Sub
        ElseIf opt5498.Checked Then
            _vm5498.Print5498Instructions("View", "B")
            Exit Sub
        ElseIf opt5498ESA.Checked Then
            _vm5498Esa.Print5498EsaInstructions("View", "B")
            Exit Sub
        ElseIf opt5498MSA.Checked Then
            _vm5498Sa.Print5498SaInstructions("View", "B")
            Exit Sub
        ElseIf optW2G.Checked Then
            ' Copy C, not B, is passed for W-2G.
            _vmW2G.PrintW2GInstructions("View", "C")
            Exit Sub
        ElseIf optW2.Checked Then
            ' The layout tests are separate If blocks. The 2-up path chooses copies B and C. The
            ' 3-up, 4-horizontal and 4-vertical paths pass "3UP", "4UP" and "BOX" in place of a
            ' copy letter.
            If opt2Up.Checked Then
                If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Checked Then
                    _vmw2.PrintW2Instructions("View", "B")
                    _vmw2.PrintW2Instructions("View", "C")
                End If
                If chkB.CheckState = CheckState.Checked AndAlso chkC.CheckState = CheckState.Unchecked Then
                    _vmw2.PrintW2Instructions("View", "B")
                End If

                If chkB.CheckState = CheckState.Unchecked AndAlso chkC.CheckState = CheckState.Checked Then
                    _vmw2.PrintW2Instructions("View", "C")
                End If
                If chkB.CheckState = CheckState.Unchecked AndAlso chkC.CheckState = CheckState.Unchecked Then
                    MsgBox("Please select Copy B or C to view/print tax instructions for W-2.", MsgBoxStyle.Information, "Print Tax Form")
                    Exit Sub
                End If
            End If

            If opt3Up.Checked Then
                _vmw2.PrintW2Instructions("View", "3UP")
                Exit Sub
            End If

            If opt4Horiz.Checked Then
                _vmw2.PrintW2Instructions("View", "4UP")
                Exit Sub
            End If

            If opt4Vert.Checked Then
                _vmw2.PrintW2Instructions("View", "BOX")
                Exit Sub
            End If


        ElseIf opt1095B.Checked Then
            ' Both branches pass "View" and "A". Only the orientation string passed to the view
            ' model changes with optPortrait.
            If optPortrait.Checked Then
                sCopy = "View"
                sOption = "A"
                _vm1095B.Print1095BInstructions(sCopy, sOption, "Portrait")
            Else
                sCopy = "View"
                sOption = "A"
                _vm1095B.Print1095BInstructions(sCopy, sOption, "Landscape")
            End If
            Exit Sub
        ElseIf opt1095C.Checked Then
            If optPortrait.Checked Then
                sCopy = "View"
                sOption = "A"
                _vm1095C.Print1095CInstructions(sCopy, sOption, "Portrait")
            Else
                sCopy = "View"
                sOption = "A"
                _vm1095C.Print1095CInstructions(sCopy, sOption, "Landscape")
            End If
            Exit Sub
        ElseIf opt1094B.Checked Then
            Exit Sub

        ElseIf opt1094C.Checked Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Clears the list first so repeated calls do not duplicate items. The nine offsets run from
    ''' 1.00 line up to 1.00 line down in 0.25 steps, with the zero offset at index 4.
    ''' </summary>
    Private Sub LineUpDown()
        cboLineUpDown.Items.Clear()
        cboLineUpDown.Items.Add("1.00 Line Up")
        cboLineUpDown.Items.Add("0.75 Line Up")
        cboLineUpDown.Items.Add("0.50 Line Up")
        cboLineUpDown.Items.Add("0.25 Line Up")
        cboLineUpDown.Items.Add("0.00 Line")
        cboLineUpDown.Items.Add("0.25 Line Down")
        cboLineUpDown.Items.Add("0.50 Line Down")
        cboLineUpDown.Items.Add("0.75 Line Down")
        cboLineUpDown.Items.Add("1.00 Line Down")
    End Sub
    Private Sub LineUpDown1095()

    End Sub
    ''' <summary>
    ''' Builds the same nine-step offset list as LineUpDown, here for the second form's alignment.
    ''' </summary>
    Private Sub LineUpDownBottomForm()
        cboForm2Alignment.Items.Clear()
        cboForm2Alignment.Items.Add("1.00 Line Up")
        cboForm2Alignment.Items.Add("0.75 Line Up")
        cboForm2Alignment.Items.Add("0.50 Line Up")
        cboForm2Alignment.Items.Add("0.25 Line Up")
        cboForm2Alignment.Items.Add("0.00 Line")
        cboForm2Alignment.Items.Add("0.25 Line Down")
        cboForm2Alignment.Items.Add("0.50 Line Down")
        cboForm2Alignment.Items.Add("0.75 Line Down")
        cboForm2Alignment.Items.Add("1.00 Line Down")
    End Sub
    ''' <summary>
    ''' Horizontal counterpart of LineUpDown: nine 0.25-column steps, with "0.00 Column" at index 4.
    ''' </summary>
    Private Sub ColumnLeftRight()
        cboLeftRight.Items.Clear()
        cboLeftRight.Items.Add("1.00 Column Left")
        cboLeftRight.Items.Add("0.75 Column Left")
        cboLeftRight.Items.Add("0.50 Column Left")
        cboLeftRight.Items.Add("0.25 Column Left")
        cboLeftRight.Items.Add("0.00 Column")
        cboLeftRight.Items.Add("0.25 Column Right")
        cboLeftRight.Items.Add("0.50 Column Right")
        cboLeftRight.Items.Add("0.75 Column Right")
        cboLeftRight.Items.Add("1.00 Column Right")
    End Sub
    Private Sub ColumnLeftRight1095()

    End Sub
    ''' <summary>
    ''' The parameter is passed ByRef but is only read. Only fraPayees is also hidden when disabled;
    ''' the other frames stay visible.
    ''' </summary>
    Private Sub EnableFrames(ByRef bEnable As Boolean)
        fra1099.Enabled = bEnable
        fraFormat.Enabled = bEnable
        fraPrinting.Enabled = bEnable
        fraCopy.Enabled = bEnable
        fraPayees.Enabled = bEnable
        fraPayees.Visible = bEnable
    End Sub

    ''' <summary>
    ''' Shows only a critical-style message and returns. It does not stop the print itself.
    ''' </summary>
    Private Sub EfileCopyA()
        MsgBox("This recipient(s) was previously selected for e-file.  If e-filing has been " &
               "completed and you print and mail Copy A, this could result in duplicate filing.", MsgBoxStyle.Critical, "Print Tax Form")
    End Sub
    ''' <summary>
    ''' For 1094-B, or for an uncorrected 1094-C on page 1, preview, view and print are enabled only
    ''' when lstPayees has items. A corrected page-1 1094-C matches neither block and leaves the
    ''' buttons unchanged.
    ''' </summary>
    Private Sub ResetButton1094()
        If opt1094B.Checked OrElse (opt1094C.Checked AndAlso optPage1.Checked = True AndAlso chkCorrected.CheckState = CheckState.Unchecked) Then
            If lstPayees.Items.Count > 0 Then
                cmdPreview.Enabled = True
                btCallView.Enabled = True
                cmdPrint.Enabled = True
            Else
                If lstPayees.Items.Count = 0 Then
                    cmdPreview.Enabled = False
                    btCallView.Enabled = False
                    cmdPrint.Enabled = False
                End If
            End If

            cmdUp.Enabled = True
            cmdDown.Enabled = False
            cmdSelectAll.Enabled = True
        End If

        ' On any 1094-C page other than page 1, the output buttons are enabled whatever the list
        ' holds.
        If opt1094C.Checked = True AndAlso optPage1.Checked = False Then

            cmdPreview.Enabled = True
            btCallView.Enabled = True
            cmdPrint.Enabled = True
            cmdSelectAll.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' LabelPrintAca sets the caption to "ACA Form Printing", so once the ACA layout has run, this
    ''' test stays true until LabelPrintTfp restores the caption.
    ''' </summary>
    Private Sub CopyFormatAca()

        If Me.Text.Contains("ACA") = True OrElse
            cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095C) OrElse
            cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1095B) OrElse
            cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1094C) OrElse
            cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.F1094B) Then

            ScreenUIforAca()
        End If

    End Sub
    ''' <summary>
    ''' Calls LabelPrintAca first and then hides the 1096 and format controls. The printing and copy
    ''' frames move up to 138 and 230 to fill the gap. The helpers then clear 1099 and W-2 options
    ''' and reset copies.
    ''' </summary>
    Private Sub ScreenUIforAca()

        LabelPrintAca()

        opt1096.Visible = False
        fraFormat.Visible = False

        fraPrinting.Top = 138
        fraCopy.Top = 230
        fraAlign.Height = 185

        ResetTaxBoolean()
        cboState.Visible = False
        fraYearW2C.Visible = False
        BonusMisc(False)
        TruncateSsn(True)
        Off1099()
        OffW2()
        EnabledCopies(True)
        ' Unchecks and disables every multi-up W-2 layout so none stays selected from a previous
        ' form.
        opt2Up.Checked = False
        opt2Up.Enabled = False
        opt3Up.Enabled = False
        opt4Horiz.Enabled = False
        opt4Vert.Enabled = False

        opt1096.CheckState = CheckState.Unchecked
        opt1096.Enabled = False

        ' Both print media stay enabled but unchecked, so neither carries over from the previous
        ' form.
        optPreprinted.Enabled = True
        optPreprinted.Checked = False

        optLaser.Enabled = True
        optLaser.Checked = False

        chkEfile.CheckState = CheckState.Unchecked

        UnchkCopies()
        BasicCopies()

        ' Copy captions come from the shared view model, so the A, B and C labels match its IRS,
        ' employee and employer wording.
        optA.Text = _vm.CopyIrs
        optB.Text = _vm.CopyEmployee
        optC.Text = _vm.CopyEmployer

        ' The D, 1 and 2 copy controls are disabled or hidden; only A, B and C are relabelled for
        ' ACA.
        chkD.Enabled = False
        optD.Enabled = False
        optD.Visible = False
        opt1.Visible = False
        opt2.Visible = False
        chkD.Visible = False
        chk1.Visible = False
        chk2.Visible = False

        chkA.CheckState = CheckState.Unchecked

        chkSecondForm.Visible = False

        fraFormat.Enabled = False
        fraYear.Visible = False
        fra96Info.Visible = False
        fraCopy.Enabled = False

        EnableAlignment(True)
        FormatAca(True)

        ' Orientation defaults to portrait by unchecking landscape before its frame is hidden, and
        ' the 1094-C page choice is hidden too.
        optLandscape.Checked = False
        fraOrientation.Visible = False
        fraPage1094C.Visible = False

        chkContinuation.Text = "Continuation Form (Part IV)"
    End Sub

    ''' <summary>
    ''' Counterpart of LabelPrintTfp: it sets the same captions in employee and company wording and
    ''' hides opt1096, which LabelPrintTfp shows again.
    ''' </summary>
    Private Sub LabelPrintAca()

        Me.Text = "ACA Form Printing"
        cmdSelectAll.Text = "Select All Employees"

        lbPayer.Text = "Company:"
        cboPayer.Text = "Select Company"
        txtCompList.Text = "Select Company"
        txtSearch.Text = "Search for Employee"
        lbSort.Text = "Sort Employees:"
        lblTopList.Text = "Employees available to print "
        lblBottomList.Text = "Employees printed"
        lbMoveRecipient.Text = "Move Employees:"
        FraSSN.Text = "Employee SSN Masking"
        lbTruncateSsn.Text = "Show only the last 4 digits of SSN on employee's copy?"
        opt1096.Visible = False

    End Sub
    ''' <summary>
    ''' Restores the general recipient and payer wording and shows opt1096 again. The caption set
    ''' here no longer contains "ACA", so CopyFormatAca stops forcing the ACA layout.
    ''' </summary>
    Private Sub LabelPrintTfp()
        Me.Text = "Tax Form Printing"
        lbPayer.Text = "Payer/Company:"
        cboPayer.Text = "Select Payer"
        txtCompList.Text = "Select Payer"
        txtSearch.Text = "Search for Recipient"
        lbSort.Text = "Sort Recipients:"
        lblTopList.Text = "Recipients/Payees without Forms Printed "
        lblBottomList.Text = "Recipients/Payees with Forms Printed "
        lbMoveRecipient.Text = "Move Recipients/Payees:"
        FraSSN.Text = "Recipient TIN Masking"
        lbTruncateSsn.Text = "Show only the last 4 digits of TIN on recipient's copy?"
        opt1096.Visible = True

    End Sub
    Private Sub cboPayer_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedValueChanged
        If cboPayer.SelectedIndex <> 0 Then
            ' Index 0 is the placeholder and clears _currFilerVm. TryCast gives Nothing when the
            ' item is not a FilerVm, and that counts as no payer.
            _currFilerVm = TryCast(cboPayer.SelectedItem, FilerVm)
        Else
            _currFilerVm = Nothing
        End If
        ' Whether a payer is chosen decides whether searching is allowed and whether the lists are
        ' kept.
        Dim hasPayer As Boolean = _currFilerVm IsNot Nothing
        ' A new PrintTaxForms instance supplies the placeholder texts for search, payer and tax
        ' form.
        Dim printForms As New PrintTaxForms()
        txtSearch.Enabled = hasPayer
        If Not hasPayer Then
            txtSearch.Text = printForms.SearchRecipient
            ' Setting both DataSource values to Nothing empties the lists when no payer is chosen.
            lstPayees.DataSource = Nothing
            lstPrinted.DataSource = Nothing
            txtCompList.Text = printForms.SelectPayer
            Exit Sub
        End If
        ' The lists are reloaded only once a real tax form is chosen. Picking a payer while the
        ' form combo still shows its placeholder leaves the lists untouched.
        If cboTaxForm.Text <> printForms.SelectTaxForm Then
            ResetListboxes()
        End If
    End Sub

#End Region

End Class
