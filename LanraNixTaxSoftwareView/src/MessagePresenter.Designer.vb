<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessagePresenter
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.lstMessages = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnOk.Location = New System.Drawing.Point(420, 232)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(90, 25)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCopyToClipboard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnCopyToClipboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopyToClipboard.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(10, 232)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(120, 25)
        Me.btnCopyToClipboard.TabIndex = 2
        Me.btnCopyToClipboard.Text = "Copy to Clipboard"
        Me.btnCopyToClipboard.UseVisualStyleBackColor = True
        '
        'lstMessages
        '
        Me.lstMessages.BackColor = System.Drawing.Color.White
        Me.lstMessages.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMessages.FormattingEnabled = True
        Me.lstMessages.HorizontalScrollbar = True
        Me.lstMessages.ItemHeight = 16
        Me.lstMessages.Location = New System.Drawing.Point(7, 7)
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.ScrollAlwaysVisible = True
        Me.lstMessages.Size = New System.Drawing.Size(510, 212)
        Me.lstMessages.TabIndex = 3
        Me.lstMessages.TabStop = False
        '
        'MessagePresenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(524, 266)
        Me.Controls.Add(Me.lstMessages)
        Me.Controls.Add(Me.btnCopyToClipboard)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(540, 305)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(540, 305)
        Me.Name = "MessagePresenter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Error List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents lstMessages As System.Windows.Forms.ListBox
End Class
