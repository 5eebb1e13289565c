<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpgradeVersion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picRegister = New System.Windows.Forms.Panel()
        Me.lbCurrentKey = New System.Windows.Forms.Label()
        Me.lbOldKey = New System.Windows.Forms.Label()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtProductKey = New System.Windows.Forms.TextBox()
        Me.fraApply = New System.Windows.Forms.Panel()
        Me.lblKeyApply = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbXLkey = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNewKey = New System.Windows.Forms.Label()
        Me.picRegister.SuspendLayout()
        Me.fraApply.SuspendLayout()
        Me.SuspendLayout()
        '
        'picRegister
        '
        Me.picRegister.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picRegister.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRegister.Controls.Add(Me.lbCurrentKey)
        Me.picRegister.Controls.Add(Me.lbOldKey)
        Me.picRegister.Controls.Add(Me.BtnApply)
        Me.picRegister.Controls.Add(Me.btnOK)
        Me.picRegister.Controls.Add(Me.txtEmail)
        Me.picRegister.Controls.Add(Me.txtProductKey)
        Me.picRegister.Controls.Add(Me.fraApply)
        Me.picRegister.Controls.Add(Me.Label1)
        Me.picRegister.Controls.Add(Me.lbXLkey)
        Me.picRegister.Controls.Add(Me.Label9)
        Me.picRegister.Controls.Add(Me.lblNewKey)
        Me.picRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRegister.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picRegister.Location = New System.Drawing.Point(1, 1)
        Me.picRegister.Name = "picRegister"
        Me.picRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRegister.Size = New System.Drawing.Size(377, 295)
        Me.picRegister.TabIndex = 1
        Me.picRegister.TabStop = True
        '
        'lbCurrentKey
        '
        Me.lbCurrentKey.BackColor = System.Drawing.Color.Transparent
        Me.lbCurrentKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCurrentKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbCurrentKey.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbCurrentKey.ForeColor = System.Drawing.Color.Black
        Me.lbCurrentKey.Location = New System.Drawing.Point(161, 125)
        Me.lbCurrentKey.Name = "lbCurrentKey"
        Me.lbCurrentKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCurrentKey.Size = New System.Drawing.Size(200, 25)
        Me.lbCurrentKey.TabIndex = 28
        Me.lbCurrentKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbOldKey
        '
        Me.lbOldKey.AutoSize = True
        Me.lbOldKey.BackColor = System.Drawing.Color.Transparent
        Me.lbOldKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbOldKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOldKey.ForeColor = System.Drawing.Color.Black
        Me.lbOldKey.Location = New System.Drawing.Point(24, 127)
        Me.lbOldKey.Name = "lbOldKey"
        Me.lbOldKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbOldKey.Size = New System.Drawing.Size(104, 15)
        Me.lbOldKey.TabIndex = 27
        Me.lbOldKey.Text = "Old Product Key: "
        '
        'BtnApply
        '
        Me.BtnApply.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnApply.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnApply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApply.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.BtnApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnApply.Location = New System.Drawing.Point(282, 198)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnApply.Size = New System.Drawing.Size(80, 25)
        Me.BtnApply.TabIndex = 5
        Me.BtnApply.Text = "OK"
        Me.BtnApply.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(282, 262)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(161, 93)
        Me.txtEmail.MaxLength = 0
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(200, 22)
        Me.txtEmail.TabIndex = 2
        '
        'txtProductKey
        '
        Me.txtProductKey.AcceptsReturn = True
        Me.txtProductKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtProductKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProductKey.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProductKey.Location = New System.Drawing.Point(161, 160)
        Me.txtProductKey.MaxLength = 15
        Me.txtProductKey.Name = "txtProductKey"
        Me.txtProductKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProductKey.Size = New System.Drawing.Size(200, 25)
        Me.txtProductKey.TabIndex = 3
        Me.txtProductKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraApply
        '
        Me.fraApply.BackColor = System.Drawing.Color.Transparent
        Me.fraApply.Controls.Add(Me.lblKeyApply)
        Me.fraApply.Controls.Add(Me.Label14)
        Me.fraApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraApply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraApply.Location = New System.Drawing.Point(15, 200)
        Me.fraApply.Name = "fraApply"
        Me.fraApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraApply.Size = New System.Drawing.Size(355, 60)
        Me.fraApply.TabIndex = 10
        Me.fraApply.Visible = False
        '
        'lblKeyApply
        '
        Me.lblKeyApply.AutoSize = True
        Me.lblKeyApply.BackColor = System.Drawing.Color.Transparent
        Me.lblKeyApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeyApply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyApply.ForeColor = System.Drawing.Color.Black
        Me.lblKeyApply.Location = New System.Drawing.Point(5, 8)
        Me.lblKeyApply.Name = "lblKeyApply"
        Me.lblKeyApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeyApply.Size = New System.Drawing.Size(341, 16)
        Me.lblKeyApply.TabIndex = 11
        Me.lblKeyApply.Text = "Your new Product key and email have been applied."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(5, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(250, 16)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Click OK to begin using your software."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 15)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Email Address: "
        '
        'lbXLkey
        '
        Me.lbXLkey.BackColor = System.Drawing.Color.Transparent
        Me.lbXLkey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbXLkey.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbXLkey.ForeColor = System.Drawing.Color.Black
        Me.lbXLkey.Location = New System.Drawing.Point(19, 47)
        Me.lbXLkey.Name = "lbXLkey"
        Me.lbXLkey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbXLkey.Size = New System.Drawing.Size(340, 34)
        Me.lbXLkey.TabIndex = 6
        Me.lbXLkey.Text = "Enter your XL version Product Key in order to unlock the features in your softwar" &
    "e."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(16, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(248, 28)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Install Product Key"
        '
        'lblNewKey
        '
        Me.lblNewKey.AutoSize = True
        Me.lblNewKey.BackColor = System.Drawing.Color.Transparent
        Me.lblNewKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewKey.ForeColor = System.Drawing.Color.Black
        Me.lblNewKey.Location = New System.Drawing.Point(24, 163)
        Me.lblNewKey.Name = "lblNewKey"
        Me.lblNewKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewKey.Size = New System.Drawing.Size(110, 15)
        Me.lblNewKey.TabIndex = 4
        Me.lblNewKey.Text = "New Product Key: "
        '
        'UpgradeVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(379, 297)
        Me.Controls.Add(Me.picRegister)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(395, 380)
        Me.MinimizeBox = False
        Me.Name = "UpgradeVersion"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade To XL Version"
        Me.picRegister.ResumeLayout(False)
        Me.picRegister.PerformLayout()
        Me.fraApply.ResumeLayout(False)
        Me.fraApply.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picRegister As System.Windows.Forms.Panel
    Public WithEvents BtnApply As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents txtProductKey As System.Windows.Forms.TextBox
    Public WithEvents fraApply As System.Windows.Forms.Panel
    Public WithEvents lblKeyApply As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lbXLkey As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lblNewKey As System.Windows.Forms.Label
    Public WithEvents lbCurrentKey As System.Windows.Forms.Label
    Public WithEvents lbOldKey As System.Windows.Forms.Label
End Class
