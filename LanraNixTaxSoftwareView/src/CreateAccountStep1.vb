''' <summary>Step 1 of the e-file account wizard (CreateAcount): the e-mail and the password, typed twice.</summary>
Public Class CreateAccountStep1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each box starts at x=120 and the boxes sit 30 pixels apart. Each label is placed 3 pixels
    ''' lower than its box, as with txtEmail at y=40 beside "E-mail:" at y=43.
    ''' </summary>
    Friend WithEvents txtEmail As New TextBox With {.Location = New Point(120, 40), .Size = New Size(230, 20)}
    ''' <summary>
    ''' This box and the confirm box below mask what is typed with the system password character.
    ''' </summary>
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(120, 70), .Size = New Size(230, 20), .UseSystemPasswordChar = True}
    Friend WithEvents txtConfirmPass As New TextBox With {.Location = New Point(120, 100), .Size = New Size(230, 20), .UseSystemPasswordChar = True}

    Public Sub New()
        Controls.Add(New Label With {.Text = "Account Setup-Step 1", .Font = New Font("Arial", 9.25!, FontStyle.Bold), .Location = New Point(3, 3), .AutoSize = True})
        Controls.Add(New Label With {.Text = "E-mail:", .Location = New Point(3, 43), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Password:", .Location = New Point(3, 73), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Confirm Password:", .Location = New Point(3, 103), .AutoSize = True})
        Controls.AddRange({txtEmail, txtPassword, txtConfirmPass})
        ' Step 2 uses the same 369 by 330 size as this control.
        Size = New Size(369, 330)
    End Sub
End Class
