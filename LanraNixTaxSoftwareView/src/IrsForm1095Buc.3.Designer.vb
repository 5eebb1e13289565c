Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chkIs31AllMonths.UseVisualStyleBackColor = True
        Me.Panel341.BackColor = System.Drawing.Color.Transparent
        Me.Panel341.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel341.Controls.Add(Me.chkIs31AllMonths)
        Me.Panel341.Location = New System.Drawing.Point(327, 284)
        Me.Panel341.Name = "Panel341"
        Me.Panel341.Size = New System.Drawing.Size(46, 26)
        Me.Panel341.TabIndex = 233
        Me.Panel341.TabStop = True
        Me.Panel342.BackColor = System.Drawing.Color.Transparent
        Me.Panel342.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel342.Controls.Add(Me.DtpL31_Dob)
        Me.Panel342.Location = New System.Drawing.Point(258, 284)
        Me.Panel342.Name = "Panel342"
        Me.Panel342.Size = New System.Drawing.Size(71, 26)
        Me.Panel342.TabIndex = 232
        Me.Panel342.TabStop = True
        Me.Panel343.BackColor = System.Drawing.Color.Transparent
        Me.Panel343.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel343.Controls.Add(Me.txtL31_TIN)
        Me.Panel343.Location = New System.Drawing.Point(189, 284)
        Me.Panel343.Name = "Panel343"
        Me.Panel343.Size = New System.Drawing.Size(71, 26)
        Me.Panel343.TabIndex = 231
        Me.Panel343.TabStop = True
        Me.Panel344.BackColor = System.Drawing.Color.Transparent
        Me.Panel344.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel344.Controls.Add(Me.txtL31_Name)
        Me.Panel344.Controls.Add(Me.Label97)
        Me.Panel344.Location = New System.Drawing.Point(5, 284)
        Me.Panel344.Name = "Panel344"
        Me.Panel344.Size = New System.Drawing.Size(185, 26)
        Me.Panel344.TabIndex = 230
        Me.Panel344.TabStop = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label97.Location = New System.Drawing.Point(0, 4)
        Me.Label97.Name = "Label97"
        Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label97.Size = New System.Drawing.Size(19, 14)
        Me.Label97.TabIndex = 476
        Me.Label97.Text = "37"
        '
        'Panel345
        '
        Me.Panel345.BackColor = System.Drawing.Color.Transparent
        Me.Panel345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel345.Controls.Add(Me.chkIs30Nov)
        Me.Panel345.Location = New System.Drawing.Point(685, 259)
        Me.Panel345.Name = "Panel345"
        Me.Panel345.Size = New System.Drawing.Size(33, 26)
        Me.Panel345.TabIndex = 228
        Me.Panel345.TabStop = True
        '
        'chkIs30Nov
        '
        Me.chkIs30Nov.AutoSize = True
        Me.chkIs30Nov.Enabled = False
        Me.chkIs30Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Nov.Name = "chkIs30Nov"
        Me.chkIs30Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Nov.TabIndex = 483
        Me.chkIs30Nov.TabStop = False
        Me.chkIs30Nov.UseVisualStyleBackColor = True
        '
        'txtL32_TIN
        '
        Me.txtL32_TIN.AcceptsReturn = True
        Me.txtL32_TIN.BackColor = System.Drawing.Color.White
        Me.txtL32_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL32_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL32_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL32_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL32_TIN.Location = New System.Drawing.Point(1, 5)
        Me.txtL32_TIN.MaxLength = 11
        Me.txtL32_TIN.Name = "txtL32_TIN"
        Me.txtL32_TIN.ReadOnly = True
        Me.txtL32_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL32_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL32_TIN.TabIndex = 62
        Me.txtL32_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel317
        '
        Me.Panel317.BackColor = System.Drawing.Color.Transparent
        Me.Panel317.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel317.Controls.Add(Me.chkIs32Dec)
        Me.Panel317.Location = New System.Drawing.Point(716, 309)
        Me.Panel317.Name = "Panel317"
        Me.Panel317.Size = New System.Drawing.Size(33, 26)
        Me.Panel317.TabIndex = 261
        Me.Panel317.TabStop = True
        '
        'chkIs32Dec
        '
        Me.chkIs32Dec.AutoSize = True
        Me.chkIs32Dec.Enabled = False
        Me.chkIs32Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Dec.Name = "chkIs32Dec"
        Me.chkIs32Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Dec.TabIndex = 483
        Me.chkIs32Dec.TabStop = False
        Me.chkIs32Dec.UseVisualStyleBackColor = True
        '
        'Panel318
        '
        Me.Panel318.BackColor = System.Drawing.Color.Transparent
        Me.Panel318.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel318.Controls.Add(Me.chkIs32July)
        Me.Panel318.Location = New System.Drawing.Point(560, 309)
        Me.Panel318.Name = "Panel318"
        Me.Panel318.Size = New System.Drawing.Size(33, 26)
        Me.Panel318.TabIndex = 256
        Me.Panel318.TabStop = True
        '
        'chkIs32July
        '
        Me.chkIs32July.AutoSize = True
        Me.chkIs32July.Enabled = False
        Me.chkIs32July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32July.Name = "chkIs32July"
        Me.chkIs32July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32July.TabIndex = 483
        Me.chkIs32July.TabStop = False
        Me.chkIs32July.UseVisualStyleBackColor = True
        '
        'chkIs32Aug
        '
        Me.chkIs32Aug.AutoSize = True
        Me.chkIs32Aug.Enabled = False
        Me.chkIs32Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Aug.Name = "chkIs32Aug"
        Me.chkIs32Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Aug.TabIndex = 483
        Me.chkIs32Aug.TabStop = False
        Me.chkIs32Aug.UseVisualStyleBackColor = True
        '
        'Panel316
        '
        Me.Panel316.BackColor = System.Drawing.Color.Transparent
        Me.Panel316.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel316.Controls.Add(Me.chkIs32Aug)
        Me.Panel316.Location = New System.Drawing.Point(591, 309)
        Me.Panel316.Name = "Panel316"
        Me.Panel316.Size = New System.Drawing.Size(33, 26)
        Me.Panel316.TabIndex = 257
        Me.Panel316.TabStop = True
        '
        'Panel320
        '
        Me.Panel320.BackColor = System.Drawing.Color.Transparent
        Me.Panel320.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel320.Controls.Add(Me.chkIs32April)
        Me.Panel320.Location = New System.Drawing.Point(466, 309)
        Me.Panel320.Name = "Panel320"
        Me.Panel320.Size = New System.Drawing.Size(33, 26)
        Me.Panel320.TabIndex = 253
        Me.Panel320.TabStop = True
        '
        'chkIs32April
        '
        Me.chkIs32April.AutoSize = True
        Me.chkIs32April.Enabled = False
        Me.chkIs32April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32April.Name = "chkIs32April"
        Me.chkIs32April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32April.TabIndex = 483
        Me.chkIs32April.TabStop = False
        Me.chkIs32April.UseVisualStyleBackColor = True
        '
        'chkIs32Sep
        '
        Me.chkIs32Sep.AutoSize = True
        Me.chkIs32Sep.Enabled = False
        Me.chkIs32Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Sep.Name = "chkIs32Sep"
        Me.chkIs32Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Sep.TabIndex = 483
        Me.chkIs32Sep.TabStop = False
        Me.chkIs32Sep.UseVisualStyleBackColor = True
        '
        'Panel315
        '
        Me.Panel315.BackColor = System.Drawing.Color.Transparent
        Me.Panel315.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel315.Controls.Add(Me.chkIs32Sep)
        Me.Panel315.Location = New System.Drawing.Point(622, 309)
        Me.Panel315.Name = "Panel315"
        Me.Panel315.Size = New System.Drawing.Size(33, 26)
        Me.Panel315.TabIndex = 258
        Me.Panel315.TabStop = True
        '
        'Panel321
        '
        Me.Panel321.BackColor = System.Drawing.Color.Transparent
        Me.Panel321.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel321.Controls.Add(Me.chkIs32Mar)
        Me.Panel321.Location = New System.Drawing.Point(435, 309)
        Me.Panel321.Name = "Panel321"
        Me.Panel321.Size = New System.Drawing.Size(33, 26)
        Me.Panel321.TabIndex = 252
        Me.Panel321.TabStop = True
        '
        'chkIs32Mar
        '
        Me.chkIs32Mar.AutoSize = True
        Me.chkIs32Mar.Enabled = False
        Me.chkIs32Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Mar.Name = "chkIs32Mar"
        Me.chkIs32Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Mar.TabIndex = 483
        Me.chkIs32Mar.TabStop = False
        Me.chkIs32Mar.UseVisualStyleBackColor = True
        '
        'Panel322
        '
        Me.Panel322.BackColor = System.Drawing.Color.Transparent
        Me.Panel322.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel322.Controls.Add(Me.chkIs32Feb)
        Me.Panel322.Location = New System.Drawing.Point(403, 309)
        Me.Panel322.Name = "Panel322"
        Me.Panel322.Size = New System.Drawing.Size(33, 26)
        Me.Panel322.TabIndex = 251
        Me.Panel322.TabStop = True
        '
        'chkIs32Feb
        '
        Me.chkIs32Feb.AutoSize = True
        Me.chkIs32Feb.Enabled = False
        Me.chkIs32Feb.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Feb.Name = "chkIs32Feb"
        Me.chkIs32Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Feb.TabIndex = 483
        Me.chkIs32Feb.TabStop = False
        Me.chkIs32Feb.UseVisualStyleBackColor = True
        '
        'chkIs32Oct
        '
        Me.chkIs32Oct.AutoSize = True
        Me.chkIs32Oct.Enabled = False
        Me.chkIs32Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Oct.Name = "chkIs32Oct"
        Me.chkIs32Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Oct.TabIndex = 483
        Me.chkIs32Oct.TabStop = False
        Me.chkIs32Oct.UseVisualStyleBackColor = True
        '
        'Panel314
        '
        Me.Panel314.BackColor = System.Drawing.Color.Transparent
        Me.Panel314.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel314.Controls.Add(Me.chkIs32Oct)
        Me.Panel314.Location = New System.Drawing.Point(654, 309)
        Me.Panel314.Name = "Panel314"
        Me.Panel314.Size = New System.Drawing.Size(33, 26)
        Me.Panel314.TabIndex = 259
        Me.Panel314.TabStop = True
        '
        'Panel323
        '
        Me.Panel323.BackColor = System.Drawing.Color.Transparent
        Me.Panel323.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel323.Controls.Add(Me.chkIs32June)
        Me.Panel323.Location = New System.Drawing.Point(529, 309)
        Me.Panel323.Name = "Panel323"
        Me.Panel323.Size = New System.Drawing.Size(33, 26)
        Me.Panel323.TabIndex = 255
        Me.Panel323.TabStop = True
        '
        'chkIs32June
        '
        Me.chkIs32June.AutoSize = True
        Me.chkIs32June.Enabled = False
        Me.chkIs32June.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32June.Name = "chkIs32June"
        Me.chkIs32June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32June.TabIndex = 483
        Me.chkIs32June.TabStop = False
        Me.chkIs32June.UseVisualStyleBackColor = True
        '
        'Panel324
        '
        Me.Panel324.BackColor = System.Drawing.Color.Transparent
        Me.Panel324.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel324.Controls.Add(Me.chkIs32Jan)
        Me.Panel324.Location = New System.Drawing.Point(371, 309)
        Me.Panel324.Name = "Panel324"
        Me.Panel324.Size = New System.Drawing.Size(33, 26)
        Me.Panel324.TabIndex = 250
        Me.Panel324.TabStop = True
        '
        'chkIs32Jan
        '
        Me.chkIs32Jan.AutoSize = True
        Me.chkIs32Jan.Enabled = False
        Me.chkIs32Jan.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Jan.Name = "chkIs32Jan"
        Me.chkIs32Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Jan.TabIndex = 483
        Me.chkIs32Jan.TabStop = False
        Me.chkIs32Jan.UseVisualStyleBackColor = True
        '
        'chkIs32Nov
        '
        Me.chkIs32Nov.AutoSize = True
        Me.chkIs32Nov.Enabled = False
        Me.chkIs32Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32Nov.Name = "chkIs32Nov"
        Me.chkIs32Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32Nov.TabIndex = 483
        Me.chkIs32Nov.TabStop = False
        Me.chkIs32Nov.UseVisualStyleBackColor = True
        '
        'Panel313
        '
        Me.Panel313.BackColor = System.Drawing.Color.Transparent
        Me.Panel313.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel313.Controls.Add(Me.chkIs32Nov)
        Me.Panel313.Location = New System.Drawing.Point(685, 309)
        Me.Panel313.Name = "Panel313"
        Me.Panel313.Size = New System.Drawing.Size(33, 26)
        Me.Panel313.TabIndex = 260
        Me.Panel313.TabStop = True
        '
        'Panel325
        '
        Me.Panel325.BackColor = System.Drawing.Color.Transparent
        Me.Panel325.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel325.Controls.Add(Me.chkIs32AllMonths)
        Me.Panel325.Location = New System.Drawing.Point(327, 309)
        Me.Panel325.Name = "Panel325"
        Me.Panel325.Size = New System.Drawing.Size(46, 26)
        Me.Panel325.TabIndex = 249
        Me.Panel325.TabStop = True
        '
        'chkIs32AllMonths
        '
        Me.chkIs32AllMonths.AutoSize = True
        Me.chkIs32AllMonths.Enabled = False
        Me.chkIs32AllMonths.Location = New System.Drawing.Point(16, 5)
        Me.chkIs32AllMonths.Name = "chkIs32AllMonths"
        Me.chkIs32AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32AllMonths.TabIndex = 482
        Me.chkIs32AllMonths.TabStop = False
        Me.chkIs32AllMonths.UseVisualStyleBackColor = True
        '
        'Panel326
        '
        Me.Panel326.BackColor = System.Drawing.Color.Transparent
        Me.Panel326.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel326.Controls.Add(Me.DtpL32_Dob)
        Me.Panel326.Location = New System.Drawing.Point(258, 309)
        Me.Panel326.Name = "Panel326"
        Me.Panel326.Size = New System.Drawing.Size(71, 26)
        Me.Panel326.TabIndex = 248
        Me.Panel326.TabStop = True
        '
        'DtpL32_Dob
        '
        Me.DtpL32_Dob.AcceptsReturn = True
        Me.DtpL32_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL32_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL32_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL32_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL32_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL32_Dob.Location = New System.Drawing.Point(2, 5)
        Me.DtpL32_Dob.MaxLength = 10
        Me.DtpL32_Dob.Name = "DtpL32_Dob"
        Me.DtpL32_Dob.ReadOnly = True
        Me.DtpL32_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL32_Dob.Size = New System.Drawing.Size(65, 13)
        Me.DtpL32_Dob.TabIndex = 63
        Me.DtpL32_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel319
        '
        Me.Panel319.BackColor = System.Drawing.Color.Transparent
        Me.Panel319.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel319.Controls.Add(Me.chkIs32May)
        Me.Panel319.Location = New System.Drawing.Point(498, 309)
        Me.Panel319.Name = "Panel319"
        Me.Panel319.Size = New System.Drawing.Size(33, 26)
        Me.Panel319.TabIndex = 254
        Me.Panel319.TabStop = True
        '
        'chkIs32May
        '
        Me.chkIs32May.AutoSize = True
        Me.chkIs32May.Enabled = False
        Me.chkIs32May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs32May.Name = "chkIs32May"
        Me.chkIs32May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs32May.TabIndex = 483
        Me.chkIs32May.TabStop = False
        Me.chkIs32May.UseVisualStyleBackColor = True
        '
        'Panel327
        '
        Me.Panel327.BackColor = System.Drawing.Color.Transparent
        Me.Panel327.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel327.Controls.Add(Me.txtL32_TIN)
        Me.Panel327.Location = New System.Drawing.Point(189, 309)
        Me.Panel327.Name = "Panel327"
        Me.Panel327.Size = New System.Drawing.Size(71, 26)
        Me.Panel327.TabIndex = 247
        Me.Panel327.TabStop = True
        '
        'Panel72
        '
        Me.Panel72.BackColor = System.Drawing.Color.Transparent
        Me.Panel72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel72.Controls.Add(Me.chkIs27Dec)
        Me.Panel72.Location = New System.Drawing.Point(716, 184)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(33, 26)
        Me.Panel72.TabIndex = 181
        Me.Panel72.TabStop = True
        '
        'Panel71
        '
        Me.Panel71.BackColor = System.Drawing.Color.Transparent
        Me.Panel71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel71.Controls.Add(Me.chkIs27Aug)
        Me.Panel71.Location = New System.Drawing.Point(591, 184)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(33, 26)
        Me.Panel71.TabIndex = 177
        Me.Panel71.TabStop = True
        '
        'Panel73
        '
        Me.Panel73.BackColor = System.Drawing.Color.Transparent
        Me.Panel73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel73.Controls.Add(Me.chkIs27July)
        Me.Panel73.Location = New System.Drawing.Point(560, 184)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(33, 26)
        Me.Panel73.TabIndex = 176
        Me.Panel73.TabStop = True
        '
        'Panel70
        '
        Me.Panel70.BackColor = System.Drawing.Color.Transparent
        Me.Panel70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel70.Controls.Add(Me.chkIs27Sep)
        Me.Panel70.Location = New System.Drawing.Point(622, 184)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(33, 26)
        Me.Panel70.TabIndex = 178
        Me.Panel70.TabStop = True
        '
        'Panel74
        '
        Me.Panel74.BackColor = System.Drawing.Color.Transparent
        Me.Panel74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel74.Controls.Add(Me.chkIs27May)
        Me.Panel74.Location = New System.Drawing.Point(498, 184)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Size = New System.Drawing.Size(33, 26)
        Me.Panel74.TabIndex = 174
        Me.Panel74.TabStop = True
        '
        'Panel363
        '
        Me.Panel363.BackColor = System.Drawing.Color.Transparent
        Me.Panel363.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel363.Controls.Add(Me.chkIs29Sep)
        Me.Panel363.Location = New System.Drawing.Point(622, 234)
        Me.Panel363.Name = "Panel363"
        Me.Panel363.Size = New System.Drawing.Size(33, 26)
        Me.Panel363.TabIndex = 210
        Me.Panel363.TabStop = True
        '
        'chkIs29Sep
        '
        Me.chkIs29Sep.AutoSize = True
        Me.chkIs29Sep.Enabled = False
        Me.chkIs29Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Sep.Name = "chkIs29Sep"
        Me.chkIs29Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Sep.TabIndex = 483
        Me.chkIs29Sep.TabStop = False
        Me.chkIs29Sep.UseVisualStyleBackColor = True
        '
        'Panel364
        '
        Me.Panel364.BackColor = System.Drawing.Color.Transparent
        Me.Panel364.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel364.Controls.Add(Me.chkIs29Aug)
        Me.Panel364.Location = New System.Drawing.Point(591, 234)
        Me.Panel364.Name = "Panel364"
        Me.Panel364.Size = New System.Drawing.Size(33, 26)
        Me.Panel364.TabIndex = 209
        Me.Panel364.TabStop = True
        '
        'chkIs29Aug
        '
        Me.chkIs29Aug.AutoSize = True
        Me.chkIs29Aug.Enabled = False
        Me.chkIs29Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Aug.Name = "chkIs29Aug"
        Me.chkIs29Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Aug.TabIndex = 483
        Me.chkIs29Aug.TabStop = False
        Me.chkIs29Aug.UseVisualStyleBackColor = True
        '
        'chkIs29Oct
        '
        Me.chkIs29Oct.AutoSize = True
        Me.chkIs29Oct.Enabled = False
        Me.chkIs29Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Oct.Name = "chkIs29Oct"
        Me.chkIs29Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Oct.TabIndex = 483
        Me.chkIs29Oct.TabStop = False
        Me.chkIs29Oct.UseVisualStyleBackColor = True
        '
        'Panel361
        '
        Me.Panel361.BackColor = System.Drawing.Color.Transparent
        Me.Panel361.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel361.Controls.Add(Me.chkIs29Nov)
        Me.Panel361.Location = New System.Drawing.Point(685, 234)
        Me.Panel361.Name = "Panel361"
        Me.Panel361.Size = New System.Drawing.Size(33, 26)
        Me.Panel361.TabIndex = 212
        Me.Panel361.TabStop = True
        '
        'chkIs29Nov
        '
        Me.chkIs29Nov.AutoSize = True
        Me.chkIs29Nov.Enabled = False
        Me.chkIs29Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Nov.Name = "chkIs29Nov"
        Me.chkIs29Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Nov.TabIndex = 483
        Me.chkIs29Nov.TabStop = False
        Me.chkIs29Nov.UseVisualStyleBackColor = True
        '
        'Panel362
        '
        Me.Panel362.BackColor = System.Drawing.Color.Transparent
        Me.Panel362.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel362.Controls.Add(Me.chkIs29Oct)
        Me.Panel362.Location = New System.Drawing.Point(654, 234)
        Me.Panel362.Name = "Panel362"
        Me.Panel362.Size = New System.Drawing.Size(33, 26)
        Me.Panel362.TabIndex = 211
        Me.Panel362.TabStop = True
        '
        'Panel365
        '
        Me.Panel365.BackColor = System.Drawing.Color.Transparent
        Me.Panel365.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel365.Controls.Add(Me.chkIs29Dec)
        Me.Panel365.Location = New System.Drawing.Point(716, 234)
        Me.Panel365.Name = "Panel365"
        Me.Panel365.Size = New System.Drawing.Size(33, 26)
        Me.Panel365.TabIndex = 213
        Me.Panel365.TabStop = True
        '
        'chkIs29Dec
        '
        Me.chkIs29Dec.AutoSize = True
        Me.chkIs29Dec.Enabled = False
        Me.chkIs29Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Dec.Name = "chkIs29Dec"
        Me.chkIs29Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Dec.TabIndex = 483
        Me.chkIs29Dec.TabStop = False
        Me.chkIs29Dec.UseVisualStyleBackColor = True
        '
        'Panel366
        '
        Me.Panel366.BackColor = System.Drawing.Color.Transparent
        Me.Panel366.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel366.Controls.Add(Me.chkIs29July)
        Me.Panel366.Location = New System.Drawing.Point(560, 234)
        Me.Panel366.Name = "Panel366"
        Me.Panel366.Size = New System.Drawing.Size(33, 26)
        Me.Panel366.TabIndex = 208
        Me.Panel366.TabStop = True
        '
        'chkIs29July
        '
        Me.chkIs29July.AutoSize = True
        Me.chkIs29July.Enabled = False
        Me.chkIs29July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29July.Name = "chkIs29July"
        Me.chkIs29July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29July.TabIndex = 483
        Me.chkIs29July.TabStop = False
        Me.chkIs29July.UseVisualStyleBackColor = True
        '
        'Panel367
        '
        Me.Panel367.BackColor = System.Drawing.Color.Transparent
        Me.Panel367.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel367.Controls.Add(Me.chkIs29May)
        Me.Panel367.Location = New System.Drawing.Point(498, 234)
        Me.Panel367.Name = "Panel367"
        Me.Panel367.Size = New System.Drawing.Size(33, 26)
        Me.Panel367.TabIndex = 206
        Me.Panel367.TabStop = True
        '
        'chkIs29May
        '
        Me.chkIs29May.AutoSize = True
        Me.chkIs29May.Enabled = False
        Me.chkIs29May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29May.Name = "chkIs29May"
        Me.chkIs29May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29May.TabIndex = 483
        Me.chkIs29May.TabStop = False
        Me.chkIs29May.UseVisualStyleBackColor = True
        '
        'Panel368
        '
        Me.Panel368.BackColor = System.Drawing.Color.Transparent
        Me.Panel368.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel368.Controls.Add(Me.chkIs29April)
        Me.Panel368.Location = New System.Drawing.Point(466, 234)
        Me.Panel368.Name = "Panel368"
        Me.Panel368.Size = New System.Drawing.Size(33, 26)
        Me.Panel368.TabIndex = 205
        Me.Panel368.TabStop = True
        '
        'chkIs29April
        '
        Me.chkIs29April.AutoSize = True
        Me.chkIs29April.Enabled = False
        Me.chkIs29April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29April.Name = "chkIs29April"
        Me.chkIs29April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29April.TabIndex = 483
        Me.chkIs29April.TabStop = False
        Me.chkIs29April.UseVisualStyleBackColor = True
        '
        'Panel369
        '
        Me.Panel369.BackColor = System.Drawing.Color.Transparent
        Me.Panel369.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel369.Controls.Add(Me.chkIs29Mar)
        Me.Panel369.Location = New System.Drawing.Point(435, 234)
        Me.Panel369.Name = "Panel369"
        Me.Panel369.Size = New System.Drawing.Size(33, 26)
        Me.Panel369.TabIndex = 204
        Me.Panel369.TabStop = True
        '
        'chkIs29Mar
        '
        Me.chkIs29Mar.AutoSize = True
        Me.chkIs29Mar.Enabled = False
        Me.chkIs29Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs29Mar.Name = "chkIs29Mar"
        Me.chkIs29Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs29Mar.TabIndex = 483
        Me.chkIs29Mar.TabStop = False
        Me.chkIs29Mar.UseVisualStyleBackColor = True
        '
        'Panel371
        '
        Me.Panel371.BackColor = System.Drawing.Color.Transparent
        Me.Panel371.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel371.Controls.Add(Me.chkIs29June)
        Me.Panel371.Location = New System.Drawing.Point(529, 234)
        Me.Panel371.Name = "Panel371"
        Me.Panel371.Size = New System.Drawing.Size(33, 26)
        Me.Panel371.TabIndex = 207
        Me.Panel371.TabStop = True
        '
        'Panel372
        '
        Me.Panel372.BackColor = System.Drawing.Color.Transparent
        Me.Panel372.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel372.Controls.Add(Me.chkIs29Jan)
        Me.Panel372.Location = New System.Drawing.Point(371, 234)
        Me.Panel372.Name = "Panel372"
        Me.Panel372.Size = New System.Drawing.Size(33, 26)
        Me.Panel372.TabIndex = 202
        Me.Panel372.TabStop = True
        '
        'Panel373
        '
        Me.Panel373.BackColor = System.Drawing.Color.Transparent
        Me.Panel373.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel373.Controls.Add(Me.chkIs29AllMonths)
        Me.Panel373.Location = New System.Drawing.Point(327, 234)
        Me.Panel373.Name = "Panel373"
        Me.Panel373.Size = New System.Drawing.Size(46, 26)
        Me.Panel373.TabIndex = 201
        Me.Panel373.TabStop = True
        '
        'Panel374
        '
        Me.Panel374.BackColor = System.Drawing.Color.Transparent
        Me.Panel374.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel374.Controls.Add(Me.DtpL29_Dob)
        Me.Panel374.Location = New System.Drawing.Point(258, 234)
        Me.Panel374.Name = "Panel374"
        Me.Panel374.Size = New System.Drawing.Size(71, 26)
        Me.Panel374.TabIndex = 200
        Me.Panel374.TabStop = True
        '
        'Panel375
        '
        Me.Panel375.BackColor = System.Drawing.Color.Transparent
        Me.Panel375.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel375.Controls.Add(Me.txtL29_TIN)
        Me.Panel375.Location = New System.Drawing.Point(189, 234)
        Me.Panel375.Name = "Panel375"
        Me.Panel375.Size = New System.Drawing.Size(71, 26)
        Me.Panel375.TabIndex = 199
        Me.Panel375.TabStop = True
        '
        'Panel376
        '
        Me.Panel376.BackColor = System.Drawing.Color.Transparent
        Me.Panel376.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel376.Controls.Add(Me.txtL29_Name)
        Me.Panel376.Controls.Add(Me.Label99)
        Me.Panel376.Location = New System.Drawing.Point(5, 234)
        Me.Panel376.Name = "Panel376"
        Me.Panel376.Size = New System.Drawing.Size(185, 26)
        Me.Panel376.TabIndex = 198
        Me.Panel376.TabStop = True
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.Transparent
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel52.Controls.Add(Me.chkIs28Nov)
        Me.Panel52.Location = New System.Drawing.Point(685, 209)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(33, 26)
        Me.Panel52.TabIndex = 196
        Me.Panel52.TabStop = True
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.Transparent
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel53.Controls.Add(Me.chkIs28Oct)
        Me.Panel53.Location = New System.Drawing.Point(654, 209)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(33, 26)
        Me.Panel53.TabIndex = 195
        Me.Panel53.TabStop = True
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.Color.Transparent
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.chkIs28Sep)
        Me.Panel54.Location = New System.Drawing.Point(622, 209)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(33, 26)
        Me.Panel54.TabIndex = 194
        Me.Panel54.TabStop = True
        '
        'Panel55
        '
        Me.Panel55.BackColor = System.Drawing.Color.Transparent
        Me.Panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel55.Controls.Add(Me.chkIs28Aug)
        Me.Panel55.Location = New System.Drawing.Point(591, 209)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(33, 26)
        Me.Panel55.TabIndex = 193
        Me.Panel55.TabStop = True
        '
        'Panel56
        '
        Me.Panel56.BackColor = System.Drawing.Color.Transparent
        Me.Panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel56.Controls.Add(Me.chkIs28Dec)
        Me.Panel56.Location = New System.Drawing.Point(716, 209)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(33, 26)
        Me.Panel56.TabIndex = 197
        Me.Panel56.TabStop = True
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.Transparent
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel57.Controls.Add(Me.chkIs28July)
        Me.Panel57.Location = New System.Drawing.Point(560, 209)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(33, 26)
        Me.Panel57.TabIndex = 192
        Me.Panel57.TabStop = True
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.Color.Transparent
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.chkIs28May)
        Me.Panel58.Location = New System.Drawing.Point(498, 209)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(33, 26)
        Me.Panel58.TabIndex = 190
        Me.Panel58.TabStop = True
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.Color.Transparent
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.chkIs28April)
        Me.Panel59.Location = New System.Drawing.Point(466, 209)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(33, 26)
        Me.Panel59.TabIndex = 189
        Me.Panel59.TabStop = True
        '
        'Panel60
        '
        Me.Panel60.BackColor = System.Drawing.Color.Transparent
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Controls.Add(Me.chkIs28Mar)
        Me.Panel60.Location = New System.Drawing.Point(435, 209)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(33, 26)
        Me.Panel60.TabIndex = 188
        Me.Panel60.TabStop = True
        '
        'Panel61
        '
        Me.Panel61.BackColor = System.Drawing.Color.Transparent
        Me.Panel61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel61.Controls.Add(Me.chkIs28Feb)
        Me.Panel61.Location = New System.Drawing.Point(403, 209)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(33, 26)
        Me.Panel61.TabIndex = 187
        Me.Panel61.TabStop = True
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.Transparent
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel62.Controls.Add(Me.chkIs28June)
        Me.Panel62.Location = New System.Drawing.Point(529, 209)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(33, 26)
        Me.Panel62.TabIndex = 191
        Me.Panel62.TabStop = True
        '
        'txtL30_Name
        '
        Me.txtL30_Name.BackColor = System.Drawing.Color.White
        Me.txtL30_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL30_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL30_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL30_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL30_Name.Location = New System.Drawing.Point(17, 5)
        Me.txtL30_Name.MaxLength = 47
        Me.txtL30_Name.Name = "txtL30_Name"
        Me.txtL30_Name.ReadOnly = True
        Me.txtL30_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL30_Name.Size = New System.Drawing.Size(164, 13)
        Me.txtL30_Name.TabIndex = 55
        '
        'Panel75
        '
        Me.Panel75.BackColor = System.Drawing.Color.Transparent
        Me.Panel75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel75.Controls.Add(Me.chkIs27April)
        Me.Panel75.Location = New System.Drawing.Point(466, 184)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(33, 26)
        Me.Panel75.TabIndex = 173
        Me.Panel75.TabStop = True
        '
        'chkIs27April
        '
        Me.chkIs27April.AutoSize = True
        Me.chkIs27April.Enabled = False
        Me.chkIs27April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs27April.Name = "chkIs27April"
        Me.chkIs27April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs27April.TabIndex = 483
        Me.chkIs27April.TabStop = False
        Me.chkIs27April.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label98.Location = New System.Drawing.Point(0, 4)
        Me.Label98.Name = "Label98"
        Me.Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label98.Size = New System.Drawing.Size(19, 14)
        Me.Label98.TabIndex = 476
        Me.Label98.Text = "36"
        '
        'Panel346
        '
        Me.Panel346.BackColor = System.Drawing.Color.Transparent
        Me.Panel346.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel346.Controls.Add(Me.chkIs30Oct)
        Me.Panel346.Location = New System.Drawing.Point(654, 259)
        Me.Panel346.Name = "Panel346"
        Me.Panel346.Size = New System.Drawing.Size(33, 26)
        Me.Panel346.TabIndex = 227
        Me.Panel346.TabStop = True
        '
        'chkIs30Oct
        '
        Me.chkIs30Oct.AutoSize = True
        Me.chkIs30Oct.Enabled = False
        Me.chkIs30Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Oct.Name = "chkIs30Oct"
        Me.chkIs30Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Oct.TabIndex = 483
        Me.chkIs30Oct.TabStop = False
        Me.chkIs30Oct.UseVisualStyleBackColor = True
        '
        'chkIs30Mar
        '
        Me.chkIs30Mar.AutoSize = True
        Me.chkIs30Mar.Enabled = False
        Me.chkIs30Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Mar.Name = "chkIs30Mar"
        Me.chkIs30Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Mar.TabIndex = 483
        Me.chkIs30Mar.TabStop = False
        Me.chkIs30Mar.UseVisualStyleBackColor = True
        '
        'Panel347
        '
        Me.Panel347.BackColor = System.Drawing.Color.Transparent
        Me.Panel347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel347.Controls.Add(Me.chkIs30Sep)
        Me.Panel347.Location = New System.Drawing.Point(622, 259)
        Me.Panel347.Name = "Panel347"
        Me.Panel347.Size = New System.Drawing.Size(33, 26)
        Me.Panel347.TabIndex = 226
        Me.Panel347.TabStop = True
        '
        'chkIs30Sep
        '
        Me.chkIs30Sep.AutoSize = True
        Me.chkIs30Sep.Enabled = False
        Me.chkIs30Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Sep.Name = "chkIs30Sep"
        Me.chkIs30Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Sep.TabIndex = 483
        Me.chkIs30Sep.TabStop = False
        Me.chkIs30Sep.UseVisualStyleBackColor = True
        '
        'chkIs30April
        '
        Me.chkIs30April.AutoSize = True
        Me.chkIs30April.Enabled = False
        Me.chkIs30April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30April.Name = "chkIs30April"
        Me.chkIs30April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30April.TabIndex = 483
        Me.chkIs30April.TabStop = False
        Me.chkIs30April.UseVisualStyleBackColor = True
        '
        'Panel348
        '
        Me.Panel348.BackColor = System.Drawing.Color.Transparent
        Me.Panel348.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel348.Controls.Add(Me.chkIs30Aug)
        Me.Panel348.Location = New System.Drawing.Point(591, 259)
        Me.Panel348.Name = "Panel348"
        Me.Panel348.Size = New System.Drawing.Size(33, 26)
        Me.Panel348.TabIndex = 225
        Me.Panel348.TabStop = True
        '
        'chkIs30Aug
        '
        Me.chkIs30Aug.AutoSize = True
        Me.chkIs30Aug.Enabled = False
        Me.chkIs30Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Aug.Name = "chkIs30Aug"
        Me.chkIs30Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Aug.TabIndex = 483
        Me.chkIs30Aug.TabStop = False
        Me.chkIs30Aug.UseVisualStyleBackColor = True
        '
        'chkIs30May
        '
        Me.chkIs30May.AutoSize = True
        Me.chkIs30May.Enabled = False
        Me.chkIs30May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30May.Name = "chkIs30May"
        Me.chkIs30May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30May.TabIndex = 483
        Me.chkIs30May.TabStop = False
        Me.chkIs30May.UseVisualStyleBackColor = True
        '
        'Panel349
        '
        Me.Panel349.BackColor = System.Drawing.Color.Transparent
        Me.Panel349.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel349.Controls.Add(Me.chkIs30Dec)
        Me.Panel349.Location = New System.Drawing.Point(716, 259)
        Me.Panel349.Name = "Panel349"
        Me.Panel349.Size = New System.Drawing.Size(33, 26)
        Me.Panel349.TabIndex = 229
        Me.Panel349.TabStop = True
        '
        'chkIs30Dec
        '
        Me.chkIs30Dec.AutoSize = True
        Me.chkIs30Dec.Enabled = False
        Me.chkIs30Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Dec.Name = "chkIs30Dec"
        Me.chkIs30Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Dec.TabIndex = 483
        Me.chkIs30Dec.TabStop = False
        Me.chkIs30Dec.UseVisualStyleBackColor = True
        '
        'chkIs30July
        '
        Me.chkIs30July.AutoSize = True
        Me.chkIs30July.Enabled = False
        Me.chkIs30July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30July.Name = "chkIs30July"
        Me.chkIs30July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30July.TabIndex = 483
        Me.chkIs30July.TabStop = False
        Me.chkIs30July.UseVisualStyleBackColor = True
        '
        'Panel350
        '
        Me.Panel350.BackColor = System.Drawing.Color.Transparent
        Me.Panel350.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel350.Controls.Add(Me.chkIs30July)
        Me.Panel350.Location = New System.Drawing.Point(560, 259)
        Me.Panel350.Name = "Panel350"
        Me.Panel350.Size = New System.Drawing.Size(33, 26)
        Me.Panel350.TabIndex = 224
        Me.Panel350.TabStop = True
        '
        'Panel351
        '
        Me.Panel351.BackColor = System.Drawing.Color.Transparent
        Me.Panel351.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel351.Controls.Add(Me.chkIs30May)
        Me.Panel351.Location = New System.Drawing.Point(498, 259)
        Me.Panel351.Name = "Panel351"
        Me.Panel351.Size = New System.Drawing.Size(33, 26)
        Me.Panel351.TabIndex = 222
        Me.Panel351.TabStop = True
        '
        'Panel352
        '
        Me.Panel352.BackColor = System.Drawing.Color.Transparent
        Me.Panel352.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel352.Controls.Add(Me.chkIs30April)
        Me.Panel352.Location = New System.Drawing.Point(466, 259)
        Me.Panel352.Name = "Panel352"
        Me.Panel352.Size = New System.Drawing.Size(33, 26)
        Me.Panel352.TabIndex = 221
        Me.Panel352.TabStop = True
        '
        'Panel353
        '
        Me.Panel353.BackColor = System.Drawing.Color.Transparent
        Me.Panel353.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel353.Controls.Add(Me.chkIs30Mar)
        Me.Panel353.Location = New System.Drawing.Point(435, 259)
        Me.Panel353.Name = "Panel353"
        Me.Panel353.Size = New System.Drawing.Size(33, 26)
        Me.Panel353.TabIndex = 220
        Me.Panel353.TabStop = True
        '
        'Panel354
        '
        Me.Panel354.BackColor = System.Drawing.Color.Transparent
        Me.Panel354.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel354.Controls.Add(Me.chkIs30Feb)
        Me.Panel354.Location = New System.Drawing.Point(403, 259)
        Me.Panel354.Name = "Panel354"
        Me.Panel354.Size = New System.Drawing.Size(33, 26)
        Me.Panel354.TabIndex = 219
        Me.Panel354.TabStop = True
        '
        'chkIs30Feb
        '
        Me.chkIs30Feb.AutoSize = True
        Me.chkIs30Feb.Enabled = False
        Me.chkIs30Feb.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Feb.Name = "chkIs30Feb"
        Me.chkIs30Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Feb.TabIndex = 483
        Me.chkIs30Feb.TabStop = False
        Me.chkIs30Feb.UseVisualStyleBackColor = True
        '
        'Panel370
        '
        Me.Panel370.BackColor = System.Drawing.Color.Transparent
        Me.Panel370.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel370.Controls.Add(Me.chkIs29Feb)
        Me.Panel370.Location = New System.Drawing.Point(403, 234)
        Me.Panel370.Name = "Panel370"
        Me.Panel370.Size = New System.Drawing.Size(33, 26)
        Me.Panel370.TabIndex = 203
        Me.Panel370.TabStop = True
        '
        'Panel360
        '
        Me.Panel360.BackColor = System.Drawing.Color.Transparent
        Me.Panel360.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel360.Controls.Add(Me.txtL30_Name)
        Me.Panel360.Controls.Add(Me.Label98)
        Me.Panel360.Location = New System.Drawing.Point(5, 259)
        Me.Panel360.Name = "Panel360"
        Me.Panel360.Size = New System.Drawing.Size(185, 26)
        Me.Panel360.TabIndex = 214
        Me.Panel360.TabStop = True
        '
        'Panel63
        '
        Me.Panel63.BackColor = System.Drawing.Color.Transparent
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel63.Controls.Add(Me.chkIs28Jan)
        Me.Panel63.Location = New System.Drawing.Point(371, 209)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(33, 26)
        Me.Panel63.TabIndex = 186
        Me.Panel63.TabStop = True
        '
        'Panel64
        '
        Me.Panel64.BackColor = System.Drawing.Color.Transparent
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel64.Controls.Add(Me.chkIs28AllMonths)
        Me.Panel64.Location = New System.Drawing.Point(327, 209)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(46, 26)
        Me.Panel64.TabIndex = 185
        Me.Panel64.TabStop = True
        '
        'Panel65
        '
        Me.Panel65.BackColor = System.Drawing.Color.Transparent
        Me.Panel65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel65.Controls.Add(Me.DtpL28_Dob)
        Me.Panel65.Location = New System.Drawing.Point(258, 209)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(71, 26)
        Me.Panel65.TabIndex = 184
        Me.Panel65.TabStop = True
        '
        'txtL30_TIN
        '
        Me.txtL30_TIN.AcceptsReturn = True
        Me.txtL30_TIN.BackColor = System.Drawing.Color.White
        Me.txtL30_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL30_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL30_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL30_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL30_TIN.Location = New System.Drawing.Point(1, 5)
        Me.txtL30_TIN.MaxLength = 11
        Me.txtL30_TIN.Name = "txtL30_TIN"
        Me.txtL30_TIN.ReadOnly = True
        Me.txtL30_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL30_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL30_TIN.TabIndex = 56
        Me.txtL30_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel359
        '
        Me.Panel359.BackColor = System.Drawing.Color.Transparent
        Me.Panel359.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel359.Controls.Add(Me.txtL30_TIN)
        Me.Panel359.Location = New System.Drawing.Point(189, 259)
        Me.Panel359.Name = "Panel359"
        Me.Panel359.Size = New System.Drawing.Size(71, 26)
        Me.Panel359.TabIndex = 215
        Me.Panel359.TabStop = True
        '
        'Panel66
        '
        Me.Panel66.BackColor = System.Drawing.Color.Transparent
        Me.Panel66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel66.Controls.Add(Me.txtL28_TIN)
        Me.Panel66.Location = New System.Drawing.Point(189, 209)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(71, 26)
        Me.Panel66.TabIndex = 183
        Me.Panel66.TabStop = True
        '
        'Panel67
        '
        Me.Panel67.BackColor = System.Drawing.Color.Transparent
        Me.Panel67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel67.Controls.Add(Me.txtL28_Name)
        Me.Panel67.Controls.Add(Me.Label66)
        Me.Panel67.Location = New System.Drawing.Point(5, 209)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(185, 26)
        Me.Panel67.TabIndex = 182
        Me.Panel67.TabStop = True
        '
        'DtpL30_Dob
        '
        Me.DtpL30_Dob.AcceptsReturn = True
        Me.DtpL30_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL30_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL30_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL30_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL30_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL30_Dob.Location = New System.Drawing.Point(2, 5)
        Me.DtpL30_Dob.MaxLength = 10
        Me.DtpL30_Dob.Name = "DtpL30_Dob"
        Me.DtpL30_Dob.ReadOnly = True
        Me.DtpL30_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL30_Dob.Size = New System.Drawing.Size(65, 13)
        Me.DtpL30_Dob.TabIndex = 57
        Me.DtpL30_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel358
        '
        Me.Panel358.BackColor = System.Drawing.Color.Transparent
        Me.Panel358.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel358.Controls.Add(Me.DtpL30_Dob)
        Me.Panel358.Location = New System.Drawing.Point(258, 259)
        Me.Panel358.Name = "Panel358"
        Me.Panel358.Size = New System.Drawing.Size(71, 26)
        Me.Panel358.TabIndex = 216
        Me.Panel358.TabStop = True
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.Transparent
        Me.Panel68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel68.Controls.Add(Me.chkIs27Nov)
        Me.Panel68.Location = New System.Drawing.Point(685, 184)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(33, 26)
        Me.Panel68.TabIndex = 180
        Me.Panel68.TabStop = True
        '
        'chkIs30AllMonths
        '
        Me.chkIs30AllMonths.AutoSize = True
        Me.chkIs30AllMonths.Enabled = False
        Me.chkIs30AllMonths.Location = New System.Drawing.Point(16, 5)
        Me.chkIs30AllMonths.Name = "chkIs30AllMonths"
        Me.chkIs30AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30AllMonths.TabIndex = 482
        Me.chkIs30AllMonths.TabStop = False
        Me.chkIs30AllMonths.UseVisualStyleBackColor = True
        '
        'Panel357
        '
        Me.Panel357.BackColor = System.Drawing.Color.Transparent
        Me.Panel357.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel357.Controls.Add(Me.chkIs30AllMonths)
        Me.Panel357.Location = New System.Drawing.Point(327, 259)
        Me.Panel357.Name = "Panel357"
        Me.Panel357.Size = New System.Drawing.Size(46, 26)
        Me.Panel357.TabIndex = 217
        Me.Panel357.TabStop = True
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.Transparent
        Me.Panel69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel69.Controls.Add(Me.chkIs27Oct)
        Me.Panel69.Location = New System.Drawing.Point(654, 184)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(33, 26)
        Me.Panel69.TabIndex = 179
        Me.Panel69.TabStop = True
        '
        'chkIs30Jan
        '
        Me.chkIs30Jan.AutoSize = True
        Me.chkIs30Jan.Enabled = False
        Me.chkIs30Jan.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30Jan.Name = "chkIs30Jan"
        Me.chkIs30Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30Jan.TabIndex = 483
        Me.chkIs30Jan.TabStop = False
        Me.chkIs30Jan.UseVisualStyleBackColor = True
        '
        'Panel355
        '
        Me.Panel355.BackColor = System.Drawing.Color.Transparent
        Me.Panel355.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel355.Controls.Add(Me.chkIs30June)
        Me.Panel355.Location = New System.Drawing.Point(529, 259)
        Me.Panel355.Name = "Panel355"
        Me.Panel355.Size = New System.Drawing.Size(33, 26)
        Me.Panel355.TabIndex = 223
        Me.Panel355.TabStop = True
        '
        'chkIs30June
        '
        Me.chkIs30June.AutoSize = True
        Me.chkIs30June.Enabled = False
        Me.chkIs30June.Location = New System.Drawing.Point(10, 5)
        Me.chkIs30June.Name = "chkIs30June"
        Me.chkIs30June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs30June.TabIndex = 483
        Me.chkIs30June.TabStop = False
        Me.chkIs30June.UseVisualStyleBackColor = True
        '
        'Panel356
        '
        Me.Panel356.BackColor = System.Drawing.Color.Transparent
        Me.Panel356.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel356.Controls.Add(Me.chkIs30Jan)
        Me.Panel356.Location = New System.Drawing.Point(371, 259)
        Me.Panel356.Name = "Panel356"
        Me.Panel356.Size = New System.Drawing.Size(33, 26)
        Me.Panel356.TabIndex = 218
        Me.Panel356.TabStop = True
        '
        'Panel203
        '
        Me.Panel203.BackColor = System.Drawing.Color.Transparent
        Me.Panel203.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel203.Controls.Add(Me.DtpL22_Dob)
        Me.Panel203.Location = New System.Drawing.Point(251, 284)
        Me.Panel203.Name = "Panel203"
        Me.Panel203.Size = New System.Drawing.Size(71, 32)
        Me.Panel203.TabIndex = 88
        Me.Panel203.TabStop = True
        '
        'DtpL22_Dob
        '
        Me.DtpL22_Dob.AcceptsReturn = True
        Me.DtpL22_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL22_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL22_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL22_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL22_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL22_Dob.Location = New System.Drawing.Point(2, 14)
        Me.DtpL22_Dob.MaxLength = 10
        Me.DtpL22_Dob.Name = "DtpL22_Dob"
        Me.DtpL22_Dob.ReadOnly = True
        Me.DtpL22_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL22_Dob.Size = New System.Drawing.Size(64, 13)
        Me.DtpL22_Dob.TabIndex = 33
        Me.DtpL22_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkIs24Jan
        '
        Me.chkIs24Jan.AutoSize = True
        Me.chkIs24Jan.Enabled = False
        Me.chkIs24Jan.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Jan.Name = "chkIs24Jan"
        Me.chkIs24Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Jan.TabIndex = 483
        Me.chkIs24Jan.TabStop = False
        Me.chkIs24Jan.UseVisualStyleBackColor = True
        '
        'Panel166
        '
        Me.Panel166.BackColor = System.Drawing.Color.Transparent
        Me.Panel166.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel166.Controls.Add(Me.chkIs20Mar)
        Me.Panel166.Location = New System.Drawing.Point(428, 222)
        Me.Panel166.Name = "Panel166"
        Me.Panel166.Size = New System.Drawing.Size(34, 32)
        Me.Panel166.TabIndex = 60
        Me.Panel166.TabStop = True
        '
        'chkIs20Mar
        '
        Me.chkIs20Mar.AutoSize = True
        Me.chkIs20Mar.Enabled = False
        Me.chkIs20Mar.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Mar.Name = "chkIs20Mar"
        Me.chkIs20Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Mar.TabIndex = 483
        Me.chkIs20Mar.TabStop = False
        Me.chkIs20Mar.UseVisualStyleBackColor = True
        '
        'Panel167
        '
        Me.Panel167.BackColor = System.Drawing.Color.Transparent
        Me.Panel167.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel167.Controls.Add(Me.chkIs20Feb)
        Me.Panel167.Location = New System.Drawing.Point(395, 222)
        Me.Panel167.Name = "Panel167"
        Me.Panel167.Size = New System.Drawing.Size(34, 32)
        Me.Panel167.TabIndex = 59
        Me.Panel167.TabStop = True
        '
        'chkIs20Feb
        '
        Me.chkIs20Feb.AutoSize = True
        Me.chkIs20Feb.Enabled = False
        Me.chkIs20Feb.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Feb.Name = "chkIs20Feb"
        Me.chkIs20Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Feb.TabIndex = 483
        Me.chkIs20Feb.TabStop = False
        Me.chkIs20Feb.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label74.Location = New System.Drawing.Point(0, 4)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(19, 14)
        Me.Label74.TabIndex = 476
        Me.Label74.Text = "30"
        '
        'Panel165
        '
        Me.Panel165.BackColor = System.Drawing.Color.Transparent
        Me.Panel165.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel165.Controls.Add(Me.chkIs20April)
        Me.Panel165.Location = New System.Drawing.Point(460, 222)
        Me.Panel165.Name = "Panel165"
        Me.Panel165.Size = New System.Drawing.Size(34, 32)
        Me.Panel165.TabIndex = 61
        Me.Panel165.TabStop = True
        '
        'chkIs20April
        '
        Me.chkIs20April.AutoSize = True
        Me.chkIs20April.Enabled = False
        Me.chkIs20April.Location = New System.Drawing.Point(9, 9)
        Me.chkIs20April.Name = "chkIs20April"
        Me.chkIs20April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20April.TabIndex = 483
        Me.chkIs20April.TabStop = False
        Me.chkIs20April.UseVisualStyleBackColor = True
        '
        'txtL24_Name
        '
        Me.txtL24_Name.BackColor = System.Drawing.Color.White
        Me.txtL24_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL24_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL24_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL24_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL24_Name.Location = New System.Drawing.Point(17, 5)
        Me.txtL24_Name.MaxLength = 47
        Me.txtL24_Name.Name = "txtL24_Name"
        Me.txtL24_Name.ReadOnly = True
        Me.txtL24_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL24_Name.Size = New System.Drawing.Size(164, 13)
        Me.txtL24_Name.TabIndex = 37
        '
        'Panel163
        '
        Me.Panel163.BackColor = System.Drawing.Color.Transparent
        Me.Panel163.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel163.Controls.Add(Me.chkIs20July)
        Me.Panel163.Location = New System.Drawing.Point(557, 222)
        Me.Panel163.Name = "Panel163"
        Me.Panel163.Size = New System.Drawing.Size(34, 32)
        Me.Panel163.TabIndex = 64
        Me.Panel163.TabStop = True
        '
        'chkIs20July
        '
        Me.chkIs20July.AutoSize = True
        Me.chkIs20July.Enabled = False
        Me.chkIs20July.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20July.Name = "chkIs20July"
        Me.chkIs20July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20July.TabIndex = 483
        Me.chkIs20July.TabStop = False
        Me.chkIs20July.UseVisualStyleBackColor = True
        '
        'Panel164
        '
        Me.Panel164.BackColor = System.Drawing.Color.Transparent
        Me.Panel164.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel164.Controls.Add(Me.chkIs20May)
        Me.Panel164.Location = New System.Drawing.Point(493, 222)
        Me.Panel164.Name = "Panel164"
        Me.Panel164.Size = New System.Drawing.Size(34, 32)
        Me.Panel164.TabIndex = 62
        Me.Panel164.TabStop = True
        '
        'chkIs20May
        '
        Me.chkIs20May.AutoSize = True
        Me.chkIs20May.Enabled = False
        Me.chkIs20May.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20May.Name = "chkIs20May"
        Me.chkIs20May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20May.TabIndex = 483
        Me.chkIs20May.TabStop = False
        Me.chkIs20May.UseVisualStyleBackColor = True
        '
        'txtL24_TIN
        '
        Me.txtL24_TIN.AcceptsReturn = True
        Me.txtL24_TIN.BackColor = System.Drawing.Color.White
        Me.txtL24_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL24_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL24_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL24_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL24_TIN.Location = New System.Drawing.Point(1, 5)
        Me.txtL24_TIN.MaxLength = 11
        Me.txtL24_TIN.Name = "txtL24_TIN"
        Me.txtL24_TIN.ReadOnly = True
        Me.txtL24_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL24_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL24_TIN.TabIndex = 38
        Me.txtL24_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel161
        '
        Me.Panel161.BackColor = System.Drawing.Color.Transparent
        Me.Panel161.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel161.Controls.Add(Me.chkIs20Aug)
        Me.Panel161.Location = New System.Drawing.Point(590, 222)
        Me.Panel161.Name = "Panel161"
        Me.Panel161.Size = New System.Drawing.Size(34, 32)
        Me.Panel161.TabIndex = 65
        Me.Panel161.TabStop = True
        '
        'chkIs20Aug
        '
        Me.chkIs20Aug.AutoSize = True
        Me.chkIs20Aug.Enabled = False
        Me.chkIs20Aug.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Aug.Name = "chkIs20Aug"
        Me.chkIs20Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Aug.TabIndex = 483
        Me.chkIs20Aug.TabStop = False
        Me.chkIs20Aug.UseVisualStyleBackColor = True
        '
        'Panel162
        '
        Me.Panel162.BackColor = System.Drawing.Color.Transparent
        Me.Panel162.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel162.Controls.Add(Me.chkIs20Dec)
        Me.Panel162.Location = New System.Drawing.Point(719, 222)
    End Sub

End Class
