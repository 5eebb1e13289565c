<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class BackupRestore
	Inherits System.Windows.Forms.Form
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
    Public WithEvents cmdRestore As System.Windows.Forms.Button
    Public WithEvents cmdBackup As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.cmdClose = New System.Windows.Forms.Button()
    Me.cmdRestore = New System.Windows.Forms.Button()
    Me.cmdBackup = New System.Windows.Forms.Button()
    Me.cmdHelp = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'cmdClose
    '
    Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
    Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
    Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdClose.Location = New System.Drawing.Point(243, 12)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdClose.Size = New System.Drawing.Size(70, 25)
    Me.cmdClose.TabIndex = 6
    Me.cmdClose.TabStop = False
    Me.cmdClose.Text = "Close"
    Me.cmdClose.UseVisualStyleBackColor = False
    '
    'cmdRestore
    '
    Me.cmdRestore.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdRestore.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdRestore.FlatAppearance.BorderColor = System.Drawing.Color.Gray
    Me.cmdRestore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
    Me.cmdRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cmdRestore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdRestore.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdRestore.Location = New System.Drawing.Point(165, 12)
    Me.cmdRestore.Name = "cmdRestore"
    Me.cmdRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdRestore.Size = New System.Drawing.Size(70, 25)
    Me.cmdRestore.TabIndex = 5
    Me.cmdRestore.TabStop = False
    Me.cmdRestore.Text = "Restore"
    Me.cmdRestore.UseVisualStyleBackColor = False
    '
    'cmdBackup
    '
    Me.cmdBackup.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdBackup.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdBackup.FlatAppearance.BorderColor = System.Drawing.Color.Gray
    Me.cmdBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
    Me.cmdBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cmdBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdBackup.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdBackup.Location = New System.Drawing.Point(87, 12)
    Me.cmdBackup.Name = "cmdBackup"
    Me.cmdBackup.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdBackup.Size = New System.Drawing.Size(70, 25)
    Me.cmdBackup.TabIndex = 4
    Me.cmdBackup.TabStop = False
    Me.cmdBackup.Text = "Back up"
    Me.cmdBackup.UseVisualStyleBackColor = False
    '
    'cmdHelp
    '
    Me.cmdHelp.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdHelp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
    Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
    Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cmdHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdHelp.Location = New System.Drawing.Point(9, 12)
    Me.cmdHelp.Name = "cmdHelp"
    Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdHelp.Size = New System.Drawing.Size(70, 25)
    Me.cmdHelp.TabIndex = 3
    Me.cmdHelp.TabStop = False
    Me.cmdHelp.Text = "Help"
    Me.cmdHelp.UseVisualStyleBackColor = False
    '
    'BackupRestore
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BackColor = System.Drawing.SystemColors.ControlLight
    Me.ClientSize = New System.Drawing.Size(324, 46)
    Me.ControlBox = False
    Me.Controls.Add(Me.cmdClose)
    Me.Controls.Add(Me.cmdRestore)
    Me.Controls.Add(Me.cmdBackup)
    Me.Controls.Add(Me.cmdHelp)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(340, 85)
    Me.MinimumSize = New System.Drawing.Size(340, 85)
    Me.Name = "BackupRestore"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Title"
    Me.ResumeLayout(False)

  End Sub
#End Region
End Class
