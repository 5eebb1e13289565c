' Handles the print dialog's form-type and layout radio buttons. Each tax-form option resets the
' shared per-form Boolean flags, raises its own flag and sets StrFormLink. It then runs a fixed
' sequence of helpers that hide other form families, choose copies, pick a 2-up or 3-up layout and
' refresh the recipient list for the current payer. The 1096 check box works on top of whichever
' form is active: it is refused while no form or a W-2/W-3 family link is active, and when
' unchecked it replays the handler of the form whose flag is set, restoring that form's defaults.
' Many steps set control state that raises further change events, so handlers re-enter one
' another, and the order of steps inside each handler decides which settings win.
Partial Friend Class TaxPrint
#Disable Warning IDE1006 ' Naming Styles
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Switches the dialog to the 1095-C layout. It is the only handler here that disables opt1096
    ''' outright and disables the 1096 multi-up options, so no 1096 summary or 2-up, 3-up or 4-up
    ''' layout can be chosen while it is active.
    ''' </summary>
    Private Sub opt1095C_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt1095C.CheckedChanged
        ' CheckedChanged fires both for the radio being cleared and for the one being set; the
        ' late-bound Checked test lets only the newly selected option do the work.
        If eventSender.Checked Then

            'Change the form link
            ResetTaxBoolean()
            ' If opt1096 was checked, setting it to Unchecked raises opt1096_CheckStateChanged,
            ' which runs to completion before the next line here; disabling it afterwards keeps it
            ' from being checked again under 1095-C.
            opt1096.CheckState = CheckState.Unchecked
            opt1096.Enabled = False
            ' The state combo and the W-2c year frame belong to other form families and are hidden
            ' for this form.
            cboState.Visible = False
            fraYearW2C.Visible = False

            'Redisplay the copy format and check the default formating for the form
            BonusMisc(False)
            TruncateSsn(True)

            ' Both Off1099 and OffW2 run for 1095-C, whereas each 1098, 1099 or 5498 handler calls
            ' only one of Off1099 or Off98 together with OffW2.
            Off1099()
            OffW2()
            'Reset line and column options
            LineUpDown1095()
            ColumnLeftRight1095()
            ' CopySelectionForAca runs twice in this handler, here and again after UnchkCopies and
            ' the copy A reset below, so its selection is the last one applied to the copy boxes.
            Call CopySelectionForAca(True)
            Call EnabledCopies(True)

            'Reset 1096 settings
            opt2Up.Checked = False
            opt2Up.Enabled = False
            opt3Up.Enabled = False
            opt4Horiz.Enabled = False
            opt4Vert.Enabled = False

            'Set the default options for 1095C
            opt1095C.Checked = True
            optPreprinted.Enabled = True
            optPreprinted.Checked = False
            optLaser.Enabled = True
            optLaser.Checked = False
            ' StrFormLink is assigned before the payer handler is invoked below, so anything that
            ' handler reads from StrFormLink sees the new link.
            StrFormLink = "1095C"
            chkEfile.CheckState = CheckState.Unchecked
            UnchkCopies()
            chkD.Enabled = False
            optD.Enabled = False

            chkA.CheckState = CheckState.Unchecked
            Call CopySelectionForAca(True)

            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            chkSecondForm.Visible = False
            ' fraFormat is disabled while fraCopy stays enabled, so copy choices remain open under
            ' 1095-C.
            fraFormat.Enabled = False
            fra96Info.Visible = False
            fraYear.Visible = False
            fraCopy.Enabled = True

            DisplayPrintTotalBox()

            Call EnableAlignment(True)
            ' FormatAca(True) is used only by this handler; every other form handler in this file
            ' passes False and hides fraPage1094C.
            Call FormatAca(True)

            Call BasicCopies()
            ' optA_CheckedChanged is also called directly because setting Checked to the value it
            ' already has raises no event; when the value did change, that handler runs twice.
            optA.Checked = True
            optA_CheckedChanged(eventSender, eventArgs)
            fraPage1094C.Visible = False
            ' The continuation check box caption is set here; no other handler in this file
            ' changes it.
            chkContinuation.Text = "Continuation Form (Part III)"

        End If

    End Sub

    ''' <summary>
    ''' Runs on every CheckState change of opt1096, whether checked or unchecked and whether set by
    ''' the user or by the form handlers. The Else branch is shared by both states, and the
    ''' Unchecked test further down separates them.
    ''' </summary>
    Private Sub opt1096_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt1096.CheckStateChanged
        ' 1096 is refused while no form is chosen or a W-2/W-3 family link is active. For example,
        ' with StrFormLink = "W2C" a check is set back to Unchecked, which raises this handler
        ' again; the guard matches again, the state is already Unchecked, and the chain stops.
        If StrFormLink = "" OrElse StrFormLink = "W2" OrElse StrFormLink = "W3" OrElse StrFormLink = "W2C" OrElse StrFormLink = "W3C" Then
            opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            ' The select-all caption comes from the view model rather than fixed text.
            cmdSelectAll.Text = _vm.SelectAllRecipients
            Call OffW2()
            ' Frm1099Format is applied here for both states and again in the Unchecked branch,
            ' after fra96Info is hidden and opt3Up is re-enabled.
            Frm1099Format()
            opt2Up.Enabled = False
            opt3Up.Enabled = False

            Call EnabledCopies(False)
            Call BonusMisc(False)
            Call TruncateSsn(False)

            ' Copy A and the preprinted format are forced on for both states; a form handler
            ' replayed below can then overwrite them with its own defaults.
            chkA.Enabled = True
            optA.Enabled = True
            optA.Checked = True
            chkA.CheckState = CheckState.Checked
            optPreprinted.Enabled = True
            optPreprinted.Checked = True

            'WHITE PAPER
            Call DiplayRecipientList(True)

            lbSort.Visible = True
            cboSort.Visible = False

            ' Unchecked path: hides the 1096 frame and replays the handler of the form whose flag
            ' is set, so that form's copies, multi-up choice, e-file state and StrFormLink are
            ' applied again.
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                fra96Info.Visible = False
                opt3Up.Enabled = True
                Frm1099Format()

                Call EnabledCopies(True)

                ' Each replay passes the form's own radio button as sender, so the replayed
                ' handler does its work only if that radio is still checked. Form handlers call
                ' ResetTaxBoolean before raising their own flag, so a single replay is expected;
                ' if several flags were set, they would run in this order and the last one would
                ' decide the final state.
                If _b1098 Then opt98_CheckedChanged(opt98, New System.EventArgs())
                If _b1098E Then opt98E_CheckedChanged(opt98E, New System.EventArgs())
                If _b1098T Then opt98T_CheckedChanged(opt98T, New System.EventArgs())
                If _b1099A Then opt99A_CheckedChanged(opt99A, New System.EventArgs())
                If _b1099B Then opt99B_CheckedChanged(opt99B, New System.EventArgs())
                If _b1099C Then opt99C_CheckedChanged(opt99C, New System.EventArgs())
                If _b1099Cap Then opt99CAP_CheckedChanged(opt99CAP, New System.EventArgs())
                If _b1099Div Then opt99DIV_CheckedChanged(opt99DIV, New System.EventArgs())
                If _b1099G Then opt99G_CheckedChanged(opt99G, New System.EventArgs())
                If _b1099Int Then opt99INT_CheckedChanged(opt99INT, New System.EventArgs())
                If _b1099Ltc Then opt99LTC_CheckedChanged(opt99LTC, New System.EventArgs())
                If _b1099Misc Then opt99MISC_CheckedChanged(opt99MISC, New System.EventArgs())
                If _b1099Nec Then opt99Nec_CheckedChanged(opt99NEC, New System.EventArgs())
                If _b1099Msa Then opt99MSA_CheckedChanged(opt99MSA, New System.EventArgs())
                If _b1099Oid Then opt99OID_CheckedChanged(opt99OID, New System.EventArgs())
                If _b1099Patr Then opt99PATR_CheckedChanged(opt99PATR, New System.EventArgs())
                If _b1099Q Then opt99Q_CheckedChanged(opt99Q, New System.EventArgs())
                If _b1099R Then opt99R_CheckedChanged(opt99R, New System.EventArgs())
                If _b1099S Then opt99S_CheckedChanged(opt99S, New System.EventArgs())
                If _b3921 Then opt3921_CheckedChanged(opt3921, New System.EventArgs())
                If _b3922 Then opt3922_CheckedChanged(opt3922, New System.EventArgs())
                If _b5498 Then opt5498_CheckedChanged(opt5498, New System.EventArgs())
                If _b5498Esa Then opt5498ESA_CheckedChanged(opt5498ESA, New System.EventArgs())
                If _b5498Msa Then opt5498MSA_CheckedChanged(opt5498MSA, New System.EventArgs())
                If _bW2G Then optW2G_CheckedChanged(optW2G, New System.EventArgs())
            End If
            chkSecondForm.Visible = False
            ' The payer refresh goes through SelectedIndexChanged here, whereas the form handlers
            ' call SelectedValueChanged.
            cboPayer_SelectedIndexChanged(cboPayer, New System.EventArgs())

            DisplayPrintTotalBox()
            Call FormatAca(False)
            fraPage1094C.Visible = False
            ' Alignment display and twip calculation run after any replayed form handler, so they
            ' see the final form and layout choice.
            Call DisplayFormAlignment()
            CalculateTwip()

            ' The corrected 1096 frame caption is applied only when both the 1096 box and the
            ' corrected box are checked.
            If opt1096.Checked = True AndAlso chkCorrected.Checked = True Then
                fra96Info.Text = Corrected1096Frame
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when the user selects two forms per page or when the 1098, 1099-B, 1099-DIV or 5498
    ''' handlers check opt2Up in code, in which case it runs inside their own sequence.
    ''' </summary>
    Private Sub opt2Up_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt2Up.CheckedChanged
        If eventSender.Checked Then
            ' CalculateTwip runs before Print2NdForm in all four multi-up handlers, so
            ' Print2NdForm works with values computed after the new layout was chosen.
            CalculateTwip()
            Call Print2NdForm()

            Call EnableAlignment(True)
            'WHITE PAPER
            W2MultiFormFormat()
        End If

    End Sub
    ''' <summary>
    ''' Sets up form 3921. Unlike the 5498, 1098 and 1099 handlers, it does not force opt1096 off
    ''' first, so either 1096 branch below can apply, and it turns SSN truncation off.
    ''' </summary>
    Private Sub opt3921_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt3921.CheckedChanged
        If eventSender.Checked Then
            ResetTaxBoolean()
            ' The flag is raised after ResetTaxBoolean so that opt1096_CheckStateChanged can find
            ' and replay this handler when 1096 is unchecked.
            _b3921 = True
            Call EnabledCopies(True)
            Call BonusMisc(False)
            Call TruncateSsn(False)

            Off1099()
            OffW2()
            Frm1099Format()

            ' Without 1096, the basic copies and the 3-up layout are set; checking opt3Up raises
            ' opt3Up_CheckedChanged if it was not already checked. With 1096 checked, only the
            ' copy boxes are cleared.
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            ' Copy A and the preprinted format are set after the branch, so they end up selected
            ' in either case; chkD and optD are left as they were, unlike in the 3922 handler.
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "3921"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())
            ' FormatAca(False) and hiding fraPage1094C undo the ACA layout that the 1095-C handler
            ' sets with FormatAca(True).
            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as the 3921 handler, plus disabling chkD and optD, and uses the
    ''' 3922 flag and link.
    ''' </summary>
    Private Sub opt3922_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt3922.CheckedChanged
        If eventSender.Checked Then
            ResetTaxBoolean()
            _b3922 = True
            Call EnabledCopies(True)
            Call BonusMisc(False)
            Call TruncateSsn(False)

            Off1099()
            OffW2()
            Frm1099Format()

            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "3922"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())
            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Lays out three forms per page. With optW2 checked, only the second-form alignment combo is
    ''' disabled and EnableAlignment is skipped; otherwise alignment is re-enabled. This handler
    ''' also refreshes the print total box, which opt2Up_CheckedChanged does not.
    ''' </summary>
    Private Sub opt3Up_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt3Up.CheckedChanged
        If eventSender.Checked Then
            CalculateTwip()
            Call Print2NdForm()

            If optW2.Checked Then 'temp pending moving all 2nd form adjustments back to screen
                cboForm2Alignment.Enabled = False
            Else
                Call EnableAlignment(True)
            End If
            'WHITE PAPER
            W2MultiFormFormat()
            DisplayPrintTotalBox()
        End If

    End Sub

    ''' <summary>
    ''' Same steps as opt3Up_CheckedChanged for four forms laid out horizontally.
    ''' </summary>
    Private Sub opt4Horiz_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt4Horiz.CheckedChanged
        If eventSender.Checked Then
            CalculateTwip()
            Call Print2NdForm()

            If optW2.Checked Then 'temp pending moving all 2nd form adjustments back to screen
                cboForm2Alignment.Enabled = False
            Else
                Call EnableAlignment(True)
            End If


            W2MultiFormFormat()
            DisplayPrintTotalBox()
        End If

    End Sub
    ''' <summary>
    ''' Same steps as opt3Up_CheckedChanged for four forms laid out vertically.
    ''' </summary>
    Private Sub opt4Vert_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt4Vert.CheckedChanged
        If eventSender.Checked Then
            CalculateTwip()
            'WHITE PAPER
            Call Print2NdForm()
            If optW2.Checked Then 'temp pending moving all 2nd form adjustments back to screen
                cboForm2Alignment.Enabled = False
            Else
                Call EnableAlignment(True)
            End If


            W2MultiFormFormat()
            DisplayPrintTotalBox()
        End If

    End Sub
    ''' <summary>
    ''' opt1096 is forced off before the Checked test, so this also runs while the radio is being
    ''' cleared and can raise opt1096_CheckStateChanged at either moment.
    ''' </summary>
    Private Sub opt5498_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt5498.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            ' The 5498 flag is what opt1096_CheckStateChanged later tests to replay this handler.
            _b5498 = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            ' SSN truncation is on for the 5498, 1098 and 1099 handlers and off for 3921 and 3922.
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                ' 5498 uses the 2-up layout: opt3Up is disabled and opt2Up is checked, which
                ' raises opt2Up_CheckedChanged if it was not already selected, and chkSecondForm
                ' is hidden below. Here the layout change sits inside the no-1096 branch, whereas
                ' the 1098, 1099-B and 1099-DIV handlers set it before the branch.
                opt3Up.Enabled = False
                opt2Up.Enabled = True
                opt2Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "5498"
            ' Among the handlers in this file, only 1098, 1098-T, 1099-B, 1099-C and 1099-DIV
            ' check chkEfile; all the others, including this one, uncheck it.
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            chkSecondForm.Visible = False

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Same as the 5498 handler except that the 3-up layout is chosen and, when 1096 is checked,
    ''' the copy boxes are left as they are.
    ''' </summary>
    Private Sub opt5498ESA_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt5498ESA.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b5498Esa = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "5498ESA"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 5498-ESA handler, except that the copy boxes are cleared when 1096 is
    ''' checked, and it uses the 5498MSA flag and link.
    ''' </summary>
    Private Sub opt5498MSA_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt5498MSA.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b5498Msa = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "5498MSA"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' 1098 disables opt3Up and checks opt2Up before the 1096 branch, so the 2-up layout takes
    ''' effect whether or not 1096 is checked, and it turns e-file on.
    ''' </summary>
    Private Sub opt98_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt98.CheckedChanged
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1098 = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            opt3Up.Enabled = False
            opt2Up.Enabled = True
            ' Checking opt2Up here raises opt2Up_CheckedChanged before the copy boxes below are
            ' set, so that handler runs against the copy state left by the previous form.
            opt2Up.Checked = True
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1098"
            chkEfile.CheckState = CheckState.Checked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            chkSecondForm.Visible = False
            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1098-E with the 3-up layout, copies D disabled and e-file off.
    ''' </summary>
    Private Sub opt98E_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt98E.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1098E = True

            'Change the form link
            ResetTaxBoolean()
            _b1098E = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1098E"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' 1098-T uses the same 3-up setup as 1098-E but turns e-file on.
    ''' </summary>
    Private Sub opt98T_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt98T.CheckedChanged
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1098T = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off1099()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1098T"
            chkEfile.CheckState = CheckState.Checked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())
            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1099-A with the 3-up layout and e-file off; as in the other 1099 handlers here, SSN
    ''' truncation is on.
    ''' </summary>
    Private Sub opt99A_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99A.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099A = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            'remove any visible forms from previous selection 
            Off98()
            ' The 1099 handlers call Off98 together with OffW2, where the 1098, 5498, 3921 and
            ' 3922 handlers call Off1099, so each hides the other family before Frm1099Format is
            ' applied.
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099A"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Like the 1098 handler, 1099-B forces the 2-up layout before the 1096 branch, hides
    ''' chkSecondForm and turns e-file on.
    ''' </summary>
    Private Sub opt99B_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99B.CheckedChanged
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099B = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off98()
            OffW2()
            Frm1099Format()
            opt3Up.Enabled = False
            opt2Up.Enabled = True
            opt2Up.Checked = True
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099B"
            chkEfile.CheckState = CheckState.Checked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            chkSecondForm.Visible = False

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1099-C with the 3-up layout and e-file on.
    ''' </summary>
    Private Sub opt99C_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99C.CheckedChanged
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099C = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off98()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099C"
            chkEfile.CheckState = CheckState.Checked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1099-CAP with the 3-up layout and e-file off.
    ''' </summary>
    Private Sub opt99CAP_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99CAP.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099Cap = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)
            Call BonusMisc(False)
            TruncateSsn(True)

            Off98()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099CAP"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1099-DIV with the 2-up layout set before the 1096 branch, chkSecondForm hidden and
    ''' e-file on.
    ''' </summary>
    Private Sub opt99DIV_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99DIV.CheckedChanged
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099Div = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off98()
            OffW2()
            Frm1099Format()
            opt3Up.Enabled = False
            opt2Up.Enabled = True
            opt2Up.Checked = True
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099DIV"
            chkEfile.CheckState = CheckState.Checked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            chkSecondForm.Visible = False

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets up 1099-G with the 3-up layout and e-file off, following the same step order as the
    ''' other 3-up 1099 handlers.
    ''' </summary>
    Private Sub opt99G_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles opt99G.CheckedChanged
        'This form cannot efile
        opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked

        If eventSender.Checked Then
            'Change the form link
            ResetTaxBoolean()
            _b1099G = True

            'Redisplay the copy format and check the default formating for the form
            Call EnabledCopies(True)

            Call BonusMisc(False)
            TruncateSsn(True)

            Off98()
            OffW2()
            Frm1099Format()
            If opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                UnchkCopies()
                BasicCopies()
                opt3Up.Enabled = True
                opt3Up.Checked = True
            ElseIf opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
                UnchkCopies()
            End If
            chkD.Enabled = False
            optD.Enabled = False
            chkA.CheckState = CheckState.Checked
            optA.Checked = True
            optPreprinted.Checked = True
            StrFormLink = "1099G"
            chkEfile.CheckState = CheckState.Unchecked
            'Print the Recipient List
            cboPayer_SelectedValueChanged(cboPayer, New EventArgs())

            Call FormatAca(False)
            fraPage1094C.Visible = False
        End If

    End Sub

End Class
