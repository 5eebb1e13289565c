<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmRegistration
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tblFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneExt As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdLater As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tblFields = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtPhoneExt = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdLater = New System.Windows.Forms.Button()
        Me.tblFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblFields: one row a field, its caption on the left
        '
        Me.tblFields.ColumnCount = 2
        Me.tblFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tblFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblFields.Location = New System.Drawing.Point(12, 12)
        Me.tblFields.Name = "tblFields"
        Me.tblFields.Size = New System.Drawing.Size(400, 336)
        Dim captions = {"First Name:", "Last Name:", "Company:", "Address:", "Address 2:", "City:", "State:", "ZIP Code:", "Phone:", "Ext.:", "Fax:", "Email:"}
        Dim boxes = {Me.txtFirstName, Me.txtLastName, Me.txtCompany, Me.txtAddress1, Me.txtAddress2, Me.txtCity, Me.txtState, Me.txtZipCode, Me.txtPhone, Me.txtPhoneExt, Me.txtFax, Me.txtEmail}
        Dim lengths = {50, 50, 50, 50, 50, 50, 2, 10, 15, 10, 15, 50}
        Me.tblFields.RowCount = captions.Length
        For i = 0 To captions.Length - 1
            Me.tblFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
            Me.tblFields.Controls.Add(New System.Windows.Forms.Label With {.Text = captions(i), .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left}, 0, i)
            boxes(i).Dock = System.Windows.Forms.DockStyle.Fill
            boxes(i).MaxLength = lengths(i)
            Me.tblFields.Controls.Add(boxes(i), 1, i)
        Next
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(226, 358)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(90, 28)
        Me.cmdRegister.Text = "Register"
        '
        'cmdLater
        '
        Me.cmdLater.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdLater.Location = New System.Drawing.Point(322, 358)
        Me.cmdLater.Name = "cmdLater"
        Me.cmdLater.Size = New System.Drawing.Size(90, 28)
        Me.cmdLater.Text = "Later"
        '
        'FrmRegistration
        '
        Me.AcceptButton = Me.cmdRegister
        Me.CancelButton = Me.cmdLater
        Me.ClientSize = New System.Drawing.Size(424, 398)
        Me.Controls.Add(Me.tblFields)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.cmdLater)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register Your Software"
        Me.tblFields.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
