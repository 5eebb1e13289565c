' Links each of two state code boxes on the form to its state ID box, cleans the account number,
' and switches tax data when the corrected box is clicked. State lookups go through
' ViewModel.StateCodeVm.GetStateByStateCode, keyed by the typed code and the shared _payerId, and
' read StateID from the first returned row. Entering a known code fills an empty state ID, and
' leaving a state ID box warns when it differs from the stored one. An unknown code clears the
' state box and opens the StateId dialog modally.
Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every key release and overwrites the second state ID with the stored one whenever
    ''' the code is found, even if the box already holds a value.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtState2.KeyUp
        Dim dt As DataTable
        Dim objState As New ViewModel.StateCodeVm
        dt = objState.GetStateByStateCode(txtState2.Text, _payerId)
        If dt.Rows.Count > 0 Then
            txtStateIDNo2.Text = objState.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim

        End If
    End Sub

    Private Sub txtState1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim = "" Then
            txtStateIDNo1.Text = String.Empty
        Else
            Dim objState As New ViewModel.StateCodeVm
            ' A code with no row for this payer is cleared before the StateId dialog opens, so the
            ' lookup that follows runs with the emptied text.
            If objState.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
                MsgBox(String.Format("Please create State Id list for this payer in the State ID form."), MsgBoxStyle.Information, "State ID List")
                txtState1.Text = ""
                Dim frm = New StateId(_payerId)
                frm.ShowDialog(Me)
                ' The dialog is shown modally, so Dispose runs only after the user closes it.
                frm.Dispose()
            End If

            Dim dt As DataTable
            dt = objState.GetStateByStateCode(txtState1.Text, _payerId)
            If dt.Rows.Count > 0 Then
                ' A state ID that is already filled is kept, so a value the user typed is not
                ' replaced here; the blur check on the ID box flags any mismatch.
                If txtStateIDNo1.Text.Trim = "" Then
                    txtStateIDNo1.Text = objState.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This only warns: the differing ID stays in the box, and, unlike the second slot, there is no
    ''' early exit for an empty state code.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStateIDNo1.Leave
        Dim objState As New ViewModel.StateCodeVm
        Dim dt As DataTable
        dt = objState.GetStateByStateCode(txtState1.Text, _payerId)

        If dt.Rows.Count > 0 Then
            If txtStateIDNo1.Text.Trim <> "" And txtStateIDNo1.Text.Trim <> objState.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim Then
                MsgBox("Please use the same State ID for this state.", vbExclamation, "State ID")
            End If
        End If
    End Sub

    Private Sub txtState2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim = "" Then
            txtStateIDNo2.Text = String.Empty
        Else
            Dim objState As New ViewModel.StateCodeVm
            ' This mirrors the first slot's leave logic, working on the second pair of boxes.
            If objState.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
                MsgBox(String.Format("Please create State Id list for this payer in the State ID form."), MsgBoxStyle.Information, "State ID List")
                txtState2.Text = ""
                Dim frm = New StateId(_payerId)
                frm.ShowDialog(Me)
                frm.Dispose()
            End If

            Dim dt As DataTable
            dt = objState.GetStateByStateCode(txtState2.Text, _payerId)
            If dt.Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim = "" Then
                    txtStateIDNo2.Text = objState.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
                End If
            End If
        End If
    End Sub

    Private Sub txtStateId2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStateIDNo2.Leave
        If txtState2.Text = String.Empty Then 'check if there are no values from state 2 before going the validation
            Return
        End If

        Dim objState As New ViewModel.StateCodeVm
        Dim dt As DataTable
        dt = objState.GetStateByStateCode(txtState2.Text, _payerId)

        ' The comparison uses trimmed text on both sides, so stray spaces alone never trigger the
        ' warning.
        If dt.Rows.Count > 0 Then
            If txtStateIDNo2.Text.Trim <> "" And txtStateIDNo2.Text.Trim <> objState.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim Then
                MsgBox("Please use the same State ID for this state.", vbExclamation, "State ID")
            End If
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' Null or empty text is skipped, and any other value is replaced with the result of
        ' Utilities.StringUtil.AlphaNumericOnly.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = Utilities.StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub

    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        ' Checking resets the tax data for a correction, while unchecking reloads saved data only
        ' when Vm.TransId is set, then forces the box back to Unchecked.
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub txtRecipientNameLast_TextChanged(sender As Object, e As EventArgs) Handles txtRecipientNameLast.TextChanged

    End Sub

    Private Sub txtBox2TaxYear_TextChanged(sender As Object, e As EventArgs) Handles txtBox2TaxYear.TextChanged

    End Sub
End Class
