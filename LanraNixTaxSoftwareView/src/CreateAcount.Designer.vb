<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateAcount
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
        Me.btnPreStep = New System.Windows.Forms.Button()
        Me.btnNextStep = New System.Windows.Forms.Button()
        Me.CreateAccountStep11 = New LanraNix.TaxSoftware.View.CreateAccountStep1()
        Me.CreateAccountStep31 = New LanraNix.TaxSoftware.View.CreateAccountStep3()
        Me.CreateAccountStep21 = New LanraNix.TaxSoftware.View.CreateAccountStep2()
        Me.SuspendLayout()
        '
        'btnPreStep
        '
        Me.btnPreStep.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPreStep.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnPreStep.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnPreStep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreStep.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnPreStep.Location = New System.Drawing.Point(22, 350)
        Me.btnPreStep.Name = "btnPreStep"
        Me.btnPreStep.Size = New System.Drawing.Size(149, 27)
        Me.btnPreStep.TabIndex = 1
        Me.btnPreStep.Text = "Cancel"
        Me.btnPreStep.UseVisualStyleBackColor = False
        '
        'btnNextStep
        '
        Me.btnNextStep.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNextStep.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnNextStep.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnNextStep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNextStep.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnNextStep.Location = New System.Drawing.Point(217, 350)
        Me.btnNextStep.Name = "btnNextStep"
        Me.btnNextStep.Size = New System.Drawing.Size(149, 27)
        Me.btnNextStep.TabIndex = 2
        Me.btnNextStep.Text = "Continue to Next Step"
        Me.btnNextStep.UseVisualStyleBackColor = False
        '
        'CreateAccountStep11
        '
        Me.CreateAccountStep11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CreateAccountStep11.Location = New System.Drawing.Point(12, 12)
        Me.CreateAccountStep11.Name = "CreateAccountStep11"
        Me.CreateAccountStep11.Size = New System.Drawing.Size(369, 330)
        Me.CreateAccountStep11.TabIndex = 0
        '
        'CreateAccountStep31
        '
        Me.CreateAccountStep31.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CreateAccountStep31.Location = New System.Drawing.Point(12, 12)
        Me.CreateAccountStep31.Name = "CreateAccountStep31"
        Me.CreateAccountStep31.Size = New System.Drawing.Size(369, 330)
        Me.CreateAccountStep31.TabIndex = 4
        Me.CreateAccountStep31.Visible = False
        '
        'CreateAccountStep21
        '
        Me.CreateAccountStep21.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CreateAccountStep21.Location = New System.Drawing.Point(12, 12)
        Me.CreateAccountStep21.Name = "CreateAccountStep21"
        Me.CreateAccountStep21.Size = New System.Drawing.Size(369, 330)
        Me.CreateAccountStep21.TabIndex = 3
        Me.CreateAccountStep21.Visible = False
        '
        'CreateAcount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(389, 391)
        Me.Controls.Add(Me.btnNextStep)
        Me.Controls.Add(Me.btnPreStep)
        Me.Controls.Add(Me.CreateAccountStep11)
        Me.Controls.Add(Me.CreateAccountStep31)
        Me.Controls.Add(Me.CreateAccountStep21)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(405, 430)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(405, 300)
        Me.Name = "CreateAcount"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Acount"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CreateAccountStep11 As CreateAccountStep1
    Friend WithEvents btnPreStep As System.Windows.Forms.Button
    Friend WithEvents btnNextStep As System.Windows.Forms.Button
    Friend WithEvents CreateAccountStep21 As CreateAccountStep2
    Friend WithEvents CreateAccountStep31 As CreateAccountStep3
End Class
