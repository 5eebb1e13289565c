' Form telling the user that registration could not finish because the PC is offline but the
' software can still be used; the message is built into the label when the form loads, and the
' close button dismisses the form.
Partial Friend Class NoConnection
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
    End Sub

    Private Sub frmNoConnection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strMessage As String
        '
        ' Set up the new message box to display
        '
        strMessage = "The Registration process is not complete since your PC is not connected to the Internet. "
        strMessage = strMessage & "Click ""Continue"" to use your software NORMALLY."

        lbRegister.Text = strMessage


    End Sub

    Private Sub NoConnection_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
End Class
