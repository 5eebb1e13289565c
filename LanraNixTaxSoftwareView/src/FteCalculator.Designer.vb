<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FteCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblEmployees As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents picFTE As System.Windows.Forms.Panel
    Public WithEvents txtFullTime As System.Windows.Forms.TextBox
    Public WithEvents txtPartTime As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblFTE As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFullTime As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblPartTime As System.Windows.Forms.Label
    Public WithEvents lblNote As System.Windows.Forms.Label
    Public WithEvents picCalculator As System.Windows.Forms.Panel
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FteCalculator))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picFTE = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEmployees = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picCalculator = New System.Windows.Forms.Panel()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.txtFullTime = New System.Windows.Forms.TextBox()
        Me.txtPartTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFTE = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFullTime = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPartTime = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.picFTE.SuspendLayout()
        Me.picCalculator.SuspendLayout()
        Me.SuspendLayout()
        '
        'picFTE
        '
        Me.picFTE.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picFTE.Controls.Add(Me.cmdClose)
        Me.picFTE.Controls.Add(Me.cmdBack)
        Me.picFTE.Controls.Add(Me.Label6)
        Me.picFTE.Controls.Add(Me.Label5)
        Me.picFTE.Controls.Add(Me.lblEmployees)
        Me.picFTE.Controls.Add(Me.Label3)
        Me.picFTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFTE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picFTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picFTE.Location = New System.Drawing.Point(500, 8)
        Me.picFTE.Name = "picFTE"
        Me.picFTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFTE.Size = New System.Drawing.Size(473, 420)
        Me.picFTE.TabIndex = 11
        Me.picFTE.TabStop = True
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(276, 222)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(79, 25)
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "OK"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdBack.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Location = New System.Drawing.Point(116, 221)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(144, 27)
        Me.cmdBack.TabIndex = 19
        Me.cmdBack.Text = "Back to Calculator"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(20, 320)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(447, 87)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = resources.GetString("Label6.Text")
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(96, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(281, 25)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "full-time equivalent employees"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEmployees
        '
        Me.lblEmployees.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployees.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployees.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployees.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployees.Location = New System.Drawing.Point(184, 104)
        Me.lblEmployees.Name = "lblEmployees"
        Me.lblEmployees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployees.Size = New System.Drawing.Size(113, 27)
        Me.lblEmployees.TabIndex = 14
        Me.lblEmployees.Text = "Label5"
        Me.lblEmployees.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(176, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 25)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "You have"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picCalculator
        '
        Me.picCalculator.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picCalculator.Controls.Add(Me.cmdCalculate)
        Me.picCalculator.Controls.Add(Me.cmdClear)
        Me.picCalculator.Controls.Add(Me.txtFullTime)
        Me.picCalculator.Controls.Add(Me.txtPartTime)
        Me.picCalculator.Controls.Add(Me.Label1)
        Me.picCalculator.Controls.Add(Me.lblFTE)
        Me.picCalculator.Controls.Add(Me.Label2)
        Me.picCalculator.Controls.Add(Me.lblFullTime)
        Me.picCalculator.Controls.Add(Me.Label4)
        Me.picCalculator.Controls.Add(Me.lblPartTime)
        Me.picCalculator.Controls.Add(Me.lblNote)
        Me.picCalculator.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCalculator.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCalculator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCalculator.Location = New System.Drawing.Point(4, 7)
        Me.picCalculator.Name = "picCalculator"
        Me.picCalculator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCalculator.Size = New System.Drawing.Size(473, 420)
        Me.picCalculator.TabIndex = 0
        Me.picCalculator.TabStop = True
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCalculate.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdCalculate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdCalculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdCalculate.Location = New System.Drawing.Point(246, 320)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.Size = New System.Drawing.Size(101, 25)
        Me.cmdCalculate.TabIndex = 14
        Me.cmdCalculate.Text = "Calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClear.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdClear.Location = New System.Drawing.Point(96, 320)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(101, 26)
        Me.cmdClear.TabIndex = 13
        Me.cmdClear.Text = "Clear Fields"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'txtFullTime
        '
        Me.txtFullTime.AcceptsReturn = True
        Me.txtFullTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtFullTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFullTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFullTime.Location = New System.Drawing.Point(354, 87)
        Me.txtFullTime.MaxLength = 0
        Me.txtFullTime.Name = "txtFullTime"
        Me.txtFullTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFullTime.Size = New System.Drawing.Size(100, 21)
        Me.txtFullTime.TabIndex = 1
        Me.txtFullTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartTime
        '
        Me.txtPartTime.AcceptsReturn = True
        Me.txtPartTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartTime.Location = New System.Drawing.Point(354, 165)
        Me.txtPartTime.MaxLength = 0
        Me.txtPartTime.Name = "txtPartTime"
        Me.txtPartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartTime.Size = New System.Drawing.Size(100, 21)
        Me.txtPartTime.TabIndex = 2
        Me.txtPartTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(327, 47)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Note:  Part-time employees are those who worked on avereage less than 30 hours pe" & _
    "r week, but more than 120 days per year."
        '
        'lblFTE
        '
        Me.lblFTE.BackColor = System.Drawing.Color.Transparent
        Me.lblFTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTE.Location = New System.Drawing.Point(20, 14)
        Me.lblFTE.Name = "lblFTE"
        Me.lblFTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTE.Size = New System.Drawing.Size(434, 67)
        Me.lblFTE.TabIndex = 10
        Me.lblFTE.Text = resources.GetString("lblFTE.Text")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(297, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Enter the number of full-time employees:"
        '
        'lblFullTime
        '
        Me.lblFullTime.BackColor = System.Drawing.Color.Transparent
        Me.lblFullTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFullTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFullTime.Location = New System.Drawing.Point(20, 114)
        Me.lblFullTime.Name = "lblFullTime"
        Me.lblFullTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFullTime.Size = New System.Drawing.Size(327, 34)
        Me.lblFullTime.TabIndex = 8
        Me.lblFullTime.Text = "Note:  Full-time is considered an employee who works 30 or more hours per week fo" & _
    "r more than 120 days in a year."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(297, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Enter the hours worked by part-time employees: "
        '
        'lblPartTime
        '
        Me.lblPartTime.BackColor = System.Drawing.Color.Transparent
        Me.lblPartTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPartTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartTime.Location = New System.Drawing.Point(20, 187)
        Me.lblPartTime.Name = "lblPartTime"
        Me.lblPartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPartTime.Size = New System.Drawing.Size(327, 60)
        Me.lblPartTime.TabIndex = 6
        Me.lblPartTime.Text = "Enter the number of hours worked by part-time employees during the calendar year " & _
    "(do not include hours worked by seasonal employees who have worked 120 days or l" & _
    "ess during the year.)"
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNote.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNote.Location = New System.Drawing.Point(14, 367)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNote.Size = New System.Drawing.Size(447, 50)
        Me.lblNote.TabIndex = 5
        Me.lblNote.Text = "Note:  If the total number for either full-time employees or the number of hours " & _
    "worked by part-time employees isn't a whole number, round the number down to the" & _
    " nearest whole number."
        '
        'FteCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(482, 432)
        Me.Controls.Add(Me.picFTE)
        Me.Controls.Add(Me.picCalculator)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FteCalculator"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FTE Calculator"
        Me.picFTE.ResumeLayout(False)
        Me.picCalculator.ResumeLayout(False)
        Me.picCalculator.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdCalculate As System.Windows.Forms.Button
End Class
