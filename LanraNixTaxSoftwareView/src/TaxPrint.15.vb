' Reconfigures the print dialog whenever a tax-form option or a print-style option (portrait,
' landscape, laser, preprinted) changes state. Each form handler follows one pattern: reset the
' tax flags and set its own, run the copy and format helpers, pick a forms-per-page layout,
' pre-check copy A on preprinted stock, set the shared StrFormLink and the e-file box, then call
' cboPayer_SelectedValueChanged directly so payer-dependent lists rebuild for the new form. The
' laser and preprinted handlers later read cboTaxForm.Text and opt1096 as left by the form
' handlers. Because several handlers set Checked on other radio buttons, one click can set off a
' nested chain of these handlers.
Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the dialog for W-3: the copy boxes are disabled, the full SSN is kept, and the payee
    ''' and printed lists are re-enabled.
    ''' </summary>
    Private Sub optW3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optW3.CheckedChanged
        ' eventSender is late-bound (Object.Checked). The handler also fires when the option is
        ' deselected, and that case is ignored here.
        If eventSender.Checked Then

            cboTaxForm.Text = "W-3"

            BonusMisc(False)


            Off1099()
            Off98()
            Frm1099Format()

            opt3Up.Enabled = False
            opt1096.CheckState = CheckState.Unchecked
            UnchkCopies()
            BasicCopies()
            ' EnabledCopies(False) runs after UnchkCopies and BasicCopies, so the basic copy set
            ' stays selected but locked for W-3.
            EnabledCopies(False)
            TruncateSsn(False)

            fraPrinting.Enabled = True
            optPreprinted.Enabled = True
            ' optPreprinted is checked before chkA, so any copy reset its own handler makes
            ' happens first and chkA still ends up checked.
            optPreprinted.Checked = True

            chkA.Enabled = True
            chkA.CheckState = CheckState.Checked
            optA.Enabled = True
            optA.Checked = True
            ' optW3 is already checked at this point. Assigning the same value raises no second
            ' CheckedChanged, so this does not recurse.
            optW3.Checked = True
            DiplayRecipientList(True)

            lbSort.Visible = True
            cboSort.Visible = False


            ' StrFormLink is shared form state. It is assigned before the payer handler runs so
            ' that handler sees the new form.
            StrFormLink = "W3"
            chkEfile.CheckState = CheckState.Checked
            ' Calls the payer handler as if the selection changed, with cboPayer as sender and
            ' blank event args, to refresh data for the new form.
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            lstPayees.Enabled = True
            lstPrinted.Enabled = True

            chkSecondForm.Visible = False
            DisplayPrintTotalBox()
            EnableAlignment(True)
            fraYear.Visible = False
            fraYearW2C.Visible = False
            FormatAca(False)


        End If
    End Sub
    ''' <summary>
    ''' Sets up 1099-INT: copies enabled, SSN truncation on, 2-up layout forced with 3-up disabled,
    ''' and e-file checked.
    ''' </summary>
    Private Sub opt99INT_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99INT.CheckedChanged

        ' Runs before the Checked test, so opt1096 is also cleared when this option is being
        ' deselected in favour of another form.
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Int = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            ' opt1096 was cleared at the top, so the Unchecked branch is taken unless one of the
            ' helper calls above checks the box again.
            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = False
                opt2Up.Enabled = True
                opt2Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            ' Copy D is disabled for this form. Not every 1099 handler here does this (1099-R and
            ' 1099-LTC leave chkD alone).
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            ' If optPreprinted was not already checked, its handler runs at this point, after chkA
            ' was set, and runs its own UnchkCopies and chkA reset.
            optPreprinted.Checked = True
            StrFormLink = "1099INT"
            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as 1099-INT, except that 3-up is enabled and checked, e-file is left unchecked,
    ''' and chkD is not disabled.
    ''' </summary>
    Private Sub opt99LTC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99LTC.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Ltc = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099LTC"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sets up 1099-MISC. cboTaxForm.Text is set to the enum description first because
    ''' optLaser_CheckedChanged compares against that same description to choose the bonus layout.
    ''' </summary>
    Private Sub opt99MISC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99MISC.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1099MISC])
            ResetTaxBoolean()
            _b1099Misc = True

            StrFormLink = "1099MISC"

            EnabledCopies(True)
            TruncateSsn(True)     'must be after EnabledCopies()
            Off98()
            OffW2()
            Frm1099Format()

            ' 2-up is chosen before the copy branch, so the layout is set whichever way opt1096
            ' stands.
            opt3Up.Enabled = False
            opt2Up.Enabled = True
            opt2Up.Checked = True

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                ' ExtraCopies is added only when opt1096 is clear. When it is checked, every copy
                ' box is simply unchecked.
                ExtraCopies()
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True

            ' Decides from the current print style. For example, with laser chosen this is
            ' BonusMisc(True), and with preprinted it is BonusMisc(False). optLaser_CheckedChanged
            ' applies the same rule when the style changes later.
            If optLaser.Checked Then
                BonusMisc(True)
            Else
                BonusMisc(False)
            End If

            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the 1099-MISC handler, with the 1099-NEC description written to cboTaxForm so
    ''' the laser handler's MISC-or-NEC test matches.
    ''' </summary>
    Private Sub opt99Nec_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99NEC.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1099NEC])
            ResetTaxBoolean()
            _b1099Nec = True

            StrFormLink = "1099NEC"

            EnabledCopies(True)
            TruncateSsn(True)     'must be after EnabledCopies()
            Off98()
            OffW2()
            Frm1099Format()

            opt3Up.Enabled = False
            opt2Up.Enabled = True
            opt2Up.Checked = True

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                ExtraCopies()
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True

            If optLaser.Checked Then
                BonusMisc(True)
            Else
                BonusMisc(False)
            End If

            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Like 1099-LTC: 3-up enabled and checked, e-file unchecked, and chkD disabled. chkSecondForm
    ''' visibility is left unchanged here.
    ''' </summary>
    Private Sub opt99MSA_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99MSA.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Msa = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099MSA"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Like 1099-INT (2-up forced, 3-up disabled), but e-file is left unchecked.
    ''' </summary>
    Private Sub opt99OID_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99OID.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Oid = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            opt2Up.Enabled = True
            opt2Up.Checked = True
            opt3Up.Enabled = False

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099OID"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same settings as 1099-MSA, apart from the flag and StrFormLink value.
    ''' </summary>
    Private Sub opt99PATR_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99PATR.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Patr = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099PATR"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same settings as 1099-MSA, apart from the flag and StrFormLink value.
    ''' </summary>
    Private Sub opt99Q_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99Q.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099Q = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099Q"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' 2-up forced with e-file checked. Unlike most 1099 handlers here, chkD and optD keep their
    ''' enabled state.
    ''' </summary>
    Private Sub opt99R_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99R.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099R = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()
            opt2Up.Enabled = True
            opt2Up.Checked = True
            opt3Up.Enabled = False

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099R"
            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' 3-up enabled and checked with e-file checked, and chkD disabled. chkSecondForm visibility is
    ''' left unchanged.
    ''' </summary>
    Private Sub opt99S_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt99S.CheckedChanged
        opt1096.CheckState = CheckState.Unchecked
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b1099S = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(True)
            Off98()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099S"
            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            FormatAca(False)
            fraPage1094C.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sets up W-2G with Off1099 and OffW2 rather than Off98. opt1096 is not cleared here, so the
    ''' copy branch below follows whatever state that box already has.
    ''' </summary>
    Private Sub optW2G_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optW2G.CheckedChanged
        If eventSender.Checked Then

            ResetTaxBoolean()
            _bW2G = True
            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(False)

            Off1099()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                ExtraCopies()
                ' 2-up is enabled but not checked, so the layout radio keeps its previous
                ' selection if that is still enabled.
                opt3Up.Enabled = False
                opt2Up.Enabled = True
            ElseIf opt1096.CheckState = CheckState.Checked Then
                UnchkCopies()
            End If

            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "W2G"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            FormatAca(False)
        End If
    End Sub
    ''' <summary>
    ''' Sets up W-2. FrmW2Format is used instead of Frm1099Format, opt1096 is cleared and its info
    ''' frame and the year frames are hidden.
    ''' </summary>
    Private Sub optW2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optW2.CheckedChanged
        If eventSender.Checked Then
            cboTaxForm.Text = "W-2"
            ResetTaxBoolean()
            cboState.Visible = False
            EnabledCopies(True)
            opt1096.CheckState = CheckState.Unchecked
            fra96Info.Visible = False
            fraYear.Visible = False
            fraYearW2C.Visible = False
            BonusMisc(False)
            TruncateSsn(False)
            Off1099()
            Off98()
            FrmW2Format()

            ' The copy set is rebuilt unconditionally because opt1096 was cleared above.
            UnchkCopies()
            BasicCopies()
            ExtraCopies()
            ' 3-up is offered, but the layout defaults to 2-up.
            opt3Up.Enabled = True
            opt2Up.Checked = True
            optW2.Checked = True
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True

            StrFormLink = "W2"

            chkEfile.CheckState = CheckState.Checked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            ' The void option does not apply to W-2, so it is hidden and cleared so a stale check
            ' cannot carry over.
            chkVoid.Visible = False
            chkVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' The select-all button caption comes from the view model's recipients text.
            cmdSelectAll.Text = _vm.SelectAllRecipients
            FormatAca(False)

        End If
    End Sub
    ''' <summary>
    ''' Sets up W-2C: only preprinted stock in 2-up layout is allowed, and the year list is rebuilt
    ''' from the company's tax years.
    ''' </summary>
    Private Sub optW2C_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optW2C.CheckedChanged
        If eventSender.Checked Then
            ResetTaxBoolean()
            cboState.Visible = False

            fraYearW2C.Visible = True

            EnabledCopies(True)
            BonusMisc(False)
            TruncateSsn(False)
            Off1099()
            Off98()

            ' 2-up is checked before the other layouts are disabled, so a disabled option cannot
            ' remain selected.
            opt2Up.Checked = True
            opt2Up.Enabled = False
            opt3Up.Enabled = False
            opt4Horiz.Enabled = False
            opt4Vert.Enabled = False

            UnchkCopies()
            fra96Info.Visible = False
            fraYear.Visible = False
            opt1096.CheckState = CheckState.Unchecked
            optW2C.Checked = True
            optPreprinted.Enabled = True
            optPreprinted.Checked = True
            ' Laser is disabled and then unchecked further down, which leaves preprinted as the
            ' only print style.
            optLaser.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True

            optLaser.Checked = False
            StrFormLink = "W2C"
            chkEfile.CheckState = CheckState.Unchecked
            cboPayer_SelectedValueChanged(cboPayer, New System.EventArgs())
            chkSecondForm.Visible = False
            DisplayPrintTotalBox()
            EnableAlignment(True)
            FormatAca(False)
            ' txtCompID.Text must convert to Integer. CInt raises InvalidCastException on empty or
            ' non-numeric text.
            _vmw2C.RetrieveTaxYear(CInt(txtCompID.Text), 0)
            ' Runs after RetrieveTaxYear so the year list is built once the years for the current
            ' company have been requested.
            YearListW2C()
        End If
    End Sub
    ''' <summary>
    ''' Portrait selection. For 1094-C or 1095-C with neither copy B nor C checked, it only reads
    ''' chkA.CheckState into a local.
    ''' </summary>
    Private Sub optPortrait_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPortrait.CheckedChanged
        If eventSender.Checked Then
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1094C]) _
            OrElse cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1095C]) Then


                If chkB.CheckState = System.Windows.Forms.CheckState.Checked OrElse chkC.CheckState = System.Windows.Forms.CheckState.Checked Then
                    'do nothing
                Else
                    Dim sTestPrint = chkA.CheckState
                End If

            End If
            ' Whatever the form or copy boxes, choosing portrait clears the continuation option.
            chkContinuation.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Mirrors optPortrait_CheckedChanged but tests the 1095-B and 1095-C radio buttons instead of
    ''' cboTaxForm.Text.
    ''' </summary>
    Private Sub optLandscape_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLandscape.CheckedChanged
        If eventSender.Checked Then

            If opt1095B.Checked OrElse opt1095C.Checked Then
                If chkB.CheckState = System.Windows.Forms.CheckState.Checked OrElse chkC.CheckState = System.Windows.Forms.CheckState.Checked Then
                    'do nothing
                Else
                    Dim sTestPrint = chkA.CheckState
                End If
            End If
            ' Choosing landscape also clears the continuation option.
            chkContinuation.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Switches to plain-paper laser output: alignment is disabled, and copy A is cleared and
    ''' locked.
    ''' </summary>
    Private Sub optLaser_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLaser.CheckedChanged
        If eventSender.Checked Then
            CalculateTwip()
            fraAlign.Enabled = False
            UnchkCopies()
            chkA.CheckState = CheckState.Unchecked
            chkA.Enabled = False
            optA.Checked = False
            optA.Enabled = False
            fraCopy.Enabled = True

            ' The ACA layout is on only when cboTaxForm names 1094-C or 1095-C, and off for every
            ' other form.
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1094C]) _
            OrElse cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1095C]) Then
                FormatAca(True)
            Else
                FormatAca(False)
            End If

            ' The bonus layout needs three things: opt1096 clear, and the form is 1099-MISC or
            ' 1099-NEC. For example, 1099-NEC with opt1096 clear gives BonusMisc(True) and hides
            ' chkD. With opt1096 checked it gives BonusMisc(False).
            If opt1096.CheckState = CheckState.Unchecked Then
                If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1099MISC]) _
                    OrElse cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1099NEC]) Then
                    BonusMisc(True)
                    chkD.Visible = False
                Else
                    BonusMisc(False)
                End If

            Else
                BonusMisc(False)
            End If
            DisplayPrintTotalBox()
            ' The later tests override this one. For example, W-2 with only chkC checked is hidden
            ' here and then shown by the W-2 rule. 1096 with chkB checked is shown here and then
            ' hidden.
            If chkB.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkPrintInstructions.Visible = True
            Else
                chkPrintInstructions.Visible = False
            End If
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[W_2]) And (chkB.CheckState = System.Windows.Forms.CheckState.Checked Or chkC.CheckState = System.Windows.Forms.CheckState.Checked) Then
                chkPrintInstructions.Visible = True
            End If
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1096]) Then
                chkPrintInstructions.Visible = False
            End If
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1097]) Then
                chkPrintInstructions.Visible = False
            End If
            ' DisplayPrintTotalBox runs again after W2MultiFormFormat so it works from the layout
            ' that call leaves.
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[W_2]) Then
                W2MultiFormFormat()

                DisplayPrintTotalBox()
            End If

            ' chkSecondForm is unchecked as well as hidden, so no second-form choice carries into
            ' laser printing.
            chkSecondForm.CheckState = CheckState.Unchecked
            chkSecondForm.Visible = False
        Else
            ' On deselection (usually because preprinted was chosen), the bonus layout is turned
            ' off and copy D is shown again.
            BonusMisc(False)
            chkD.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Switches to preprinted stock: alignment and copy A are re-enabled, with copy A left
    ''' unchecked.
    ''' </summary>
    Private Sub optPreprinted_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPreprinted.CheckedChanged

        If eventSender.Checked Then
            ' Needs a payer selected (SelectedIndex is -1 when none is) and a real form rather
            ' than the view model's placeholder text.
            If cboPayer.SelectedIndex > -1 AndAlso cboTaxForm.Text <> _vm.SelectTaxForm Then
                Call CheckDisplayTestPrint()
            End If
            fraAlign.Enabled = True
            CalculateTwip()
            UnchkCopies()
            chkA.CheckState = CheckState.Unchecked
            chkA.Enabled = True
            optA.Enabled = True
            fraCopy.Enabled = True

            ' The If/Else below always calls FormatAca again, so its cboTaxForm test decides the
            ' final ACA state.
            If opt1094B.Checked OrElse opt1094C.Checked Then
                FormatAca(True)
            End If
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1094C]) _
            OrElse cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1095C]) Then
                FormatAca(True)
            Else
                FormatAca(False)
            End If
            fraOrientation.Visible = False
            ' Only the 1099-MISC description is tested here for turning the bonus layout off.
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[_1099MISC]) Then
                BonusMisc(False)
            End If
            ' The total box is refreshed only when txtCompList has text. An empty company list
            ' leaves it as it was.
            If txtCompList.Text <> "" Then
                DisplayPrintTotalBox()
            End If
            ' Instructions are laser-only. The box is cleared and hidden so they cannot be
            ' requested on preprinted stock.
            chkPrintInstructions.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkPrintInstructions.Visible = False
            ' W-2 is re-laid out for multiple forms, and then the total box is refreshed against
            ' that layout.
            If cboTaxForm.Text = LanraNix.Utilities.EnumUtil.GetEnumDescription(Enums.IrsFormType.[W_2]) Then
                W2MultiFormFormat()

                DisplayPrintTotalBox()
            End If
        End If

    End Sub
End Class
