Partial Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.txtL27_TIN.TabIndex = 47
        Me.txtL27_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel83
        '
        Me.Panel83.BackColor = System.Drawing.Color.Transparent
        Me.Panel83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel83.Controls.Add(Me.txtL27_Name)
        Me.Panel83.Controls.Add(Me.Label68)
        Me.Panel83.Location = New System.Drawing.Point(5, 184)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(185, 26)
        Me.Panel83.TabIndex = 166
        Me.Panel83.TabStop = True
        '
        'txtL27_Name
        '
        Me.txtL27_Name.BackColor = System.Drawing.Color.White
        Me.txtL27_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL27_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL27_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL27_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL27_Name.Location = New System.Drawing.Point(17, 5)
        Me.txtL27_Name.MaxLength = 47
        Me.txtL27_Name.Name = "txtL27_Name"
        Me.txtL27_Name.ReadOnly = True
        Me.txtL27_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL27_Name.Size = New System.Drawing.Size(164, 13)
        Me.txtL27_Name.TabIndex = 46
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label68.Location = New System.Drawing.Point(0, 4)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(19, 14)
        Me.Label68.TabIndex = 476
        Me.Label68.Text = "33"
        '
        'Panel217
        '
        Me.Panel217.BackColor = System.Drawing.Color.Transparent
        Me.Panel217.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel217.Controls.Add(Me.chkIs25Oct)
        Me.Panel217.Location = New System.Drawing.Point(654, 134)
        Me.Panel217.Name = "Panel217"
        Me.Panel217.Size = New System.Drawing.Size(33, 26)
        Me.Panel217.TabIndex = 147
        Me.Panel217.TabStop = True
        '
        'chkIs25Oct
        '
        Me.chkIs25Oct.AutoSize = True
        Me.chkIs25Oct.Enabled = False
        Me.chkIs25Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Oct.Name = "chkIs25Oct"
        Me.chkIs25Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Oct.TabIndex = 483
        Me.chkIs25Oct.TabStop = False
        Me.chkIs25Oct.UseVisualStyleBackColor = True
        '
        'Panel85
        '
        Me.Panel85.BackColor = System.Drawing.Color.Transparent
        Me.Panel85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel85.Controls.Add(Me.chkIs26Nov)
        Me.Panel85.Location = New System.Drawing.Point(685, 159)
        Me.Panel85.Name = "Panel85"
        Me.Panel85.Size = New System.Drawing.Size(33, 26)
        Me.Panel85.TabIndex = 164
        Me.Panel85.TabStop = True
        '
        'chkIs26Nov
        '
        Me.chkIs26Nov.AutoSize = True
        Me.chkIs26Nov.Enabled = False
        Me.chkIs26Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs26Nov.Name = "chkIs26Nov"
        Me.chkIs26Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs26Nov.TabIndex = 483
        Me.chkIs26Nov.TabStop = False
        Me.chkIs26Nov.UseVisualStyleBackColor = True
        '
        'Panel86
        '
        Me.Panel86.BackColor = System.Drawing.Color.Transparent
        Me.Panel86.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel86.Controls.Add(Me.chkIs26Oct)
        Me.Panel86.Location = New System.Drawing.Point(654, 159)
        Me.Panel86.Name = "Panel86"
        Me.Panel86.Size = New System.Drawing.Size(33, 26)
        Me.Panel86.TabIndex = 163
        Me.Panel86.TabStop = True
        '
        'chkIs26Oct
        '
        Me.chkIs26Oct.AutoSize = True
        Me.chkIs26Oct.Enabled = False
        Me.chkIs26Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs26Oct.Name = "chkIs26Oct"
        Me.chkIs26Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs26Oct.TabIndex = 483
        Me.chkIs26Oct.TabStop = False
        Me.chkIs26Oct.UseVisualStyleBackColor = True
        '
        'Panel87
        '
        Me.Panel87.BackColor = System.Drawing.Color.Transparent
        Me.Panel87.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel87.Controls.Add(Me.chkIs26Sep)
        Me.Panel87.Location = New System.Drawing.Point(622, 159)
        Me.Panel87.Name = "Panel87"
        Me.Panel87.Size = New System.Drawing.Size(33, 26)
        Me.Panel87.TabIndex = 162
        Me.Panel87.TabStop = True
        '
        'chkIs26Sep
        '
        Me.chkIs26Sep.AutoSize = True
        Me.chkIs26Sep.Enabled = False
        Me.chkIs26Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs26Sep.Name = "chkIs26Sep"
        Me.chkIs26Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs26Sep.TabIndex = 483
        Me.chkIs26Sep.TabStop = False
        Me.chkIs26Sep.UseVisualStyleBackColor = True
        '
        'Panel88
        '
        Me.Panel88.BackColor = System.Drawing.Color.Transparent
        Me.Panel88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel88.Controls.Add(Me.chkIs26Aug)
        Me.Panel88.Location = New System.Drawing.Point(591, 159)
        Me.Panel88.Name = "Panel88"
        Me.Panel88.Size = New System.Drawing.Size(33, 26)
        Me.Panel88.TabIndex = 161
        Me.Panel88.TabStop = True
        '
        'chkIs26Aug
        '
        Me.chkIs26Aug.AutoSize = True
        Me.chkIs26Aug.Enabled = False
        Me.chkIs26Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs26Aug.Name = "chkIs26Aug"
        Me.chkIs26Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs26Aug.TabIndex = 483
        Me.chkIs26Aug.TabStop = False
        Me.chkIs26Aug.UseVisualStyleBackColor = True
        '
        'Panel89
        '
        Me.Panel89.BackColor = System.Drawing.Color.Transparent
        Me.Panel89.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel89.Controls.Add(Me.chkIs26Dec)
        Me.Panel89.Location = New System.Drawing.Point(716, 159)
        Me.Panel89.Name = "Panel89"
        Me.Panel89.Size = New System.Drawing.Size(33, 26)
        Me.Panel89.TabIndex = 165
        Me.Panel89.TabStop = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.chkIs17May)
        Me.Panel10.Location = New System.Drawing.Point(493, 129)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(34, 32)
        Me.Panel10.TabIndex = 15
        Me.Panel10.TabStop = True
        '
        'chkIs17May
        '
        Me.chkIs17May.AutoSize = True
        Me.chkIs17May.Enabled = False
        Me.chkIs17May.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17May.Name = "chkIs17May"
        Me.chkIs17May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17May.TabIndex = 483
        Me.chkIs17May.TabStop = False
        Me.chkIs17May.UseVisualStyleBackColor = True
        '
        'Panel225
        '
        Me.Panel225.BackColor = System.Drawing.Color.Transparent
        Me.Panel225.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel225.Controls.Add(Me.chkIs25Feb)
        Me.Panel225.Location = New System.Drawing.Point(403, 134)
        Me.Panel225.Name = "Panel225"
        Me.Panel225.Size = New System.Drawing.Size(33, 26)
        Me.Panel225.TabIndex = 139
        Me.Panel225.TabStop = True
        '
        'chkIs25Feb
        '
        Me.chkIs25Feb.AutoSize = True
        Me.chkIs25Feb.Enabled = False
        Me.chkIs25Feb.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Feb.Name = "chkIs25Feb"
        Me.chkIs25Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Feb.TabIndex = 483
        Me.chkIs25Feb.TabStop = False
        Me.chkIs25Feb.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.chkIs17Mar)
        Me.Panel17.Location = New System.Drawing.Point(428, 129)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(34, 32)
        Me.Panel17.TabIndex = 13
        Me.Panel17.TabStop = True
        '
        'chkIs17Mar
        '
        Me.chkIs17Mar.AutoSize = True
        Me.chkIs17Mar.Enabled = False
        Me.chkIs17Mar.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Mar.Name = "chkIs17Mar"
        Me.chkIs17Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Mar.TabIndex = 483
        Me.chkIs17Mar.TabStop = False
        Me.chkIs17Mar.UseVisualStyleBackColor = True
        '
        'Panel224
        '
        Me.Panel224.BackColor = System.Drawing.Color.Transparent
        Me.Panel224.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel224.Controls.Add(Me.chkIs25Mar)
        Me.Panel224.Location = New System.Drawing.Point(435, 134)
        Me.Panel224.Name = "Panel224"
        Me.Panel224.Size = New System.Drawing.Size(33, 26)
        Me.Panel224.TabIndex = 140
        Me.Panel224.TabStop = True
        '
        'chkIs25Mar
        '
        Me.chkIs25Mar.AutoSize = True
        Me.chkIs25Mar.Enabled = False
        Me.chkIs25Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Mar.Name = "chkIs25Mar"
        Me.chkIs25Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Mar.TabIndex = 483
        Me.chkIs25Mar.TabStop = False
        Me.chkIs25Mar.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.chkIs17April)
        Me.Panel15.Location = New System.Drawing.Point(460, 129)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(34, 32)
        Me.Panel15.TabIndex = 14
        Me.Panel15.TabStop = True
        '
        'chkIs17April
        '
        Me.chkIs17April.AutoSize = True
        Me.chkIs17April.Enabled = False
        Me.chkIs17April.Location = New System.Drawing.Point(9, 9)
        Me.chkIs17April.Name = "chkIs17April"
        Me.chkIs17April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17April.TabIndex = 483
        Me.chkIs17April.TabStop = False
        Me.chkIs17April.UseVisualStyleBackColor = True
        '
        'Panel223
        '
        Me.Panel223.BackColor = System.Drawing.Color.Transparent
        Me.Panel223.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel223.Controls.Add(Me.chkIs25April)
        Me.Panel223.Location = New System.Drawing.Point(466, 134)
        Me.Panel223.Name = "Panel223"
        Me.Panel223.Size = New System.Drawing.Size(33, 26)
        Me.Panel223.TabIndex = 141
        Me.Panel223.TabStop = True
        '
        'chkIs25April
        '
        Me.chkIs25April.AutoSize = True
        Me.chkIs25April.Enabled = False
        Me.chkIs25April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25April.Name = "chkIs25April"
        Me.chkIs25April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25April.TabIndex = 483
        Me.chkIs25April.TabStop = False
        Me.chkIs25April.UseVisualStyleBackColor = True
        '
        'txtL25_Name
        '
        Me.txtL25_Name.BackColor = System.Drawing.Color.White
        Me.txtL25_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL25_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL25_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL25_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL25_Name.Location = New System.Drawing.Point(17, 5)
        Me.txtL25_Name.MaxLength = 47
        Me.txtL25_Name.Name = "txtL25_Name"
        Me.txtL25_Name.ReadOnly = True
        Me.txtL25_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL25_Name.Size = New System.Drawing.Size(164, 13)
        Me.txtL25_Name.TabIndex = 40
        '
        'Panel139
        '
        Me.Panel139.BackColor = System.Drawing.Color.Transparent
        Me.Panel139.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel139.Controls.Add(Me.Label60)
        Me.Panel139.Location = New System.Drawing.Point(493, 106)
        Me.Panel139.Name = "Panel139"
        Me.Panel139.Size = New System.Drawing.Size(34, 24)
        Me.Panel139.TabIndex = 1797
        Me.Panel139.TabStop = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label60.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label60.Location = New System.Drawing.Point(4, 4)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(27, 14)
        Me.Label60.TabIndex = 475
        Me.Label60.Text = "May"
        '
        'Panel218
        '
        Me.Panel218.BackColor = System.Drawing.Color.Transparent
        Me.Panel218.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel218.Controls.Add(Me.chkIs25Sep)
        Me.Panel218.Location = New System.Drawing.Point(622, 134)
        Me.Panel218.Name = "Panel218"
        Me.Panel218.Size = New System.Drawing.Size(33, 26)
        Me.Panel218.TabIndex = 146
        Me.Panel218.TabStop = True
        '
        'chkIs25Sep
        '
        Me.chkIs25Sep.AutoSize = True
        Me.chkIs25Sep.Enabled = False
        Me.chkIs25Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Sep.Name = "chkIs25Sep"
        Me.chkIs25Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Sep.TabIndex = 483
        Me.chkIs25Sep.TabStop = False
        Me.chkIs25Sep.UseVisualStyleBackColor = True
        '
        'Panel221
        '
        Me.Panel221.BackColor = System.Drawing.Color.Transparent
        Me.Panel221.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel221.Controls.Add(Me.chkIs25July)
        Me.Panel221.Location = New System.Drawing.Point(560, 134)
        Me.Panel221.Name = "Panel221"
        Me.Panel221.Size = New System.Drawing.Size(33, 26)
        Me.Panel221.TabIndex = 144
        Me.Panel221.TabStop = True
        '
        'chkIs25July
        '
        Me.chkIs25July.AutoSize = True
        Me.chkIs25July.Enabled = False
        Me.chkIs25July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25July.Name = "chkIs25July"
        Me.chkIs25July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25July.TabIndex = 483
        Me.chkIs25July.TabStop = False
        Me.chkIs25July.UseVisualStyleBackColor = True
        '
        'Panel135
        '
        Me.Panel135.BackColor = System.Drawing.Color.Transparent
        Me.Panel135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel135.Controls.Add(Me.Label56)
        Me.Panel135.Location = New System.Drawing.Point(428, 106)
        Me.Panel135.Name = "Panel135"
        Me.Panel135.Size = New System.Drawing.Size(34, 24)
        Me.Panel135.TabIndex = 1795
        Me.Panel135.TabStop = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label56.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label56.Location = New System.Drawing.Point(4, 4)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(25, 14)
        Me.Label56.TabIndex = 475
        Me.Label56.Text = "Mar"
        '
        'Panel220
        '
        Me.Panel220.BackColor = System.Drawing.Color.Transparent
        Me.Panel220.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel220.Controls.Add(Me.chkIs25Dec)
        Me.Panel220.Location = New System.Drawing.Point(716, 134)
        Me.Panel220.Name = "Panel220"
        Me.Panel220.Size = New System.Drawing.Size(33, 26)
        Me.Panel220.TabIndex = 149
        Me.Panel220.TabStop = True
        '
        'chkIs25Dec
        '
        Me.chkIs25Dec.AutoSize = True
        Me.chkIs25Dec.Enabled = False
        Me.chkIs25Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Dec.Name = "chkIs25Dec"
        Me.chkIs25Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Dec.TabIndex = 483
        Me.chkIs25Dec.TabStop = False
        Me.chkIs25Dec.UseVisualStyleBackColor = True
        '
        'Panel132
        '
        Me.Panel132.BackColor = System.Drawing.Color.Transparent
        Me.Panel132.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel132.Controls.Add(Me.Label125)
        Me.Panel132.Location = New System.Drawing.Point(363, 106)
        Me.Panel132.Name = "Panel132"
        Me.Panel132.Size = New System.Drawing.Size(34, 24)
        Me.Panel132.TabIndex = 1793
        Me.Panel132.TabStop = True
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label125.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label125.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label125.Location = New System.Drawing.Point(4, 4)
        Me.Label125.Name = "Label125"
        Me.Label125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label125.Size = New System.Drawing.Size(24, 14)
        Me.Label125.TabIndex = 475
        Me.Label125.Text = "Jan"
        '
        'Panel219
        '
        Me.Panel219.BackColor = System.Drawing.Color.Transparent
        Me.Panel219.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel219.Controls.Add(Me.chkIs25Aug)
        Me.Panel219.Location = New System.Drawing.Point(591, 134)
        Me.Panel219.Name = "Panel219"
        Me.Panel219.Size = New System.Drawing.Size(33, 26)
        Me.Panel219.TabIndex = 145
        Me.Panel219.TabStop = True
        '
        'chkIs25Aug
        '
        Me.chkIs25Aug.AutoSize = True
        Me.chkIs25Aug.Enabled = False
        Me.chkIs25Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Aug.Name = "chkIs25Aug"
        Me.chkIs25Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Aug.TabIndex = 483
        Me.chkIs25Aug.TabStop = False
        Me.chkIs25Aug.UseVisualStyleBackColor = True
        '
        'Panel134
        '
        Me.Panel134.BackColor = System.Drawing.Color.Transparent
        Me.Panel134.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel134.Controls.Add(Me.Label55)
        Me.Panel134.Location = New System.Drawing.Point(460, 106)
        Me.Panel134.Name = "Panel134"
        Me.Panel134.Size = New System.Drawing.Size(34, 24)
        Me.Panel134.TabIndex = 1796
        Me.Panel134.TabStop = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label55.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label55.Location = New System.Drawing.Point(4, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(25, 14)
        Me.Label55.TabIndex = 475
        Me.Label55.Text = "Apr"
        '
        'Panel222
        '
        Me.Panel222.BackColor = System.Drawing.Color.Transparent
        Me.Panel222.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel222.Controls.Add(Me.chkIs25May)
        Me.Panel222.Location = New System.Drawing.Point(498, 134)
        Me.Panel222.Name = "Panel222"
        Me.Panel222.Size = New System.Drawing.Size(33, 26)
        Me.Panel222.TabIndex = 142
        Me.Panel222.TabStop = True
        '
        'chkIs25May
        '
        Me.chkIs25May.AutoSize = True
        Me.chkIs25May.Enabled = False
        Me.chkIs25May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25May.Name = "chkIs25May"
        Me.chkIs25May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25May.TabIndex = 483
        Me.chkIs25May.TabStop = False
        Me.chkIs25May.UseVisualStyleBackColor = True
        '
        'Panel133
        '
        Me.Panel133.BackColor = System.Drawing.Color.Transparent
        Me.Panel133.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel133.Controls.Add(Me.Label53)
        Me.Panel133.Location = New System.Drawing.Point(395, 106)
        Me.Panel133.Name = "Panel133"
        Me.Panel133.Size = New System.Drawing.Size(34, 24)
        Me.Panel133.TabIndex = 1794
        Me.Panel133.TabStop = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label53.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label53.Location = New System.Drawing.Point(4, 4)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(25, 14)
        Me.Label53.TabIndex = 475
        Me.Label53.Text = "Feb"
        '
        'Panel226
        '
        Me.Panel226.BackColor = System.Drawing.Color.Transparent
        Me.Panel226.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel226.Controls.Add(Me.chkIs25June)
        Me.Panel226.Location = New System.Drawing.Point(529, 134)
        Me.Panel226.Name = "Panel226"
        Me.Panel226.Size = New System.Drawing.Size(33, 26)
        Me.Panel226.TabIndex = 143
        Me.Panel226.TabStop = True
        '
        'chkIs25June
        '
        Me.chkIs25June.AutoSize = True
        Me.chkIs25June.Enabled = False
        Me.chkIs25June.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25June.Name = "chkIs25June"
        Me.chkIs25June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25June.TabIndex = 483
        Me.chkIs25June.TabStop = False
        Me.chkIs25June.UseVisualStyleBackColor = True
        '
        'Panel227
        '
        Me.Panel227.BackColor = System.Drawing.Color.Transparent
        Me.Panel227.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel227.Controls.Add(Me.chkIs25Jan)
        Me.Panel227.Location = New System.Drawing.Point(371, 134)
        Me.Panel227.Name = "Panel227"
        Me.Panel227.Size = New System.Drawing.Size(33, 26)
        Me.Panel227.TabIndex = 138
        Me.Panel227.TabStop = True
        '
        'chkIs25Jan
        '
        Me.chkIs25Jan.AutoSize = True
        Me.chkIs25Jan.Enabled = False
        Me.chkIs25Jan.Location = New System.Drawing.Point(10, 5)
        Me.chkIs25Jan.Name = "chkIs25Jan"
        Me.chkIs25Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25Jan.TabIndex = 483
        Me.chkIs25Jan.TabStop = False
        Me.chkIs25Jan.UseVisualStyleBackColor = True
        '
        'Panel138
        '
        Me.Panel138.BackColor = System.Drawing.Color.Transparent
        Me.Panel138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel138.Controls.Add(Me.Label59)
        Me.Panel138.Location = New System.Drawing.Point(525, 106)
        Me.Panel138.Name = "Panel138"
        Me.Panel138.Size = New System.Drawing.Size(34, 24)
        Me.Panel138.TabIndex = 1798
        Me.Panel138.TabStop = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label59.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label59.Location = New System.Drawing.Point(3, 4)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(30, 14)
        Me.Label59.TabIndex = 475
        Me.Label59.Text = "June"
        '
        'txtL25_TIN
        '
        Me.txtL25_TIN.AcceptsReturn = True
        Me.txtL25_TIN.BackColor = System.Drawing.Color.White
        Me.txtL25_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL25_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL25_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL25_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL25_TIN.Location = New System.Drawing.Point(1, 5)
        Me.txtL25_TIN.MaxLength = 11
        Me.txtL25_TIN.Name = "txtL25_TIN"
        Me.txtL25_TIN.ReadOnly = True
        Me.txtL25_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL25_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL25_TIN.TabIndex = 41
        Me.txtL25_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label71.Location = New System.Drawing.Point(0, 4)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(19, 14)
        Me.Label71.TabIndex = 476
        Me.Label71.Text = "31"
        '
        'Panel228
        '
        Me.Panel228.BackColor = System.Drawing.Color.Transparent
        Me.Panel228.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel228.Controls.Add(Me.chkIs25AllMonths)
        Me.Panel228.Location = New System.Drawing.Point(327, 134)
        Me.Panel228.Name = "Panel228"
        Me.Panel228.Size = New System.Drawing.Size(46, 26)
        Me.Panel228.TabIndex = 137
        Me.Panel228.TabStop = True
        '
        'chkIs25AllMonths
        '
        Me.chkIs25AllMonths.AutoSize = True
        Me.chkIs25AllMonths.Enabled = False
        Me.chkIs25AllMonths.Location = New System.Drawing.Point(16, 5)
        Me.chkIs25AllMonths.Name = "chkIs25AllMonths"
        Me.chkIs25AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs25AllMonths.TabIndex = 482
        Me.chkIs25AllMonths.TabStop = False
        Me.chkIs25AllMonths.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Transparent
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.chkIs17Feb)
        Me.Panel19.Location = New System.Drawing.Point(395, 129)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(34, 32)
        Me.Panel19.TabIndex = 12
        Me.Panel19.TabStop = True
        '
        'chkIs17Feb
        '
        Me.chkIs17Feb.AutoSize = True
        Me.chkIs17Feb.Enabled = False
        Me.chkIs17Feb.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Feb.Name = "chkIs17Feb"
        Me.chkIs17Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Feb.TabIndex = 483
        Me.chkIs17Feb.TabStop = False
        Me.chkIs17Feb.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.chkIs17June)
        Me.Panel9.Location = New System.Drawing.Point(525, 129)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(34, 32)
        Me.Panel9.TabIndex = 16
        Me.Panel9.TabStop = True
        '
        'chkIs17June
        '
        Me.chkIs17June.AutoSize = True
        Me.chkIs17June.Enabled = False
        Me.chkIs17June.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17June.Name = "chkIs17June"
        Me.chkIs17June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17June.TabIndex = 483
        Me.chkIs17June.TabStop = False
        Me.chkIs17June.UseVisualStyleBackColor = True
        '
        'Panel140
        '
        Me.Panel140.BackColor = System.Drawing.Color.Transparent
        Me.Panel140.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel140.Controls.Add(Me.Label61)
        Me.Panel140.Location = New System.Drawing.Point(719, 106)
        Me.Panel140.Name = "Panel140"
        Me.Panel140.Size = New System.Drawing.Size(34, 24)
        Me.Panel140.TabIndex = 1804
        Me.Panel140.TabStop = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label61.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label61.Location = New System.Drawing.Point(4, 4)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(26, 14)
        Me.Label61.TabIndex = 475
        Me.Label61.Text = "Dec"
        '
        'Panel142
        '
        Me.Panel142.BackColor = System.Drawing.Color.Transparent
        Me.Panel142.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel142.Controls.Add(Me.Label63)
        Me.Panel142.Location = New System.Drawing.Point(654, 106)
        Me.Panel142.Name = "Panel142"
        Me.Panel142.Size = New System.Drawing.Size(34, 24)
        Me.Panel142.TabIndex = 1802
        Me.Panel142.TabStop = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label63.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label63.Location = New System.Drawing.Point(4, 4)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(24, 14)
        Me.Label63.TabIndex = 475
        Me.Label63.Text = "Oct"
        '
        'Panel143
        '
        Me.Panel143.BackColor = System.Drawing.Color.Transparent
        Me.Panel143.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel143.Controls.Add(Me.Label64)
        Me.Panel143.Location = New System.Drawing.Point(622, 106)
        Me.Panel143.Name = "Panel143"
        Me.Panel143.Size = New System.Drawing.Size(34, 24)
        Me.Panel143.TabIndex = 1801
        Me.Panel143.TabStop = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label64.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label64.Location = New System.Drawing.Point(2, 4)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(29, 14)
        Me.Label64.TabIndex = 475
        Me.Label64.Text = "Sept"
        '
        'Panel136
        '
        Me.Panel136.BackColor = System.Drawing.Color.Transparent
        Me.Panel136.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel136.Controls.Add(Me.Label57)
        Me.Panel136.Location = New System.Drawing.Point(590, 106)
        Me.Panel136.Name = "Panel136"
        Me.Panel136.Size = New System.Drawing.Size(34, 24)
        Me.Panel136.TabIndex = 1800
        Me.Panel136.TabStop = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label57.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label57.Location = New System.Drawing.Point(4, 4)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(27, 14)
        Me.Label57.TabIndex = 475
        Me.Label57.Text = "Aug"
        '
        'Panel137
        '
        Me.Panel137.BackColor = System.Drawing.Color.Transparent
        Me.Panel137.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel137.Controls.Add(Me.Label58)
        Me.Panel137.Location = New System.Drawing.Point(557, 106)
        Me.Panel137.Name = "Panel137"
        Me.Panel137.Size = New System.Drawing.Size(34, 24)
        Me.Panel137.TabIndex = 1799
        Me.Panel137.TabStop = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label58.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label58.Location = New System.Drawing.Point(4, 4)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(26, 14)
        Me.Label58.TabIndex = 475
        Me.Label58.Text = "July"
        '
        'chkIs24Nov
        '
        Me.chkIs24Nov.AutoSize = True
        Me.chkIs24Nov.Enabled = False
        Me.chkIs24Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Nov.Name = "chkIs24Nov"
        Me.chkIs24Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Nov.TabIndex = 483
        Me.chkIs24Nov.TabStop = False
        Me.chkIs24Nov.UseVisualStyleBackColor = True
        '
        'Panel229
        '
        Me.Panel229.BackColor = System.Drawing.Color.Transparent
        Me.Panel229.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel229.Controls.Add(Me.DtpL25_Dob)
        Me.Panel229.Location = New System.Drawing.Point(258, 134)
        Me.Panel229.Name = "Panel229"
        Me.Panel229.Size = New System.Drawing.Size(71, 26)
        Me.Panel229.TabIndex = 136
        Me.Panel229.TabStop = True
        '
        'DtpL25_Dob
        '
        Me.DtpL25_Dob.AcceptsReturn = True
        Me.DtpL25_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL25_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL25_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL25_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL25_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL25_Dob.Location = New System.Drawing.Point(2, 5)
        Me.DtpL25_Dob.MaxLength = 10
        Me.DtpL25_Dob.Name = "DtpL25_Dob"
        Me.DtpL25_Dob.ReadOnly = True
        Me.DtpL25_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL25_Dob.Size = New System.Drawing.Size(65, 13)
        Me.DtpL25_Dob.TabIndex = 42
        Me.DtpL25_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel232
        '
        Me.Panel232.BackColor = System.Drawing.Color.Transparent
        Me.Panel232.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel232.Controls.Add(Me.chkIs24Nov)
        Me.Panel232.Location = New System.Drawing.Point(685, 109)
        Me.Panel232.Name = "Panel232"
        Me.Panel232.Size = New System.Drawing.Size(33, 26)
        Me.Panel232.TabIndex = 132
        Me.Panel232.TabStop = True
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.chkIs17Nov)
        Me.Panel20.Location = New System.Drawing.Point(687, 129)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(34, 32)
        Me.Panel20.TabIndex = 21
        Me.Panel20.TabStop = True
        '
        'chkIs17Nov
        '
        Me.chkIs17Nov.AutoSize = True
        Me.chkIs17Nov.Enabled = False
        Me.chkIs17Nov.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Nov.Name = "chkIs17Nov"
        Me.chkIs17Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Nov.TabIndex = 483
        Me.chkIs17Nov.TabStop = False
        Me.chkIs17Nov.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.Transparent
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.chkIs17Oct)
        Me.Panel21.Location = New System.Drawing.Point(654, 129)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(34, 32)
        Me.Panel21.TabIndex = 20
        Me.Panel21.TabStop = True
        '
        'chkIs17Oct
        '
        Me.chkIs17Oct.AutoSize = True
        Me.chkIs17Oct.Enabled = False
        Me.chkIs17Oct.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Oct.Name = "chkIs17Oct"
        Me.chkIs17Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Oct.TabIndex = 483
        Me.chkIs17Oct.TabStop = False
        Me.chkIs17Oct.UseVisualStyleBackColor = True
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.Transparent
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.chkIs17Sep)
        Me.Panel22.Location = New System.Drawing.Point(622, 129)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(34, 32)
        Me.Panel22.TabIndex = 19
        Me.Panel22.TabStop = True
        '
        'chkIs17Sep
        '
        Me.chkIs17Sep.AutoSize = True
        Me.chkIs17Sep.Enabled = False
        Me.chkIs17Sep.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Sep.Name = "chkIs17Sep"
        Me.chkIs17Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Sep.TabIndex = 483
        Me.chkIs17Sep.TabStop = False
        Me.chkIs17Sep.UseVisualStyleBackColor = True
        '
        'Panel231
        '
        Me.Panel231.BackColor = System.Drawing.Color.Transparent
        Me.Panel231.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel231.Controls.Add(Me.txtL25_Name)
        Me.Panel231.Controls.Add(Me.Label71)
        Me.Panel231.Location = New System.Drawing.Point(5, 134)
        Me.Panel231.Name = "Panel231"
        Me.Panel231.Size = New System.Drawing.Size(185, 26)
        Me.Panel231.TabIndex = 134
        Me.Panel231.TabStop = True
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.chkIs17Aug)
        Me.Panel23.Location = New System.Drawing.Point(590, 129)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(34, 32)
        Me.Panel23.TabIndex = 18
        Me.Panel23.TabStop = True
        '
        'chkIs17Aug
        '
        Me.chkIs17Aug.AutoSize = True
        Me.chkIs17Aug.Enabled = False
        Me.chkIs17Aug.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Aug.Name = "chkIs17Aug"
        Me.chkIs17Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Aug.TabIndex = 483
        Me.chkIs17Aug.TabStop = False
        Me.chkIs17Aug.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.chkIs17Dec)
        Me.Panel24.Location = New System.Drawing.Point(719, 129)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(34, 32)
        Me.Panel24.TabIndex = 22
        Me.Panel24.TabStop = True
        '
        'chkIs17Dec
        '
        Me.chkIs17Dec.AutoSize = True
        Me.chkIs17Dec.Enabled = False
        Me.chkIs17Dec.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Dec.Name = "chkIs17Dec"
        Me.chkIs17Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Dec.TabIndex = 483
        Me.chkIs17Dec.TabStop = False
        Me.chkIs17Dec.UseVisualStyleBackColor = True
        '
        'Panel230
        '
        Me.Panel230.BackColor = System.Drawing.Color.Transparent
        Me.Panel230.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel230.Controls.Add(Me.txtL25_TIN)
        Me.Panel230.Location = New System.Drawing.Point(189, 134)
        Me.Panel230.Name = "Panel230"
        Me.Panel230.Size = New System.Drawing.Size(71, 26)
        Me.Panel230.TabIndex = 135
        Me.Panel230.TabStop = True
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Transparent
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.chkIs17July)
        Me.Panel25.Location = New System.Drawing.Point(557, 129)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(34, 32)
        Me.Panel25.TabIndex = 17
        Me.Panel25.TabStop = True
        '
        'chkIs17July
        '
        Me.chkIs17July.AutoSize = True
        Me.chkIs17July.Enabled = False
        Me.chkIs17July.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17July.Name = "chkIs17July"
        Me.chkIs17July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17July.TabIndex = 483
        Me.chkIs17July.TabStop = False
        Me.chkIs17July.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label52)
        Me.Panel7.Location = New System.Drawing.Point(363, 71)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(390, 36)
        Me.Panel7.TabIndex = 1792
        Me.Panel7.TabStop = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(125, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(122, 14)
        Me.Label52.TabIndex = 400
        Me.Label52.Text = "(e) Months of Coverage"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.lblL34_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL34_LastName)
        Me.TabPage2.Controls.Add(Me.lblL34_MI)
        Me.TabPage2.Controls.Add(Me.lblL34_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL33_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL33_LastName)
        Me.TabPage2.Controls.Add(Me.lblL33_MI)
        Me.TabPage2.Controls.Add(Me.lblL33_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL32_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL32_LastName)
        Me.TabPage2.Controls.Add(Me.lblL32_MI)
        Me.TabPage2.Controls.Add(Me.lblL32_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL31_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL31_LastName)
        Me.TabPage2.Controls.Add(Me.lblL31_MI)
        Me.TabPage2.Controls.Add(Me.lblL31_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL30_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL30_LastName)
        Me.TabPage2.Controls.Add(Me.lblL30_MI)
        Me.TabPage2.Controls.Add(Me.lblL30_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL29_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL29_LastName)
        Me.TabPage2.Controls.Add(Me.lblL29_MI)
        Me.TabPage2.Controls.Add(Me.lblL29_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL28_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL28_LastName)
        Me.TabPage2.Controls.Add(Me.lblL28_MI)
        Me.TabPage2.Controls.Add(Me.lblL28_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL27_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL27_LastName)
        Me.TabPage2.Controls.Add(Me.lblL27_MI)
        Me.TabPage2.Controls.Add(Me.lblL27_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL26_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL26_LastName)
        Me.TabPage2.Controls.Add(Me.lblL26_MI)
        Me.TabPage2.Controls.Add(Me.lblL26_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL25_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL25_LastName)
        Me.TabPage2.Controls.Add(Me.lblL25_MI)
        Me.TabPage2.Controls.Add(Me.lblL25_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL24_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL24_LastName)
        Me.TabPage2.Controls.Add(Me.lblL24_MI)
        Me.TabPage2.Controls.Add(Me.lblL24_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL23_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL23_LastName)
        Me.TabPage2.Controls.Add(Me.lblL23_MI)
        Me.TabPage2.Controls.Add(Me.lblL23_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL22_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL22_LastName)
        Me.TabPage2.Controls.Add(Me.lblL22_MI)
        Me.TabPage2.Controls.Add(Me.lblL22_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL21_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL21_LastName)
        Me.TabPage2.Controls.Add(Me.lblL21_MI)
        Me.TabPage2.Controls.Add(Me.lblL21_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL20_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL20_LastName)
        Me.TabPage2.Controls.Add(Me.lblL20_MI)
        Me.TabPage2.Controls.Add(Me.lblL20_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL19_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL19_LastName)
        Me.TabPage2.Controls.Add(Me.lblL19_MI)
        Me.TabPage2.Controls.Add(Me.lblL19_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL18_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL18_LastName)
        Me.TabPage2.Controls.Add(Me.lblL18_MI)
        Me.TabPage2.Controls.Add(Me.lblL18_FirstName)
        Me.TabPage2.Controls.Add(Me.lblL17_Suffix)
        Me.TabPage2.Controls.Add(Me.lblL17_LastName)
        Me.TabPage2.Controls.Add(Me.lblL17_MI)
        Me.TabPage2.Controls.Add(Me.Label100)
        Me.TabPage2.Controls.Add(Me.lblL17_FirstName)
        Me.TabPage2.Controls.Add(Me.Panel190)
        Me.TabPage2.Controls.Add(Me.Panel191)
        Me.TabPage2.Controls.Add(Me.Panel192)
        Me.TabPage2.Controls.Add(Me.Panel193)
        Me.TabPage2.Controls.Add(Me.Panel194)
        Me.TabPage2.Controls.Add(Me.Panel195)
        Me.TabPage2.Controls.Add(Me.Panel196)
        Me.TabPage2.Controls.Add(Me.Panel197)
        Me.TabPage2.Controls.Add(Me.Panel198)
        Me.TabPage2.Controls.Add(Me.Panel199)
        Me.TabPage2.Controls.Add(Me.Panel200)
        Me.TabPage2.Controls.Add(Me.Panel201)
        Me.TabPage2.Controls.Add(Me.Panel202)
        Me.TabPage2.Controls.Add(Me.Panel203)
        Me.TabPage2.Controls.Add(Me.Panel204)
        Me.TabPage2.Controls.Add(Me.Panel205)
        Me.TabPage2.Controls.Add(Me.Panel174)
        Me.TabPage2.Controls.Add(Me.Panel175)
        Me.TabPage2.Controls.Add(Me.Panel176)
        Me.TabPage2.Controls.Add(Me.Panel177)
        Me.TabPage2.Controls.Add(Me.Panel178)
        Me.TabPage2.Controls.Add(Me.Panel179)
        Me.TabPage2.Controls.Add(Me.Panel180)
        Me.TabPage2.Controls.Add(Me.Panel181)
        Me.TabPage2.Controls.Add(Me.Panel182)
        Me.TabPage2.Controls.Add(Me.Panel183)
        Me.TabPage2.Controls.Add(Me.Panel184)
        Me.TabPage2.Controls.Add(Me.Panel185)
        Me.TabPage2.Controls.Add(Me.Panel186)
        Me.TabPage2.Controls.Add(Me.Panel187)
        Me.TabPage2.Controls.Add(Me.Panel188)
        Me.TabPage2.Controls.Add(Me.Panel189)
        Me.TabPage2.Controls.Add(Me.Panel158)
        Me.TabPage2.Controls.Add(Me.Panel159)
        Me.TabPage2.Controls.Add(Me.Panel160)
        Me.TabPage2.Controls.Add(Me.Panel161)
        Me.TabPage2.Controls.Add(Me.Panel162)
        Me.TabPage2.Controls.Add(Me.Panel163)
        Me.TabPage2.Controls.Add(Me.Panel164)
        Me.TabPage2.Controls.Add(Me.Panel165)
        Me.TabPage2.Controls.Add(Me.Panel166)
        Me.TabPage2.Controls.Add(Me.Panel167)
        Me.TabPage2.Controls.Add(Me.Panel168)
        Me.TabPage2.Controls.Add(Me.Panel169)
        Me.TabPage2.Controls.Add(Me.Panel170)
        Me.TabPage2.Controls.Add(Me.Panel171)
        Me.TabPage2.Controls.Add(Me.Panel172)
        Me.TabPage2.Controls.Add(Me.Panel173)
        Me.TabPage2.Controls.Add(Me.Panel47)
        Me.TabPage2.Controls.Add(Me.Panel48)
        Me.TabPage2.Controls.Add(Me.Panel144)
        Me.TabPage2.Controls.Add(Me.Panel145)
        Me.TabPage2.Controls.Add(Me.Panel146)
        Me.TabPage2.Controls.Add(Me.Panel147)
        Me.TabPage2.Controls.Add(Me.Panel148)
        Me.TabPage2.Controls.Add(Me.Panel149)
        Me.TabPage2.Controls.Add(Me.Panel150)
        Me.TabPage2.Controls.Add(Me.Panel151)
        Me.TabPage2.Controls.Add(Me.Panel152)
        Me.TabPage2.Controls.Add(Me.Panel153)
        Me.TabPage2.Controls.Add(Me.Panel154)
        Me.TabPage2.Controls.Add(Me.Panel155)
        Me.TabPage2.Controls.Add(Me.Panel156)
        Me.TabPage2.Controls.Add(Me.Panel157)
        Me.TabPage2.Controls.Add(Me.Panel26)
        Me.TabPage2.Controls.Add(Me.Panel28)
        Me.TabPage2.Controls.Add(Me.Panel29)
        Me.TabPage2.Controls.Add(Me.Panel32)
        Me.TabPage2.Controls.Add(Me.Panel33)
        Me.TabPage2.Controls.Add(Me.Panel34)
        Me.TabPage2.Controls.Add(Me.Panel35)
        Me.TabPage2.Controls.Add(Me.Panel36)
        Me.TabPage2.Controls.Add(Me.Panel39)
        Me.TabPage2.Controls.Add(Me.Panel40)
        Me.TabPage2.Controls.Add(Me.Panel41)
        Me.TabPage2.Controls.Add(Me.Panel42)
        Me.TabPage2.Controls.Add(Me.Panel43)
        Me.TabPage2.Controls.Add(Me.Panel44)
        Me.TabPage2.Controls.Add(Me.Panel45)
        Me.TabPage2.Controls.Add(Me.Panel46)
        Me.TabPage2.Controls.Add(Me.Panel20)
        Me.TabPage2.Controls.Add(Me.Panel21)
        Me.TabPage2.Controls.Add(Me.Panel22)
        Me.TabPage2.Controls.Add(Me.Panel23)
        Me.TabPage2.Controls.Add(Me.Panel24)
        Me.TabPage2.Controls.Add(Me.Panel25)
        Me.TabPage2.Controls.Add(Me.Panel10)
        Me.TabPage2.Controls.Add(Me.Panel15)
        Me.TabPage2.Controls.Add(Me.Panel17)
        Me.TabPage2.Controls.Add(Me.Panel19)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Controls.Add(Me.Panel140)
        Me.TabPage2.Controls.Add(Me.Panel141)
        Me.TabPage2.Controls.Add(Me.Panel142)
        Me.TabPage2.Controls.Add(Me.Panel143)
        Me.TabPage2.Controls.Add(Me.Panel136)
        Me.TabPage2.Controls.Add(Me.Panel137)
        Me.TabPage2.Controls.Add(Me.Panel139)
        Me.TabPage2.Controls.Add(Me.Panel134)
        Me.TabPage2.Controls.Add(Me.Panel135)
        Me.TabPage2.Controls.Add(Me.Panel133)
        Me.TabPage2.Controls.Add(Me.Panel132)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Panel49)
        Me.TabPage2.Controls.Add(Me.Panel51)
        Me.TabPage2.Controls.Add(Me.Panel50)
        Me.TabPage2.Controls.Add(Me.Panel37)
        Me.TabPage2.Controls.Add(Me.Panel38)
        Me.TabPage2.Controls.Add(Me.Panel30)
        Me.TabPage2.Controls.Add(Me.Panel31)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.Panel12)
        Me.TabPage2.Controls.Add(Me.Panel138)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(757, 389)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "                         Part IV                         "
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(3, 8)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(451, 15)
        Me.Label51.TabIndex = 2313
        Me.Label51.Text = "Part IV:  Covered Individuals (Enter the information for each covered individual.)" &
    ""
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.Color.Transparent
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Controls.Add(Me.chkIs17Jan)
        Me.Panel49.Location = New System.Drawing.Point(363, 129)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(34, 32)
        Me.Panel49.TabIndex = 11
        Me.Panel49.TabStop = True
        '
        'chkIs17Jan
        '
        Me.chkIs17Jan.AutoSize = True
        Me.chkIs17Jan.Enabled = False
        Me.chkIs17Jan.Location = New System.Drawing.Point(10, 9)
        Me.chkIs17Jan.Name = "chkIs17Jan"
        Me.chkIs17Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17Jan.TabIndex = 483
        Me.chkIs17Jan.TabStop = False
        Me.chkIs17Jan.UseVisualStyleBackColor = True
        '
        'Panel51
        '
        Me.Panel51.BackColor = System.Drawing.Color.Transparent
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Controls.Add(Me.chkIs17AllMonths)
        Me.Panel51.Location = New System.Drawing.Point(320, 129)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(45, 32)
        Me.Panel51.TabIndex = 10
        Me.Panel51.TabStop = True
        '
        'chkIs17AllMonths
        '
        Me.chkIs17AllMonths.AutoSize = True
        Me.chkIs17AllMonths.Enabled = False
        Me.chkIs17AllMonths.Location = New System.Drawing.Point(16, 9)
        Me.chkIs17AllMonths.Name = "chkIs17AllMonths"
        Me.chkIs17AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs17AllMonths.TabIndex = 482
        Me.chkIs17AllMonths.TabStop = False
        Me.chkIs17AllMonths.UseVisualStyleBackColor = True
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.Transparent
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Controls.Add(Me.Label122)
        Me.Panel50.Location = New System.Drawing.Point(320, 71)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(45, 58)
        Me.Panel50.TabIndex = 1781
        Me.Panel50.TabStop = True
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label122.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label122.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label122.Location = New System.Drawing.Point(0, 4)
        Me.Label122.Name = "Label122"
        Me.Label122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label122.Size = New System.Drawing.Size(42, 50)
        Me.Label122.TabIndex = 400
        Me.Label122.Text = "(d) Covered all 12 months"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.Transparent
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.Label121)
        Me.Panel37.Location = New System.Drawing.Point(251, 71)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(71, 58)
        Me.Panel37.TabIndex = 1771
        Me.Panel37.TabStop = True
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label121.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label121.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label121.Location = New System.Drawing.Point(1, 4)
        Me.Label121.Name = "Label121"
        Me.Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label121.Size = New System.Drawing.Size(66, 50)
        Me.Label121.TabIndex = 400
        Me.Label121.Text = "(c) DOB (If SSN or other TIN is not available)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.Transparent
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.DtpL17_Dob)
        Me.Panel38.Location = New System.Drawing.Point(251, 129)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(71, 32)
        Me.Panel38.TabIndex = 9
        Me.Panel38.TabStop = True
        '
        'DtpL17_Dob
        '
        Me.DtpL17_Dob.AcceptsReturn = True
        Me.DtpL17_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL17_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL17_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL17_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL17_Dob.ForeColor = System.Drawing.SystemColors.WindowText
    End Sub

End Class
