' Drives the copy and form selection controls of a tax form print screen. Choosing a form in
' cboTaxForm checks the matching form option button and stores its data table name in
' _taxFormTable. It may also open test-print and e-file message windows, then relabels the copies
' and refreshes the lists, alignment and layout. Each copy option button copies its state into a
' paired checkbox. The form buttons checked earlier then decide whether the instructions and total
' checkboxes appear, whether ACA copies are exclusive and whether SSNs are truncated. So the form
' must be chosen before the copies for these rules to apply.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Class TaxPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the four lettered copies and disables the two numbered extra copies, changing
    ''' checkboxes and option buttons together. The captions of copies 1 and 2 are still refreshed
    ''' from a new PrintTaxForms, so they read correctly once ExtraCopies enables them.
    ''' </summary>
    Public Sub BasicCopies()
        Dim objMsgs As New PrintTaxForms
        chkA.Enabled = True
        chkB.Enabled = True
        chkC.Enabled = True
        chkD.Enabled = True
        chk1.Enabled = False
        chk2.Enabled = False
        chk1.Text = objMsgs.Copy1
        chk2.Text = objMsgs.Copy2

        optA.Enabled = True
        optB.Enabled = True
        optC.Enabled = True
        optD.Enabled = True
        opt1.Enabled = False
        opt2.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables only the numbered copies 1 and 2 and leaves the lettered copies as they were, so it
    ''' adds to what BasicCopies set rather than replacing it.
    ''' </summary>
    Public Sub ExtraCopies()
        Dim objMsgs As New PrintTaxForms

        chk1.Enabled = True
        chk2.Enabled = True
        opt1.Enabled = True
        opt2.Enabled = True

        chk1.Text = objMsgs.Copy1
        chk2.Text = objMsgs.Copy2

        ' chkB2 is hidden whenever extra copies are turned on, and its option button optB2 is not
        ' touched here.
        chkB2.Visible = False
    End Sub

    ''' <summary>
    ''' Clears every copy checkbox, then every copy option button. Unchecking a checked option
    ''' button raises its CheckedChanged handler below, which also clears landscape, the total and
    ''' the instructions settings.
    ''' </summary>
    Public Sub UnchkCopies()
        chkA.CheckState = CheckState.Unchecked
        chkB.CheckState = CheckState.Unchecked
        chkC.CheckState = CheckState.Unchecked
        chkD.CheckState = CheckState.Unchecked
        chk1.CheckState = CheckState.Unchecked
        chk2.CheckState = CheckState.Unchecked

        optA.Checked = False
        optB.Checked = False
        optC.Checked = False
        optD.Checked = False
        opt1.Checked = False
        opt2.Checked = False
        ' The option buttons are hidden only after they are unchecked, so the handlers above run
        ' while the buttons are still visible; they stay hidden until other code shows them.
        optA.Visible = False
        optB.Visible = False
        optC.Visible = False
        optD.Visible = False
        opt1.Visible = False
        opt2.Visible = False
    End Sub

    ''' <summary>
    ''' Opens at most one RollOverMsg and one EfileMsg, each checked against Application.OpenForms,
    ''' so calling this on every form change does not stack duplicate windows. Both are placed just
    ''' past the right edge of this form.
    ''' </summary>
    Private Sub CheckDisplayTestPrint()
        Dim objMsgs As New PrintTaxForms
        ' The roll-over window appears only when test printing is on; the e-file window below does
        ' not depend on this test.
        If _testPrint.CheckTestPrint =
           True _
           AndAlso (Application.OpenForms().OfType(Of RollOverMsg).Count = 0) Then
            ' RollOverMsg is reused as a test-print notice: the e-file picture and panel are
            ' hidden and the test-print picture is shown in their place.
            Dim r As New RollOverMsg
            With r
                .Text = objMsgs.TestPrintTitle
                .picEfileMsg.Visible = False
                .pnlEfileACAmsg.Visible = False
                .picTestPrint.Visible = True
                .picTestPrint.Left = 2
                .cmdClose.Text = "Close"
                .cmdOK.Visible = False
                .Size = New System.Drawing.Size(460, 260)
            End With
            r.Show()
            ' Left is set after Show, placing the window one pixel beyond this form's width.
            r.Left = (Me.Width + 1)
        End If

        If (Application.OpenForms().OfType(Of EfileMsg).Count = 0) Then
            Dim frm As New EfileMsg

            With frm
                .StartPosition = FormStartPosition.Manual
                .Left = (Me.Width + 1)
                ' Top stacks the e-file window below the roll-over window. If one is open its
                ' height is used, otherwise the VB default instance of RollOverMsg is used; e.g.
                ' an open roll-over sized 460 by 260 gives Top = 261.
                Dim shownMsg As RollOverMsg = Application.OpenForms().OfType(Of RollOverMsg).FirstOrDefault()
                .Top = (If(shownMsg IsNot Nothing, shownMsg.Height, RollOverMsg.Height) + 1)
                ' Sharing this form's MdiParent keeps the message inside the same MDI container.
                .MdiParent = Me.MdiParent
            End With

            ' The software version picks which panel is shown, and the height is set to fit it:
            ' 175 with Panel2, 185 with Panel1.
            If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.ZERO_WASOF Then
                frm.Panel2.Visible = True
                frm.Height = 175
            Else
                frm.Panel1.Visible = True
                frm.Height = 185
            End If

            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the chosen tax form changes and rebuilds the screen for it. It returns at once
    ''' if no payer is chosen yet, that is, while txtCompList still shows the view model's payer
    ''' prompt.
    ''' </summary>
    Private Sub cboTaxForm_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTaxForm.SelectedValueChanged
        'If No payer is selected and tax form is selected
        If txtCompList.Text = _vm.SelectPayer Then
            ' Without a payer the combo is put back to its prompt and the frames are disabled, so
            ' no copy or form choices can be made.
            Me.cboTaxForm.Text = _vm.SelectTaxForm
            EnableFrames(False)
            Return
        Else
            EnableFrames(True)
        End If

        ' Message windows are skipped for continuation printing.
        If chkContinuation.Checked = False Then
            CheckDisplayTestPrint()
        End If

        lstPayees.Enabled = True

        ' The combo text is compared with each form type's enum description, and the first match
        ' wins. Text that matches nothing leaves the option buttons, opt1096 and _taxFormTable as
        ' they were, as do W2, W3, W2C and W3C, which only check their button.
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2) Then
            optW2.Checked = True
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W3) Then
            optW3.Checked = True
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2C) Then
            optW2C.Checked = True
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W3C) Then
            optW3C.Checked = True
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099A) Then
            ' The 1099, 1098, 3921, 3922, 5498 and W2G branches all enable the 1096 option and
            ' name the form's own data table.
            opt99A.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099A"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099B) Then
            opt99B.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099B"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099C) Then
            opt99C.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099C"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099CAP) Then
            opt99CAP.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Cap"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099DIV) Then
            opt99DIV.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Div"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099G) Then
            opt99G.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099G"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099INT) Then
            opt99INT.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Int"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099LTC) Then
            opt99LTC.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Ltc"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099MISC) Then
            opt99MISC.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Misc"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099NEC) Then
            opt99NEC.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Nec"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099OID) Then
            opt99OID.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Oid"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099PATR) Then
            opt99PATR.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Patr"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099Q) Then
            opt99Q.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Q"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099R) Then
            opt99R.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099R"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099S) Then
            opt99S.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099S"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099SA) Then
            opt99MSA.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1099Sa"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._3921) Then
            opt3921.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData3921"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._3922) Then
            opt3922.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData3922"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._5498) Then
            opt5498.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData5498"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._5498ESA) Then
            opt5498ESA.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData5498Esa"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._5498SA) Then
            opt5498MSA.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData5498Sa"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2G) Then
            optW2G.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormDataW2G"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1098) Then
            opt98.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1098"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1098E) Then
            opt98E.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1098E"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1098T) Then
            opt98T.Checked = True
            opt1096.Enabled = True
            _taxFormTable = "IrsFormData1098T"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1095B) Then
            ' ACA forms disable the 1096 option. The 1094B and 1094C branches below set no table
            ' name, so _taxFormTable keeps its previous value for them.
            opt1095B.Checked = True
            opt1096.Enabled = False
            _taxFormTable = "IrsFormData1095B"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1095C) Then
            opt1095C.Checked = True
            opt1096.Enabled = False
            _taxFormTable = "IrsFormData1095C"
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094B) Then
            opt1094B.Checked = True
            opt1096.Enabled = False
        ElseIf cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094C) Then
            opt1094C.Checked = True
            opt1096.Enabled = False
        End If

        ' The label print routine is chosen from the window caption rather than from the form
        ' selected.
        If Me.Text.Contains("ACA") Then
            LabelPrintAca()
        Else
            LabelPrintTfp()
        End If
        ' The labels' prompts stand only in the edit texts: the chosen payer is shown again, so the
        ' screen keeps it when it is activated again (under Mono after every dialog).
        If cboPayer.SelectedIndex > 0 Then cboPayer.Text = cboPayer.GetItemText(cboPayer.SelectedItem) : txtCompList.Text = cboPayer.Text

        ' Show Copy IRS, employee and State n Local instead of Copy A, Copy B etc. wherever applicable
        If Me.Text.Contains("ACA") OrElse
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1095B) OrElse
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1095C) _
           OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094B) OrElse
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094C) Then

            ' For ACA captions or forms, copies A to C are relabelled as IRS, employee and
            ' employer copies.
            optA.Text = _vm.CopyIrs
            optB.Text = _vm.CopyEmployee
            optC.Text = _vm.CopyEmployer

            CopySelectionForAca(True)
        ElseIf cboTaxForm.Text <> EnumUtil.GetEnumDescription(Enums.IrsFormType._1095B) AndAlso
               cboTaxForm.Text <> EnumUtil.GetEnumDescription(Enums.IrsFormType._1095C) AndAlso
               cboTaxForm.Text <> EnumUtil.GetEnumDescription(Enums.IrsFormType._1094B) AndAlso
               cboTaxForm.Text <> EnumUtil.GetEnumDescription(Enums.IrsFormType._1094C) Then
            ' This ElseIf holds whenever the first test fails, so every non-ACA case turns off the
            ' ACA copy selection.
            CopySelectionForAca(False)
        End If

        ' The refresh order is listboxes, then alignment, then twips. The printed count is read
        ' from lstPrinted only after ResetListboxes has run, and SetupTaxPrintUi comes last.
        ResetListboxes()

        DisplayFormAlignment()

        CalculateTwip()
        ' The item count is converted implicitly to text.
        txtPrinted.Text = lstPrinted.Items.Count
        SetupTaxPrintUi()
    End Sub

    ''' <summary>
    ''' Copies optA's state into chkA. For ACA forms it also makes copy A exclusive and forces
    ''' landscape. Whatever the form, it ends by showing the full SSN.
    ''' </summary>
    Private Sub optA_CheckedChanged(sender As Object, e As EventArgs) Handles optA.CheckedChanged
        ' Resetting the setting
        optLandscape.Checked = False

        ' sender is typed Object, so .checked is resolved late, at run time.
        If sender.checked Then
            chkA.CheckState = CheckState.Checked
        Else
            chkA.CheckState = CheckState.Unchecked
        End If

        ' FormatAca follows whether any ACA form button is checked, whether optA is being checked
        ' or unchecked.
        If opt1095B.Checked = True Or opt1095C.Checked = True OrElse
           opt1094B.Checked = True OrElse opt1094C.Checked = True Then
            FormatAca(True)
        Else
            FormatAca(False)
        End If

        If (opt1095B.Checked = True OrElse opt1095C.Checked = True OrElse
            opt1094B.Checked = True OrElse opt1094C.Checked = True) Then
            ' ACA copies are exclusive: only chkA stays checked. Portrait is locked out while A is
            ' chosen and enabled again once it is unchecked.
            If sender.checked Then
                chkA.CheckState = CheckState.Checked
                chkB.CheckState = CheckState.Unchecked
                chkC.CheckState = CheckState.Unchecked
                optLandscape.Checked = True
                'USA-118 only allow the Landscape printing, so disable the Portrait option
                optPortrait.Enabled = False
                fraOrientation.Visible = True
            Else
                optPortrait.Enabled = True
            End If
        End If
        TruncateSsn(False)
    End Sub

    ''' <summary>
    ''' Copies optB's state into chkB. The instructions and total checkboxes are hidden and cleared
    ''' first, then shown again only where the form and printer allow.
    ''' </summary>
    Private Sub optB_CheckedChanged(sender As Object, e As EventArgs) Handles optB.CheckedChanged
        ' Resetting the setting
        optLandscape.Checked = False
        chkPrintInstructions.Visible = False
        chkPrintInstructions.CheckState = CheckState.Unchecked

        chkTotal.Visible = False
        chkTotal.CheckState = CheckState.Unchecked

        If sender.Checked Then
            chkB.CheckState = CheckState.Checked
        Else
            chkB.CheckState = CheckState.Unchecked
        End If

        ' On a laser printer, copy B shows the instructions for any form; the W2 and 1099R test
        ' below adds the copy C case for those two forms.
        If optLaser.Checked = True And optB.Checked = True Then
            chkPrintInstructions.Visible = True
        End If

        ' Instructions available for W2 and 1099R forms //  USA-1279
        If (cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2) Or
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099R)) AndAlso optLaser.Checked = True AndAlso (optC.Checked = True Or
           optB.Checked = True) Then
            chkPrintInstructions.Visible = True
        End If

        ' No instructions for 1094b form // USA-1280
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094B) Then
            ' The 1094 forms hide the instructions again even if the earlier tests showed them.
            chkPrintInstructions.Visible = False
        End If

        ' No instructions for 1094c form // USA-1280
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1094C) Then
            chkPrintInstructions.Visible = False
        End If

        ' If selected form is 1095B or 1095C or 1094B or 1094C
        If (opt1095B.Checked = True Or opt1095C.Checked = True Or opt1094B.Checked = True Or opt1094C.Checked = True) Then
            ' As with copy A, checking B on an ACA form leaves chkB as the only checked copy.
            If sender.Checked Then
                chkA.CheckState = CheckState.Unchecked
                chkB.CheckState = CheckState.Checked
                chkC.CheckState = CheckState.Unchecked
                fraOrientation.Visible = True
            Else
                chkB.CheckState = CheckState.Unchecked
            End If
        End If

        ' Activate the label formating when selected form is 1095B or 1095C
        If (opt1095B.Checked = True Or opt1095C.Checked = True) Then
            ' FormatAca is only switched on here for 1095B and 1095C; it is never switched off in
            ' this handler.
            FormatAca(True)
        End If

        ' Truncate SSN/TIN for Employee only for all the forms except Record & Data sheet
        If optB.Checked Then
            ' Pattern for a Standard 1099 Form
            If opt1095B.Checked = True OrElse
               opt1095C.Checked = True OrElse opt98.Checked = True OrElse opt98E.Checked = True OrElse opt98T.Checked = True _
               OrElse
               opt99A.Checked = True OrElse opt99B.Checked = True OrElse opt99C.Checked = True OrElse opt99CAP.Checked = True OrElse
               opt99DIV.Checked = True OrElse opt99G.Checked = True OrElse opt99INT.Checked = True OrElse opt99LTC.Checked = True OrElse
               opt99MISC.Checked = True OrElse opt99NEC.Checked = True OrElse opt99MSA.Checked = True OrElse opt99OID.Checked = True OrElse
               opt99PATR.Checked = True OrElse opt99Q.Checked = True OrElse opt99R.Checked = True OrElse opt99S.Checked = True OrElse
               opt5498.Checked = True OrElse opt5498ESA.Checked = True OrElse opt5498MSA.Checked = True Then

                TruncateSsn(True)
                Exit Sub
            End If

            Exit Sub
        Else
            TruncateSsn(False)
        End If
    End Sub

    ''' <summary>
    ''' Runs when copy C's checkbox changes, including when optC sets it. It recomputes the
    ''' instructions and total visibility from the printer, the form and the other copy boxes.
    ''' </summary>
    Private Sub chkC_CheckedChanged(sender As Object, e As EventArgs) Handles chkC.CheckedChanged
        ' W2OtherFormats runs first, before any of the visibility rules below.
        W2OtherFormats()

        If optLaser.Checked Then
            If chkC.CheckState = CheckState.Checked Then
                ' Only Instructions available for W2G form
                If cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2G) Then
                    chkPrintInstructions.Visible = True
                Else
                    chkPrintInstructions.Visible = False
                    chkPrintInstructions.CheckState = CheckState.Unchecked
                End If
            Else
                chkPrintInstructions.Visible = False
                chkPrintInstructions.CheckState = CheckState.Unchecked
            End If
        End If

        ' Active only for 1099LTC, 1099R and W2 forms
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType.W2) OrElse
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099LTC) OrElse
           cboTaxForm.Text = EnumUtil.GetEnumDescription(Enums.IrsFormType._1099R) Then
            ' For W2, 1099LTC and 1099R, copy B or C shows the instructions, and only clearing
            ' both hides and unchecks them.
            If optLaser.Checked Then
                If chkC.CheckState = CheckState.Checked OrElse chkB.CheckState = CheckState.Checked Then
                    chkPrintInstructions.Visible = True
                Else
                    If chkC.CheckState = CheckState.Unchecked AndAlso
                        chkB.CheckState = CheckState.Unchecked Then
                        chkPrintInstructions.Visible = False
                        chkPrintInstructions.CheckState = CheckState.Unchecked
                    End If
                End If
            End If
        End If

        ' Copy C shows the total for forms outside the list. For listed forms the total is hidden
        ' unless copy D is also checked, in which case the handler exits and keeps the total as
        ' optD left it.
        If chkC.CheckState = CheckState.Checked Then
            'don't show "Total" except between the columns.
            If (Not optW2.Checked AndAlso Not opt99R.Checked AndAlso Not opt99LTC.Checked AndAlso Not opt3921.Checked AndAlso Not optW2G.Checked AndAlso Not opt1095B.Checked AndAlso Not opt1095C.Checked) Then
                chkTotal.Visible = True
            Else
                If chkD.CheckState = CheckState.Unchecked Then
                    chkTotal.Visible = False
                    chkTotal.CheckState = CheckState.Unchecked
                Else
                    Exit Sub
                End If
            End If
        Else
            If chkD.CheckState = CheckState.Unchecked Then
                chkTotal.Visible = False
                chkTotal.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies optC's state into chkC. Setting chkC raises chkC_CheckedChanged before the total and
    ''' SSN rules below run, so both handlers shape the total.
    ''' </summary>
    Private Sub optC_CheckedChanged(sender As Object, e As EventArgs) Handles optC.CheckedChanged
        optLandscape.Checked = False

        If sender.Checked Then
            chkC.CheckState = CheckState.Checked
            'don't show "Total" except between the columns.
            If (Not optW2.Checked AndAlso Not opt99R.Checked AndAlso Not opt99LTC.Checked AndAlso Not opt3921.Checked AndAlso Not optW2G.Checked AndAlso Not opt1095B.Checked AndAlso Not opt1095C.Checked) Then
                ' This is the same list of forms as in chkC_CheckedChanged; forms in it get their
                ' total from copy D instead.
                chkTotal.Visible = True

            End If

            ' For copy C, only 1099R truncates the SSN; every other form shows it in full.
            If opt99R.Checked = True Then
                TruncateSsn(True)

            Else
                TruncateSsn(False)

            End If
        Else
            ' Unchecking C hides and clears the total whatever the form, even if copy D had shown
            ' it.
            chkC.CheckState = CheckState.Unchecked
            chkTotal.Visible = False
            chkTotal.CheckState = CheckState.Unchecked
        End If

        If (opt1095B.Checked = True OrElse opt1095C.Checked = True OrElse
            opt1094B.Checked = True OrElse opt1094C.Checked = True) Then

            ' ACA forms keep chkC as the only checked copy while C is chosen.
            If sender.Checked Then
                chkA.CheckState = CheckState.Unchecked
                chkB.CheckState = CheckState.Unchecked
                chkC.CheckState = CheckState.Checked

            Else
                chkC.CheckState = CheckState.Unchecked
            End If
        End If

        ' As with copy B, FormatAca is only switched on here for 1095B and 1095C.
        If (opt1095B.Checked = True Or opt1095C.Checked = True) Then
            FormatAca(True)
        End If
    End Sub

    ''' <summary>
    ''' Copies optB2's state into chkB2. Checking it hides and clears the total and truncates the
    ''' SSN; unchecking it restores neither.
    ''' </summary>
    Private Sub optB2_CheckedChanged(sender As Object, e As EventArgs) Handles optB2.CheckedChanged
        If sender.Checked Then
            chkB2.CheckState = CheckState.Checked
            chkTotal.CheckState = CheckState.Unchecked
            chkTotal.Visible = False
            chkTotal.CheckState = CheckState.Unchecked

            TruncateSsn(True)
        Else
            chkB2.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Copies optD's state into chkD. For W2, 1099R, 1099LTC, 3921 and W2G, which are the forms
    ''' copy C excludes from the total, copy D shows the total when checked and hides it when
    ''' unchecked. Other forms leave the total untouched here.
    ''' </summary>
    Private Sub optD_CheckedChanged(sender As Object, e As EventArgs) Handles optD.CheckedChanged
        If sender.Checked Then
            chkD.CheckState = CheckState.Checked

            'don't show "Total" except between the columns.
            If (optW2.Checked OrElse
                opt99R.Checked OrElse
                opt99LTC.Checked OrElse
                opt3921.Checked OrElse
                optW2G.Checked) Then

                chkTotal.Visible = True

            End If
        Else
            ' The total is hidden but not unchecked here. chkC_CheckedChanged clears it only when
            ' chkC changes while D is unchecked.
            chkD.CheckState = CheckState.Unchecked

            'don't show "Total" except between the columns
            If (optW2.Checked OrElse
                opt99R.Checked OrElse
                opt99LTC.Checked OrElse
                opt3921.Checked OrElse
                optW2G.Checked) Then

                chkTotal.Visible = False

            End If
        End If
    End Sub

End Class
