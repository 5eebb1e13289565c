<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoConnection
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lbRegister As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lbRegister = New System.Windows.Forms.Label()
        Me.lbCheckInternet = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(100, 73)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(104, 25)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Continue"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lbRegister
        '
        Me.lbRegister.BackColor = System.Drawing.Color.Transparent
        Me.lbRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRegister.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRegister.Location = New System.Drawing.Point(15, 14)
        Me.lbRegister.Name = "lbRegister"
        Me.lbRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRegister.Size = New System.Drawing.Size(275, 50)
        Me.lbRegister.TabIndex = 0
        Me.lbRegister.Text = "The Registration process is not complete since your PC is not connected to the In" &
    "ternet.  Click ""Continue"" to use your software NORMALLY."
        '
        'lbCheckInternet
        '
        Me.lbCheckInternet.AutoSize = True
        Me.lbCheckInternet.BackColor = System.Drawing.Color.Transparent
        Me.lbCheckInternet.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbCheckInternet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCheckInternet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbCheckInternet.Location = New System.Drawing.Point(307, 27)
        Me.lbCheckInternet.Name = "lbCheckInternet"
        Me.lbCheckInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCheckInternet.Size = New System.Drawing.Size(287, 15)
        Me.lbCheckInternet.TabIndex = 2
        Me.lbCheckInternet.Text = "Please connect to the Internet to check for Updates."
        '
        'NoConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(299, 111)
        Me.Controls.Add(Me.lbCheckInternet)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lbRegister)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(315, 150)
        Me.Name = "NoConnection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "No Internet Connection Detected"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Public WithEvents lbCheckInternet As Label
End Class
