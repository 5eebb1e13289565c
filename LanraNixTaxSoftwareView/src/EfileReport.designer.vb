<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EfileReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New Label()
        Me.cboPayer = New ComboBox()
        Me.cmdClose = New Button()
        Me.cmdPrint = New Button()
        Me.dgvEfile = New DataGridView()
        CType(Me.dgvEfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(40, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Payer/Company:"
        '
        'cboPayer
        '
        Me.cboPayer.BackColor = System.Drawing.Color.White
        Me.cboPayer.Cursor = Cursors.Default
        Me.cboPayer.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboPayer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayer.Location = New System.Drawing.Point(147, 9)
        Me.cboPayer.MaxDropDownItems = 15
        Me.cboPayer.Name = "cboPayer"
        Me.cboPayer.RightToLeft = RightToLeft.No
        Me.cboPayer.Size = New System.Drawing.Size(270, 22)
        Me.cboPayer.TabIndex = 2
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(482, 280)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(90, 27)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrint.Cursor = Cursors.Default
        Me.cmdPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdPrint.FlatStyle = FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(380, 280)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(90, 27)
        Me.cmdPrint.TabIndex = 6
        Me.cmdPrint.Text = "View / Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'dgvEfile
        '
        Me.dgvEfile.AllowUserToAddRows = False
        Me.dgvEfile.AllowUserToDeleteRows = False
        Me.dgvEfile.AllowUserToOrderColumns = True
        Me.dgvEfile.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvEfile.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEfile.Location = New System.Drawing.Point(12, 42)
        Me.dgvEfile.Name = "dgvEfile"
        Me.dgvEfile.ReadOnly = True
        Me.dgvEfile.Size = New System.Drawing.Size(560, 228)
        Me.dgvEfile.TabIndex = 11
        '
        'EfileReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(584, 317)
        Me.Controls.Add(Me.dgvEfile)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cboPayer)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(543, 0)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(638, 385)
        Me.MinimizeBox = False
        Me.Name = "EfileReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "E-filed Recipient List"
        CType(Me.dgvEfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Public WithEvents cboPayer As ComboBox
    Public WithEvents cmdClose As Button
    Public WithEvents cmdPrint As Button
    Friend WithEvents dgvEfile As DataGridView
End Class
