' Drives the tax-print form's option panel: each handler or helper below toggles the visibility,
' enabled state and check state of copy, alignment, recipient-list and year controls to match the
' chosen form type or product. The W-3C option handler calls most of the smaller helpers in a
' fixed order: it resets everything first, then re-enables the few controls it needs. The
' alignment helpers turn the combo-box captions into signed offsets for the twip text boxes, and
' the search box uses a placeholder prompt supplied by the view model. Several helpers share
' module fields such as _vm, _intCount, StrFormLink and the _b* flags.
Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "ONLY EVENTS"
    Private Sub optW3C_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optW3C.CheckedChanged
        ' eventSender is read late-bound, so any control raising this event must expose Checked;
        ' the body runs only when the option becomes selected, not when it is cleared.
        If eventSender.Checked Then
            ' Set defaults boolean
            BonusMisc(False)
            Off1099()
            Off98()
            Frm1099Format()

            cboState.Visible = False
            opt3Up.Enabled = False
            opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' EnabledCopies(False) disables every copy control and clears all copy options, so it
            ' must run before chkA and optA are re-enabled and checked below; reversing the order
            ' would leave copy A off.
            UnchkCopies()
            EnabledCopies(False)
            optPreprinted.Enabled = True
            chkA.Enabled = True
            chkA.CheckState = System.Windows.Forms.CheckState.Checked
            optA.Enabled = True
            optA.Checked = True
            optPreprinted.Checked = True
            ' Setting the option that is already checked raises no second CheckedChanged, so this
            ' does not re-enter the handler.
            optW3C.Checked = True
            DiplayRecipientList(True)
            lbSort.Visible = True
            cboSort.Visible = False
            ' StrFormLink is assigned before the payer refresh below, so that refresh already sees
            ' the W3C form link.
            StrFormLink = "W3C"
            chkEfile.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' The payer-changed handler is invoked directly so payer-dependent state is rebuilt
            ' for W-3C without the user reselecting a payer.
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            lstPrinted.Enabled = True
            chkSecondForm.Visible = False
            DisplayPrintTotalBox()
            EnableAlignment(True)
            TruncateSsn(False)
            fraYearW2C.Visible = False
            fra96Info.Visible = False
            fraYear.Visible = True

            'for aca enabled or disabled based on flag
            FormatAca(False)
        End If
    End Sub

    ''' <summary>
    ''' Clears both list flags, runs CollectingRecipients, then shows the year frame matching the
    ''' current selection: the W-2C year frame when W-2C is chosen by option or by combo text, and
    ''' the general year frame for W-3C.
    ''' </summary>
    Private Sub ResetListboxes()
        _bList1 = False
        _bList2 = False
        CollectingRecipients()
        ' Either the option button or the combo caption can select W-2C, so both are tested; the
        ' ElseIf is the exact negation, so one of the two branches always runs.
        If optW2C.Checked = True Or cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W2C) Then
            fraYearW2C.Visible = True
        ElseIf optW2C.Checked = False And cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.W2C) Then
            fraYearW2C.Visible = False
        End If
        If optW3C.Checked = True Or cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W3C) Then
            fraYear.Visible = True
        Else
            fraYear.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the payer combo, copies view-model data to the view, then puts the view model's
    ''' payer prompt text in txtCompList; a fresh PrintTaxForms instance supplies that text.
    ''' </summary>
    Private Sub CompanyList()
        Dim objCompany As New LanraNix.TaxSoftware.ViewModel.PrintTaxForms
        cboPayer.Items.Clear()
        CopyVmToView() 'To pass the required data from VM to View
        txtCompList.Text = objCompany.SelectPayer
    End Sub

    ''' <summary>
    ''' Appends the forms offered by the running product, chosen from the software title. The list
    ''' is not cleared first, so a second call adds duplicates. Any exception is caught and ignored,
    ''' leaving whatever items were added before it.
    ''' </summary>
    Private Sub GetTaxFormList()
        Try
            Dim productType As String
            ' ACA is tested first, so a title containing both "ACA" and "LaserLink" is treated as
            ' ACA; a title matching neither falls back to TFP.
            If LanraNix.TaxSoftware.ViewModel.BaseVm.SoftwareTitle.Contains("ACA") Then
                productType = "ACA"
            ElseIf LanraNix.TaxSoftware.ViewModel.BaseVm.SoftwareTitle.Contains("LaserLink") Then
                productType = "LaserLink"
            Else
                productType = "TFP"
            End If

            ' LaserLink lists every W-2, 1098, 1099, 3921/3922, 5498 and W-2G form plus the four
            ' ACA forms, TFP lists a twelve-form subset, and ACA lists only the 1094/1095 forms.
            If productType = "LaserLink" Then
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2T))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2C))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W3C))

                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1098))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1098_E))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1098_T))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099A))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099C))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099_CAP))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099_DIV))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099G))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099INT))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099_LTC))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099MISC))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099NEC))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099OID))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099PATR))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099Q))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099R))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099S))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099_SaMa))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f3921))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f3922))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f5498))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f5498_ESA))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f5498_SaMa))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2G))

                'ACA forms
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1095B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1094B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1095C))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1094C))

            ElseIf productType = "TFP" Then
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.W2T))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1098))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1098_T))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099C))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099_DIV))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099INT))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099MISC))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099NEC))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099R))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1099S))

            ElseIf productType = "ACA" Then
                ''''ACA forms
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1095B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1094B))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1095C))
                cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.f1094C))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every layout and copy control together. The copy options are unchecked
    ''' whatever bEnable is, so callers must re-check any copy they want afterwards, as the W-3C
    ''' handler does.
    ''' </summary>
    Private Sub EnabledCopies(ByRef bEnable As Boolean)
        opt2Up.Enabled = bEnable
        opt3Up.Enabled = bEnable
        opt4Horiz.Enabled = bEnable
        opt4Vert.Enabled = bEnable

        chkA.Enabled = bEnable
        chkB.Enabled = bEnable
        chkC.Enabled = bEnable
        chkD.Enabled = bEnable
        chk1.Enabled = bEnable
        chk2.Enabled = bEnable
        optA.Enabled = bEnable
        optB.Enabled = bEnable
        optC.Enabled = bEnable
        optD.Enabled = bEnable
        opt1.Enabled = bEnable
        opt2.Enabled = bEnable
        optA.Checked = False
        optB.Checked = False
        optC.Checked = False
        optD.Checked = False
        opt1.Checked = False
        opt2.Checked = False
        optPreprinted.Enabled = bEnable
        optLaser.Enabled = bEnable
    End Sub

    'to align the form for 2nd Form based on Options
    Private Sub Display2NdFormAlign()
    End Sub

    ''' <summary>
    ''' Loads the saved alignment for the current form, or for the 1096 when that box is checked,
    ''' into the three alignment combos. Nothing happens while the form combo still shows the view
    ''' model's select-a-form prompt, or when no alignment is stored.
    ''' </summary>
    Private Sub DisplayFormAlignment()
        If cboTaxForm.Text = _vm.SelectTaxForm Then
            Exit Sub
        End If
        Dim strForm As String
        If opt1096.Checked = True Then
            strForm = EnumUtil.GetEnumDescription(IrsFormType.f1096)
        Else
            strForm = cboTaxForm.Text
        End If
        Dim strCustomizeTwip As String
        strCustomizeTwip = _vm.DisplayAlignment(strForm)
        If strCustomizeTwip <> String.Empty Then
            ' The stored value is semicolon-separated, with fields 1 to 3 holding the up/down,
            ' left/right and second-form captions; field 0 is not used here, so the string needs
            ' at least four fields.
            Dim tempSplit = strCustomizeTwip.Split(";"c)
            cboLineUpDown.Text = tempSplit(1)
            cboLeftRight.Text = tempSplit(2)
            cboForm2Alignment.Text = tempSplit(3)
        End If
    End Sub

    'Calculate the alignment for printing in twips
    Private Sub CalculateTwip()
        ' Each combo caption maps to a signed step of 12 per whole line or column, in quarter
        ' steps of 3. Down and Right are positive, Up and Left negative, so "0.50 Line Up" gives
        ' "-6" and "0.75 Column Right" gives "9".
        Dim strUpDown As String = String.Empty
        Dim strRightLeft As String = String.Empty
        Dim strAdjust2 As String = String.Empty
        ' The tests are independent Ifs rather than ElseIf, so if a caption contained more than
        ' one phrase the last matching test would win; the "0.00" tests come last in each group.
        If cboLineUpDown.Text.Contains("1.00 Line Down") Then
            strUpDown = "12"
        End If
        If cboLineUpDown.Text.Contains("0.75 Line Down") Then
            strUpDown = "9"
        End If
        If cboLineUpDown.Text.Contains("0.50 Line Down") Then
            strUpDown = "6"
        End If
        If cboLineUpDown.Text.Contains("0.25 Line Down") Then
            strUpDown = "3"
        End If
        If cboLineUpDown.Text.Contains("1.00 Line Up") Then
            strUpDown = "-12"
        End If
        If cboLineUpDown.Text.Contains("0.75 Line Up") Then
            strUpDown = "-9"
        End If
        If cboLineUpDown.Text.Contains("0.50 Line Up") Then
            strUpDown = "-6"
        End If
        If cboLineUpDown.Text.Contains("0.25 Line Up") Then
            strUpDown = "-3"
        End If
        If cboLineUpDown.Text.Contains("0.00 Line") Then
            strUpDown = "0"
        End If
        If cboLeftRight.Text.Contains("1.00 Column Left") Then
            strRightLeft = "-12"
        End If
        If cboLeftRight.Text.Contains("0.75 Column Left") Then
            strRightLeft = "-9"
        End If
        If cboLeftRight.Text.Contains("0.50 Column Left") Then
            strRightLeft = "-6"
        End If
        If cboLeftRight.Text.Contains("0.25 Column Left") Then
            strRightLeft = "-3"
        End If
        If cboLeftRight.Text.Contains("1.00 Column Right") Then
            strRightLeft = "12"
        End If
        If cboLeftRight.Text.Contains("0.75 Column Right") Then
            strRightLeft = "9"
        End If
        If cboLeftRight.Text.Contains("0.50 Column Right") Then
            strRightLeft = "6"
        End If
        If cboLeftRight.Text.Contains("0.25 Column Right") Then
            strRightLeft = "3"
        End If
        If cboLeftRight.Text.Contains("0.00 Column") Then
            strRightLeft = "0"
        End If
        If cboForm2Alignment.Text.Contains("1.00 Line Up") Then
            strAdjust2 = "-12"
        End If
        If cboForm2Alignment.Text.Contains("0.75 Line Up") Then
            strAdjust2 = "-9"
        End If
        If cboForm2Alignment.Text.Contains("0.50 Line Up") Then
            strAdjust2 = "-6"
        End If
        If cboForm2Alignment.Text.Contains("0.25 Line Up") Then
            strAdjust2 = "-3"
        End If
        If cboForm2Alignment.Text.Contains("1.00 Line Down") Then
            strAdjust2 = "12"
        End If
        If cboForm2Alignment.Text.Contains("0.75 Line Down") Then
            strAdjust2 = "9"
        End If
        If cboForm2Alignment.Text.Contains("0.50 Line Down") Then
            strAdjust2 = "6"
        End If
        If cboForm2Alignment.Text.Contains("0.25 Line Down") Then
            strAdjust2 = "3"
        End If
        If cboForm2Alignment.Text.Contains("0.00 Line") Then
            strAdjust2 = "0"
        End If
        Dim objPrint As New LanraNix.TaxSoftware.ViewModel.PrintTaxForms()
        ' A caption that matched no phrase is treated as zero, and its combo is reset to the view
        ' model's default text so the screen matches the value used.
        If strUpDown = "" Then
            strUpDown = "0"
            cboLineUpDown.Text = objPrint.DefaultLine
        End If
        If strRightLeft = "" Then
            strRightLeft = "0"
            cboLeftRight.Text = objPrint.DefaultColumn
        End If
        If strAdjust2 = "" Then
            strAdjust2 = "0"
            cboForm2Alignment.Text = objPrint.DefaultLine
        End If
        ' All four twip boxes are zeroed first, so with the laser option checked they stay at 0
        ' and only preprinted printing gets the offsets; txtTwipUpDown2 is never set here.
        ResetTwipCount()
        If optLaser.Checked = False Then
            txtTwipUpDown1.Text = CStr(0R + CDbl(strUpDown))
            ' When the left/right caption equals the default column text, the horizontal offset is
            ' forced to 0 even if that caption parsed to another value.
            If cboLeftRight.Text <> objPrint.DefaultColumn Then
                txtTwipLeftRight.Text = CStr(0R + CDbl(strRightLeft))
            Else
                txtTwipLeftRight.Text = "0"
            End If
            txtTwip2ndForm.Text = CStr(0R + CDbl(strAdjust2))
        End If
    End Sub

    Private Sub ResetTwipCount()
        txtTwipUpDown1.Text = CStr(0)
        txtTwipUpDown2.Text = CStr(0)
        txtTwipLeftRight.Text = CStr(0)
        txtTwip2ndForm.Text = CStr(0)
    End Sub

    'Functions to Set Print values
    Private Sub Print2NdForm()
        ' The second-form checkbox appears only when _intCount is 1, the form is W-2, or one of
        ' the listed 1099/5498 options with the 1096 box unchecked, and 2-up layout is combined
        ' with preprinted stock; every other case hides it.
        If _intCount = 1 Then
            ' W-2 is accepted whatever the 1096 box shows; each other form in the list also
            ' requires the 1096 box to be unchecked.
            If optW2.Checked = True Or (opt99B.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt99DIV.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt99INT.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt99MISC.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt99NEC.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt99R.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Or (opt5498.Checked = True And opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                If opt2Up.Checked = True And optPreprinted.Checked = True Then
                    chkSecondForm.Visible = True
                    Exit Sub
                End If
            End If
            chkSecondForm.Visible = False
        Else
            chkSecondForm.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the up/down combo is toggled; the left/right and second-form alignment combos keep
    ''' their current enabled state.
    ''' </summary>
    Private Sub EnableAlignment(ByRef bEnable As Boolean)
        cboLineUpDown.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' Presets W-2 copies by layout. Without 2-up, copies B, C and 2 are checked and A, D and 1
    ''' cleared. With 2-up, every copy except A is cleared, and B, C and 2 are left enabled for the
    ''' user to pick. When W-2 is not selected, nothing changes.
    ''' </summary>
    Private Sub W2MultiFormFormat()
        If (optW2.Checked = True And opt2Up.Checked = False) Then
            chkA.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkB.CheckState = System.Windows.Forms.CheckState.Checked
            chkC.CheckState = System.Windows.Forms.CheckState.Checked
            chk2.CheckState = System.Windows.Forms.CheckState.Checked
            chkD.CheckState = System.Windows.Forms.CheckState.Unchecked
            chk1.CheckState = System.Windows.Forms.CheckState.Unchecked
            optA.Visible = False
            optB.Visible = False
            optC.Visible = False
            opt2.Visible = False
            optD.Enabled = False
            opt1.Enabled = False
            optD.Checked = False
            opt1.Checked = False
        ElseIf (optW2.Checked = True And opt2Up.Checked = True) Then
            chkB.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkC.CheckState = System.Windows.Forms.CheckState.Unchecked
            chk2.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkD.CheckState = System.Windows.Forms.CheckState.Unchecked
            chk1.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkB.Enabled = True
            chkC.Enabled = True
            chk2.Enabled = True
            optA.Visible = False
            optB.Visible = False
            optC.Visible = False
            opt2.Visible = False
            optD.Enabled = False
            opt1.Enabled = False
            optB.Checked = False
            optC.Checked = False
            optD.Checked = False
            opt1.Checked = False
            opt2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the per-form selection flags for the W-2G, 1098, 1099, 3921/3922 and 5498 families so
    ''' that a newly chosen form starts from a clean set.
    ''' </summary>
    Private Sub ResetTaxBoolean()
        _bW2G = False
        _b1098 = False
        _b1098E = False
        _b1098T = False
        _b1099A = False
        _b1099B = False
        _b1099C = False
        _b1099Cap = False
        _b1099Div = False
        _b1099G = False
        _b1099Int = False
        _b1099Ltc = False
        _b1099Misc = False
        _b1099Nec = False
        _b1099Msa = False
        _b1099Oid = False
        _b1099Patr = False
        _b1099Q = False
        _b1099R = False
        _b1099S = False
        _b3921 = False
        _b3922 = False
        _b5498 = False
        _b5498Esa = False
        _b5498Msa = False
    End Sub

    ''' <summary>
    ''' Runs CollectingRecipients on every edit, except while the box holds the placeholder prompt,
    ''' then searches the list chosen by optTop (payees) or optBottom (printed).
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
        Dim objSearch As New LanraNix.TaxSoftware.ViewModel.PrintTaxForms()
        If txtSearch.Text = objSearch.SearchRecipient Then
            Exit Sub
        End If
        CollectingRecipients()
        If optTop.Checked Then
            For i As Integer = 0 To lstPayees.Items.Count - 1
                If lstPayees.Items(i).ToString.ToLower.Contains(txtSearch.Text.Trim.ToLower) Then
                End If
            Next
            Dim len As Integer = txtSearch.Text.Length
            If lstPayees.SelectedIndex <> -1 Then
                Dim selectedText As String = lstPayees.SelectedItem.ToString
                ' The selection is cleared unless the selected item starts with the typed text,
                ' ignoring case: typing "sm" keeps "Smith" selected but clears "Jones". The length
                ' test comes first, so a shorter item cannot make Substring throw. The untrimmed
                ' length is used, so a trailing space must also match.
                If selectedText.Length < len OrElse selectedText.Substring(0, len).ToLower <> txtSearch.Text.Substring(0, len).ToLower Then
                    lstPayees.SelectedIndex = -1
                End If
            End If
        ElseIf optBottom.Checked Then
            For i As Integer = 0 To lstPrinted.Items.Count - 1
                If lstPrinted.Items(i).ToString.ToLower.Contains(txtSearch.Text.Trim.ToLower) Then
                End If
            Next
            Dim len As Integer = txtSearch.Text.Length
            If lstPrinted.SelectedIndex <> -1 Then
                Dim selectedText As String = lstPrinted.SelectedItem.ToString
                If selectedText.Length < len OrElse selectedText.Substring(0, len).ToLower <> txtSearch.Text.Substring(0, len).ToLower Then
                    lstPrinted.SelectedIndex = -1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the placeholder prompt back when the box is blank after trimming, then selects all of
    ''' the text so typing replaces the prompt.
    ''' </summary>
    Private Sub txtSearch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.Enter
        If Trim(txtSearch.Text) = "" Then
            txtSearch.Text = _vm.SearchRecipient
        End If
        txtSearch.SelectionStart = 0
        txtSearch.SelectionLength = Len(txtSearch.Text)
    End Sub

    Private Sub txtSearch_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.Leave
        ' Only an exactly empty box gets the prompt back on leaving; text made only of spaces is
        ' kept.
        If txtSearch.Text = "" Then
            txtSearch.Text = _vm.SearchRecipient
        End If
    End Sub

    ''' <summary>
    ''' Selecting all of the text on click lets a new threshold overwrite the old one in a single
    ''' entry.
    ''' </summary>
    Private Sub txtThreshold_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtThreshold.Click
        Me.txtThreshold.SelectionStart = 0
        Me.txtThreshold.SelectionLength = Len(Me.txtThreshold.Text)
    End Sub

    Private Sub txtThreshold_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtThreshold.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        ' Backspace (8) and tab (9) pass through unchanged, and digit keys pass as typed. Any
        ' other key is turned into character 0 and marked handled, so letters, signs and decimal
        ' points never reach the box.
        Select Case KeyAscii
            Case 8, 9
            Case 48 To 57 '0 thru 9 allowed
            Case Else
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides both recipient lists and their labels together, so the two lists are never
    ''' shown apart.
    ''' </summary>
    Private Sub DiplayRecipientList(ByRef bEnable As Boolean)
        lstPayees.Visible = bEnable
        lstPrinted.Visible = bEnable
        lblTopList.Visible = bEnable
        lblBottomList.Visible = bEnable
    End Sub

    Private Sub TruncateSsn(ByRef bEnable As Boolean)
        ' The "No" truncation option is checked on every call, even when the frame is being shown,
        ' so SSN truncation always restarts as off.
        optNo.Checked = True
        FraSSN.Enabled = bEnable
        FraSSN.Visible = bEnable
    End Sub

    ''' <summary>
    ''' chkBB and optB2 are always hidden, and only chkB2's visibility follows the flag. chkB2 is
    ''' also moved to fixed coordinates and unchecked, so any earlier B2 choice is cleared.
    ''' </summary>
    Private Sub BonusMisc(ByRef bEnable As Boolean)
        chkBB.Visible = False
        chkB2.Visible = bEnable
        optB2.Visible = False
        optB2.Left = 84
        chkB2.Left = 14
        chkB2.Top = 81
        chkB2.CheckState = System.Windows.Forms.CheckState.Unchecked
        optB2.Checked = False
    End Sub
    ''' <summary>
    ''' Switches the copy area between ACA mode (orientation frame, continuation box and copy
    ''' options A to C) and standard mode (the six copy checkboxes); the two sets are shown
    ''' exclusively. The orientation options and the continuation box are cleared on every call.
    ''' </summary>
    Private Sub FormatAca(ByRef bEnable As Boolean)
        fraOrientation.Visible = bEnable
        optLandscape.Checked = False
        optLandscape.Visible = bEnable
        optPortrait.Checked = False
        optPortrait.Visible = bEnable
        chkContinuation.CheckState = CheckState.Unchecked
        chkContinuation.Visible = bEnable
        optA.Visible = bEnable
        optB.Visible = bEnable
        optC.Visible = bEnable
        chkA.Visible = Not bEnable
        chkB.Visible = Not bEnable
        chkC.Visible = Not bEnable
        chkD.Visible = Not bEnable
        chk1.Visible = Not bEnable
        chk2.Visible = Not bEnable
    End Sub
    ''' <summary>
    ''' Like FormatAca for the copy area, but it also hides optD, opt1, opt2 and optB2 in both modes
    ''' and leaves the orientation and continuation controls untouched.
    ''' </summary>
    Private Sub CopySelectionForAca(ByRef bEnable As Boolean)
        optA.Visible = bEnable
        optB.Visible = bEnable
        optC.Visible = bEnable
        optD.Visible = False
        opt1.Visible = False
        opt2.Visible = False
        optB2.Visible = False
        chkA.Visible = Not bEnable
        chkB.Visible = Not bEnable
        chkC.Visible = Not bEnable
        chkD.Visible = Not bEnable
        chk1.Visible = Not bEnable
        chk2.Visible = Not bEnable
    End Sub
#End Region

#Region "For 1096 Options/ Bigger SCreen"
    ''' <summary>
    ''' Lays the 1096 summary fields out at fixed positions in a taller frame: each label sits 14
    ''' units above its field and each pair about 30 units below the last. The state combo at 232
    ''' still fits inside the 258 height, so moving one control may need the others and the frame
    ''' height changed too.
    ''' </summary>
    Private Sub Fra1096Expand()
        fra96Info.Height = 258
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

#End Region

End Class
