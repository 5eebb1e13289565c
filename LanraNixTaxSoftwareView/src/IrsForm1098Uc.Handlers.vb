Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1098Uc

    ''' <summary>
    ''' The outstanding principal may be left at zero, so it is always formatted as a corrected
    ''' amount is.
    ''' </summary>
    Private Sub AmtBox2_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim amtBx As TextBox = DirectCast(sender, TextBox)
        amtBx.MaxLength = 16
        amtBx.Text = ValidationList.FormatNumber(Replace(amtBx.Text, ",", String.Empty))
    End Sub

    ''' <summary>
    ''' Clears the "MM/DD/YYYY" hint as dtpOrigination_Click does for the other date.
    ''' </summary>
    Private Sub dtpAcquisition_Click(sender As Object, e As EventArgs) Handles dtpAcquisition.Click
        If dtpAcquisition.Text = "MM/DD/YYYY" Then dtpAcquisition.Text = ""
        dtpAcquisition.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Checking Corrected clears the amounts for the correction and tells how corrections are
    ''' filed; unchecking brings the saved amounts back.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim frm As New CorrectMessage
            frm.ShowDialog(Me)
        ElseIf Not String.IsNullOrEmpty(Vm.TransId) Then
            FillTaxData()
        End If
    End Sub

    Private Sub txtAccontNum_Leave(sender As Object, e As EventArgs) Handles txtAccontNum.Leave
        If Not String.IsNullOrEmpty(txtAccontNum.Text) Then
            txtAccontNum.Text = StringUtil.AlphaNumericOnly(txtAccontNum.Text)
        End If
    End Sub

End Class
