' Handles input events for part of a tax-form user control, mainly clearing the date-sold field's
' placeholder text when that field gains focus.
Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    Private Sub txtDateSold_Enter(sender As Object, e As EventArgs) Handles txtDateSold.Enter
        ' Only the exact placeholder text is cleared, so a date the user already entered is kept;
        ' both branches set the text colour to black.
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateSold.ForeColor = Color.Black
        End If
    End Sub
    Private Sub txtAmtCost_TextChanged(sender As Object, e As EventArgs) Handles txtAmtCost.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtStateIdNo2_TextChanged(sender As Object, e As EventArgs) Handles txtStateIdNo2.TextChanged

    End Sub

    Private Sub txtStateIdNo1_TextChanged(sender As Object, e As EventArgs) Handles txtStateIdNo1.TextChanged

    End Sub
End Class
