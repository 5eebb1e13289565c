''' <summary>Step 2 of the e-file account wizard (CreateAcount): the account holder's name and company.</summary>
Public Class CreateAccountStep2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The e-mail box is read-only, and this control never writes it. Its text comes only from code
    ''' that sets this Friend field.
    ''' </summary>
    Friend WithEvents txtEmail As New TextBox With {.Location = New Point(120, 40), .Size = New Size(230, 20), .ReadOnly = True}
    ''' <summary>
    ''' txtName1 takes the first name and txtName2 the last name, matching the labels at y=73 and
    ''' y=103.
    ''' </summary>
    Friend WithEvents txtName1 As New TextBox With {.Location = New Point(120, 70), .Size = New Size(230, 20)}
    Friend WithEvents txtName2 As New TextBox With {.Location = New Point(120, 100), .Size = New Size(230, 20)}
    Friend WithEvents txtCompany As New TextBox With {.Location = New Point(120, 130), .Size = New Size(230, 20)}

    Public Sub New()
        Controls.Add(New Label With {.Text = "Account Setup-Step 2", .Font = New Font("Arial", 9.25!, FontStyle.Bold), .Location = New Point(3, 3), .AutoSize = True})
        Controls.Add(New Label With {.Text = "E-mail:", .Location = New Point(3, 43), .AutoSize = True})
        ' The asterisk that marks first and last name as required is only label text. This control
        ' runs no check on those boxes.
        Controls.Add(New Label With {.Text = "*First Name:", .Location = New Point(3, 73), .AutoSize = True})
        Controls.Add(New Label With {.Text = "*Last Name:", .Location = New Point(3, 103), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Company:", .Location = New Point(3, 133), .AutoSize = True})
        Controls.AddRange({txtEmail, txtName1, txtName2, txtCompany})
        ' Step 1 uses the same 369 by 330 size as this control.
        Size = New Size(369, 330)
    End Sub
End Class
