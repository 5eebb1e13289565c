<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateAccountStep3
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblAccountMsg = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbCreateAcct = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEfileCost = New System.Windows.Forms.Label()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.lbCompany = New System.Windows.Forms.Label()
        Me.lbName2 = New System.Windows.Forms.Label()
        Me.lbName1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(154, 16)
        Me.Label6.TabIndex = 387
        Me.Label6.Text = "Account Setup-Confirm"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblAccountMsg
        '
        Me.lblAccountMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccountMsg.Font = New System.Drawing.Font("Arial", 7.75!)
        Me.lblAccountMsg.ForeColor = System.Drawing.Color.Black
        Me.lblAccountMsg.Location = New System.Drawing.Point(10, 26)
        Me.lblAccountMsg.Name = "lblAccountMsg"
        Me.lblAccountMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccountMsg.Size = New System.Drawing.Size(295, 28)
        Me.lblAccountMsg.TabIndex = 388
        Me.lblAccountMsg.Text = "Please take a moment to confirm the following information then click"
        Me.lblAccountMsg.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(41, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(83, 15)
        Me.Label7.TabIndex = 393
        Me.Label7.Text = "Last Name:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(68, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(56, 15)
        Me.Label8.TabIndex = 394
        Me.Label8.Text = "Company:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCreateAcct
        '
        Me.lbCreateAcct.BackColor = System.Drawing.Color.Transparent
        Me.lbCreateAcct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbCreateAcct.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCreateAcct.ForeColor = System.Drawing.Color.Black
        Me.lbCreateAcct.Location = New System.Drawing.Point(61, 39)
        Me.lbCreateAcct.Name = "lbCreateAcct"
        Me.lbCreateAcct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCreateAcct.Size = New System.Drawing.Size(100, 15)
        Me.lbCreateAcct.TabIndex = 401
        Me.lbCreateAcct.Text = "Create Account."
        Me.lbCreateAcct.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(54, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 402
        Me.Label2.Text = "First Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblEfileCost)
        Me.Panel1.Controls.Add(Me.lbEmail)
        Me.Panel1.Controls.Add(Me.lbCompany)
        Me.Panel1.Controls.Add(Me.lbName2)
        Me.Panel1.Controls.Add(Me.lbName1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lbCreateAcct)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblAccountMsg)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 190)
        Me.Panel1.TabIndex = 2
        '
        'lblEfileCost
        '
        Me.lblEfileCost.BackColor = System.Drawing.Color.Transparent
        Me.lblEfileCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEfileCost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEfileCost.ForeColor = System.Drawing.Color.Black
        Me.lblEfileCost.Location = New System.Drawing.Point(20, 148)
        Me.lblEfileCost.Name = "lblEfileCost"
        Me.lblEfileCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEfileCost.Size = New System.Drawing.Size(300, 32)
        Me.lblEfileCost.TabIndex = 432
        Me.lblEfileCost.Text = "Note:  First {0} filings are free.  After the {0}th filing you will be charged $1." &
    "65 per form for E-file Only."
        Me.lblEfileCost.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbEmail
        '
        Me.lbEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail.ForeColor = System.Drawing.Color.Black
        Me.lbEmail.Location = New System.Drawing.Point(130, 120)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbEmail.Size = New System.Drawing.Size(200, 15)
        Me.lbEmail.TabIndex = 422
        Me.lbEmail.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbCompany
        '
        Me.lbCompany.BackColor = System.Drawing.Color.Transparent
        Me.lbCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCompany.ForeColor = System.Drawing.Color.Black
        Me.lbCompany.Location = New System.Drawing.Point(130, 101)
        Me.lbCompany.Name = "lbCompany"
        Me.lbCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCompany.Size = New System.Drawing.Size(200, 15)
        Me.lbCompany.TabIndex = 421
        Me.lbCompany.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbName2
        '
        Me.lbName2.BackColor = System.Drawing.Color.Transparent
        Me.lbName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbName2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName2.ForeColor = System.Drawing.Color.Black
        Me.lbName2.Location = New System.Drawing.Point(130, 82)
        Me.lbName2.Name = "lbName2"
        Me.lbName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbName2.Size = New System.Drawing.Size(200, 15)
        Me.lbName2.TabIndex = 420
        Me.lbName2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbName1
        '
        Me.lbName1.BackColor = System.Drawing.Color.Transparent
        Me.lbName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbName1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName1.ForeColor = System.Drawing.Color.Black
        Me.lbName1.Location = New System.Drawing.Point(130, 63)
        Me.lbName1.Name = "lbName1"
        Me.lbName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbName1.Size = New System.Drawing.Size(200, 15)
        Me.lbName1.TabIndex = 419
        Me.lbName1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(27, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 404
        Me.Label3.Text = "Email:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CreateAccountStep3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CreateAccountStep3"
        Me.Size = New System.Drawing.Size(369, 200)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Label6 As Label
    Public WithEvents lblAccountMsg As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Public WithEvents lbCreateAcct As Label
    Public WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Public WithEvents lbCompany As Label
    Public WithEvents lbName2 As Label
    Public WithEvents lbName1 As Label
    Public WithEvents lblEfileCost As Label
    Public WithEvents lbEmail As Label
    Public WithEvents Label3 As Label
End Class
