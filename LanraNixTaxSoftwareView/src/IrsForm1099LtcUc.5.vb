' Handles user events on a 1099-LTC entry control: it voids a transaction after confirmation,
' cleans the account number on leave, filters keystrokes in the insured tax ID, and switches
' between correction mode and stored data. The void and correction handlers use the parent
' DataList form and the Vm view model.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099LtcUc
    Inherits System.Windows.Forms.UserControl

#Region "Events"
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If Me.chkIsVoid.Checked Then
            ' Declining the prompt unchecks the box, which raises this event again, but with
            ' Checked False nothing runs.
            If MsgBox("Are you sure you want to delete this 1099-LTC transaction?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "1099-LTC") = MsgBoxResult.Yes Then
                Me.Delete()
                Dim f As DataList = TryCast(Me.ParentForm, DataList)
                f.CollectingRecipients()
                ResetTaxData()
                ' BChange is cleared only after the reset, so it ends False after deletion.
                Me.BChange = False
                f.IrsForm1099LtcUc1.Enabled = False
                f.btnSave.Enabled = False
            Else
                Me.chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(Me.txtAccountNumber.Text) Then
            Me.txtAccountNumber.Text = StringUtil.AlphaNumericOnly(Me.txtAccountNumber.Text)
        End If
    End Sub
    Private Sub txtInsuredTaxId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInsuredTaxId.KeyPress
        ' Only digits and Backspace pass through, so a typed "-" is rejected.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If Me.chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            ' Stored data is reloaded only when Vm.TransId is set, so a transaction without an ID
            ' keeps its current fields.
            If Not String.IsNullOrEmpty(Vm.TransId) Then FillTaxData()
            Me.chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub txtInsuredZip_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInsuredZip.KeyPress
    End Sub
#End Region
End Class
