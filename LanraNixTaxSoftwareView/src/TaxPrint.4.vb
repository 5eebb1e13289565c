' Event handlers for the tax print form that keep its option checkboxes consistent, limit its
' combo boxes to picking from their lists, and refresh dependent parts of the form when a choice
' changes. Checkbox handlers set one another's states, so one click can raise several other
' handlers in a chain. Many of them end by calling Print2NdForm or TruncateSsn. The year, payer
' and sort handlers are re-run directly so that the lists reload after a related change. The Align
' button stores the offsets through _vm and then calls CalculateTwip.
Imports LanraNix.TaxSoftware.Common
Imports LanraNix.TaxSoftware.ViewModel
Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces every typed character with Chr(0) and marks the key handled, so the text changes
    ''' only when an item is picked from the list.
    ''' </summary>
    Private Sub cboState3C_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles cboState3C.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks typing in the same way as cboState3C, so the tax form can only be chosen from the
    ''' list.
    ''' </summary>
    Private Sub cboTaxForm_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles cboTaxForm.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the W-3C state list for the chosen year, shows the state combo only when the list
    ''' has entries, and then refreshes through the sort handler.
    ''' </summary>
    Private Sub cboYear_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboYear.SelectedIndexChanged

        ' With no year picked there is no state list to fetch, so nothing else runs.
        If Trim(cboYear.Text) = "" Then Exit Sub
        ' The company ID, the filing method and the year together decide which states _vmw3C
        ' fetches; LoadStatesW3C then fills cboState3C from that result.
        _vmw3C.RetrieveTaxStates(txtCompID.Text, GetFillingMethod(), cboYear.Text)
        LoadStatesW3C()
        If Me.cboState3C.Items.Count > 0 Then
            cboState3C.Visible = True
        Else
            cboState3C.Visible = False
        End If
        ' Calls the sort handler directly so that whatever it rebuilds reflects the new year.
        cboSort_SelectedIndexChanged(cboSort, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' Blocks typing, so the year changes only by picking from the list and the
    ''' SelectedIndexChanged handler above runs.
    ''' </summary>
    Private Sub cboYear_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles cboYear.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Changing the W-2C year reruns the sort handler, just as a change of sort order does.
    ''' </summary>
    Private Sub cboYearW2C_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboYearW2C.SelectedIndexChanged
        cboSort_SelectedIndexChanged(cboSort, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Blocks typing, so the W-2C year can only be picked from the list.
    ''' </summary>
    Private Sub cboYearW2C_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles cboYearW2C.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' For a W-2 printed in a 3-up, 4-horizontal or 4-vertical layout, copy 2 is tied to copies B
    ''' and C and excludes copy A.
    ''' </summary>
    Private Sub chk2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chk2.CheckStateChanged
        If chk2.CheckState = CheckState.Checked Then
            If optW2.Checked = True Then
                If (opt3Up.Checked = True) OrElse (opt4Horiz.Checked = True) OrElse (opt4Vert.Checked = True) Then
                    chkA.CheckState = CheckState.Unchecked
                    chkB.CheckState = CheckState.Checked
                    chkC.CheckState = CheckState.Checked
                End If
            End If
        End If

        ' Copy 2 and B2 are never left checked together; clearing chkB2 raises its own handler,
        ' which calls TruncateSsn(False).
        If chk2.CheckState = CheckState.Checked Then
            chkB2.CheckState = CheckState.Unchecked
        End If

        Print2NdForm()

    End Sub

    ''' <summary>
    ''' In the W-2 multi-up layouts, copy A is printed on its own or copies B, C and 2 are printed
    ''' together; this toggles the whole group against A.
    ''' </summary>
    Private Sub chkA_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkA.CheckStateChanged

        If chkA.CheckState = CheckState.Checked Then
            If optW2.Checked = True Then
                If opt3Up.Checked = True OrElse opt4Horiz.Checked = True OrElse opt4Vert.Checked = True Then
                    chkB.CheckState = CheckState.Unchecked
                    chkC.CheckState = CheckState.Unchecked
                    chk2.CheckState = CheckState.Unchecked
                End If
            End If
        End If

        ' Example: unchecking A on a 4-vertical W-2 checks B, C and 2, and each of those raises
        ' its own handler, which sets the same states again.
        If chkA.CheckState = CheckState.Unchecked Then
            If optW2.Checked = True Then
                If opt3Up.Checked = True OrElse opt4Horiz.Checked = True OrElse opt4Vert.Checked = True Then
                    chkB.CheckState = CheckState.Checked
                    chkC.CheckState = CheckState.Checked
                    chk2.CheckState = CheckState.Checked
                End If
            End If
        End If

        Print2NdForm()

    End Sub

    ''' <summary>
    ''' Sets SSN truncation from copy B for the listed information-return forms, and for multi-up
    ''' W-2s makes B pull in C and 2.
    ''' </summary>
    Private Sub chkB_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkB.CheckStateChanged

        If opt1095B.Checked = True OrElse opt1095C.Checked = True OrElse opt98.Checked = True OrElse opt98E.Checked = True OrElse
           opt98T.Checked = True OrElse opt99A.Checked = True OrElse opt99B.Checked = True OrElse
           opt99C.Checked = True OrElse opt99CAP.Checked = True OrElse opt99DIV.Checked = True OrElse
           opt99G.Checked = True OrElse opt99INT.Checked = True OrElse opt99LTC.Checked = True OrElse
           opt99MISC.Checked = True OrElse opt99NEC.Checked = True OrElse opt99MSA.Checked = True OrElse opt99OID.Checked = True OrElse opt99PATR.Checked = True OrElse opt99Q.Checked = True OrElse
           opt99S.Checked = True OrElse opt5498.Checked = True OrElse opt5498ESA.Checked = True OrElse opt5498MSA.Checked = True OrElse opt3921.Checked = True OrElse
           opt3922.Checked = True OrElse opt99R.Checked = True OrElse optW2G.Checked = True Then
            ' Parsed as (chkB.CheckState = Checked) = True, so this is true only when B is
            ' checked; an indeterminate state counts as unchecked.
            If chkB.CheckState = CheckState.Checked = True Then
                TruncateSsn(True)
            Else
                TruncateSsn(False)
            End If
        End If

        ' Setting chkB to Checked here does not raise its event again, because the state is
        ' already Checked.
        If chkB.CheckState = CheckState.Checked Then
            If optW2.Checked = True Then
                If opt3Up.Checked = True OrElse opt4Horiz.Checked = True OrElse opt4Vert.Checked = True Then
                    chkA.CheckState = CheckState.Unchecked
                    chkB.CheckState = CheckState.Checked
                    chkC.CheckState = CheckState.Checked
                    chk2.CheckState = CheckState.Checked
                End If
            End If
        End If

        Print2NdForm()

    End Sub

    ''' <summary>
    ''' Checking B2 clears copies A, BB, B, D and 2 along with Total, hides Total, and turns SSN
    ''' truncation on; unchecking turns truncation off.
    ''' </summary>
    Private Sub chkB2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkB2.CheckStateChanged
        If chkB2.CheckState = CheckState.Checked Then
            chkA.CheckState = CheckState.Unchecked
            chkBB.CheckState = CheckState.Unchecked
            chkB.CheckState = CheckState.Unchecked
            chkD.CheckState = CheckState.Unchecked
            chk2.CheckState = CheckState.Unchecked
            chkTotal.CheckState = CheckState.Unchecked
            chkTotal.Visible = False
            TruncateSsn(True)
        Else
            TruncateSsn(False)
        End If

    End Sub

    ''' <summary>
    ''' Checking BB clears A, B, B2 and Total and hides Total; unchecking BB changes nothing.
    ''' </summary>
    Private Sub chkBB_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkBB.CheckStateChanged

        If chkBB.CheckState = CheckState.Checked Then
            chkA.CheckState = CheckState.Unchecked
            chkB.CheckState = CheckState.Unchecked
            chkB2.CheckState = CheckState.Unchecked
            chkTotal.CheckState = CheckState.Unchecked
            chkTotal.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' In the W-2 multi-up layouts, checking C clears A and checks B and 2, the same grouping the
    ''' chkA handler enforces.
    ''' </summary>
    Private Sub chkC_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkC.CheckStateChanged

        If chkC.CheckState = CheckState.Checked Then
            If optW2.Checked = True Then
                If opt3Up.Checked = True OrElse opt4Horiz.Checked = True OrElse opt4Vert.Checked = True Then
                    chkA.CheckState = CheckState.Unchecked
                    chkB.CheckState = CheckState.Checked
                    chk2.CheckState = CheckState.Checked
                End If
            End If
        End If

        ' For 1099-R and W-2G, truncation follows copy C here, as well as following copy B in the
        ' chkB handler.
        If opt99R.Checked = True OrElse
           optW2G.Checked = True Then
            If chkC.CheckState = CheckState.Checked = True Then
                TruncateSsn(True)
            Else
                TruncateSsn(False)
            End If
        End If

        Print2NdForm()


    End Sub

    Private Sub chkContinuation_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkContinuation.CheckStateChanged
        ' Whatever the first call sets, the if-block that follows leaves truncation matching copy
        ' B before the payer handler reruns.
        TruncateSsn(False)
        If chkB.CheckState = CheckState.Checked Then
            TruncateSsn(True)
        Else
            TruncateSsn(False)
        End If
        cboPayer_SelectedIndexChanged(cboPayer, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Clears e-file whenever Corrected changes, then re-runs the payer handler so the payer data
    ''' reflects the new setting.
    ''' </summary>
    Private Sub chkCorrected_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkCorrected.CheckStateChanged
        chkEfile.CheckState = CheckState.Unchecked
        cboPayer_SelectedIndexChanged(cboPayer, New System.EventArgs())
        ' The frame caption changes only when 1096 is selected and Corrected is checked;
        ' unchecking leaves the caption as it is.
        If opt1096.Checked = True AndAlso chkCorrected.Checked = True Then
            fra96Info.Text = Corrected1096Frame
        End If
    End Sub

    ''' <summary>
    ''' A second form cannot be combined with Void or Total, so checking it clears both.
    ''' </summary>
    Private Sub chkSecondForm_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkSecondForm.CheckStateChanged
        If chkSecondForm.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.chkVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
            Me.chkTotal.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Checking Total clears the second form; unchecking Total also clears Void.
    ''' </summary>
    Private Sub chkTotal_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkTotal.CheckStateChanged
        If Me.chkTotal.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.chkSecondForm.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            Me.chkVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Checking Void clears the second form, so the two are never left checked together.
    ''' </summary>
    Private Sub chkVoid_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkVoid.CheckStateChanged
        If Me.chkVoid.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.chkSecondForm.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If
    End Sub

    ''' <summary>
    ''' For a 1096 the form key is the literal "1096"; otherwise it is the text of the tax form
    ''' combo.
    ''' </summary>
    Private Sub cmdAlign_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdAlign.Click
        Dim taxForm As String
        If opt1096.Checked Then
            taxForm = "1096"
        Else
            taxForm = cboTaxForm.Text
        End If

        ' The three combo texts are passed as they are, so the alignment is stored for that form
        ' key.
        _vm.UpdateAlignment(taxForm, cboLineUpDown.Text, cboLeftRight.Text, cboForm2Alignment.Text)

        ' Called only after UpdateAlignment has returned, so it runs after the new alignment is
        ' stored.
        CalculateTwip()
    End Sub

End Class
