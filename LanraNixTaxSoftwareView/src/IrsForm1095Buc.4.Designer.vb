Partial Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Panel162.Name = "Panel162"
        Me.Panel162.Size = New System.Drawing.Size(34, 32)
        Me.Panel162.TabIndex = 69
        Me.Panel162.TabStop = True
        '
        'chkIs20Dec
        '
        Me.chkIs20Dec.AutoSize = True
        Me.chkIs20Dec.Enabled = False
        Me.chkIs20Dec.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Dec.Name = "chkIs20Dec"
        Me.chkIs20Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Dec.TabIndex = 483
        Me.chkIs20Dec.TabStop = False
        Me.chkIs20Dec.UseVisualStyleBackColor = True
        '
        'DtpL24_Dob
        '
        Me.DtpL24_Dob.AcceptsReturn = True
        Me.DtpL24_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL24_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL24_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL24_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL24_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL24_Dob.Location = New System.Drawing.Point(2, 5)
        Me.DtpL24_Dob.MaxLength = 10
        Me.DtpL24_Dob.Name = "DtpL24_Dob"
        Me.DtpL24_Dob.ReadOnly = True
        Me.DtpL24_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL24_Dob.Size = New System.Drawing.Size(65, 13)
        Me.DtpL24_Dob.TabIndex = 39
        Me.DtpL24_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel159
        '
        Me.Panel159.BackColor = System.Drawing.Color.Transparent
        Me.Panel159.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel159.Controls.Add(Me.chkIs20Oct)
        Me.Panel159.Location = New System.Drawing.Point(654, 222)
        Me.Panel159.Name = "Panel159"
        Me.Panel159.Size = New System.Drawing.Size(34, 32)
        Me.Panel159.TabIndex = 67
        Me.Panel159.TabStop = True
        '
        'chkIs20Oct
        '
        Me.chkIs20Oct.AutoSize = True
        Me.chkIs20Oct.Enabled = False
        Me.chkIs20Oct.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Oct.Name = "chkIs20Oct"
        Me.chkIs20Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Oct.TabIndex = 483
        Me.chkIs20Oct.TabStop = False
        Me.chkIs20Oct.UseVisualStyleBackColor = True
        '
        'Panel160
        '
        Me.Panel160.BackColor = System.Drawing.Color.Transparent
        Me.Panel160.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel160.Controls.Add(Me.chkIs20Sep)
        Me.Panel160.Location = New System.Drawing.Point(622, 222)
        Me.Panel160.Name = "Panel160"
        Me.Panel160.Size = New System.Drawing.Size(34, 32)
        Me.Panel160.TabIndex = 66
        Me.Panel160.TabStop = True
        '
        'chkIs20Sep
        '
        Me.chkIs20Sep.AutoSize = True
        Me.chkIs20Sep.Enabled = False
        Me.chkIs20Sep.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Sep.Name = "chkIs20Sep"
        Me.chkIs20Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Sep.TabIndex = 483
        Me.chkIs20Sep.TabStop = False
        Me.chkIs20Sep.UseVisualStyleBackColor = True
        '
        'chkIs24AllMonths
        '
        Me.chkIs24AllMonths.AutoSize = True
        Me.chkIs24AllMonths.Enabled = False
        Me.chkIs24AllMonths.Location = New System.Drawing.Point(16, 5)
        Me.chkIs24AllMonths.Name = "chkIs24AllMonths"
        Me.chkIs24AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24AllMonths.TabIndex = 482
        Me.chkIs24AllMonths.TabStop = False
        Me.chkIs24AllMonths.UseVisualStyleBackColor = True
        '
        'Panel158
        '
        Me.Panel158.BackColor = System.Drawing.Color.Transparent
        Me.Panel158.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel158.Controls.Add(Me.chkIs20Nov)
        Me.Panel158.Location = New System.Drawing.Point(687, 222)
        Me.Panel158.Name = "Panel158"
        Me.Panel158.Size = New System.Drawing.Size(34, 32)
        Me.Panel158.TabIndex = 68
        Me.Panel158.TabStop = True
        '
        'chkIs20Nov
        '
        Me.chkIs20Nov.AutoSize = True
        Me.chkIs20Nov.Enabled = False
        Me.chkIs20Nov.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Nov.Name = "chkIs20Nov"
        Me.chkIs20Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Nov.TabIndex = 483
        Me.chkIs20Nov.TabStop = False
        Me.chkIs20Nov.UseVisualStyleBackColor = True
        '
        'chkIs23Nov
        '
        Me.chkIs23Nov.AutoSize = True
        Me.chkIs23Nov.Enabled = False
        Me.chkIs23Nov.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Nov.Name = "chkIs23Nov"
        Me.chkIs23Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Nov.TabIndex = 483
        Me.chkIs23Nov.TabStop = False
        Me.chkIs23Nov.UseVisualStyleBackColor = True
        '
        'Panel189
        '
        Me.Panel189.BackColor = System.Drawing.Color.Transparent
        Me.Panel189.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel189.Controls.Add(Me.txtL21_Name)
        Me.Panel189.Controls.Add(Me.Label72)
        Me.Panel189.Location = New System.Drawing.Point(4, 253)
        Me.Panel189.Name = "Panel189"
        Me.Panel189.Size = New System.Drawing.Size(179, 32)
        Me.Panel189.TabIndex = 70
        Me.Panel189.TabStop = True
        '
        'txtL21_Name
        '
        Me.txtL21_Name.BackColor = System.Drawing.Color.White
        Me.txtL21_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL21_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL21_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL21_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL21_Name.Location = New System.Drawing.Point(2, 14)
        Me.txtL21_Name.MaxLength = 47
        Me.txtL21_Name.Name = "txtL21_Name"
        Me.txtL21_Name.ReadOnly = True
        Me.txtL21_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL21_Name.Size = New System.Drawing.Size(173, 13)
        Me.txtL21_Name.TabIndex = 28
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label72.Location = New System.Drawing.Point(0, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(20, 14)
        Me.Label72.TabIndex = 476
        Me.Label72.Text = "27"
        '
        'Panel168
        '
        Me.Panel168.BackColor = System.Drawing.Color.Transparent
        Me.Panel168.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel168.Controls.Add(Me.chkIs20June)
        Me.Panel168.Location = New System.Drawing.Point(525, 222)
        Me.Panel168.Name = "Panel168"
        Me.Panel168.Size = New System.Drawing.Size(34, 32)
        Me.Panel168.TabIndex = 63
        Me.Panel168.TabStop = True
        '
        'chkIs20June
        '
        Me.chkIs20June.AutoSize = True
        Me.chkIs20June.Enabled = False
        Me.chkIs20June.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20June.Name = "chkIs20June"
        Me.chkIs20June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20June.TabIndex = 483
        Me.chkIs20June.TabStop = False
        Me.chkIs20June.UseVisualStyleBackColor = True
        '
        'chkIs23Feb
        '
        Me.chkIs23Feb.AutoSize = True
        Me.chkIs23Feb.Enabled = False
        Me.chkIs23Feb.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Feb.Name = "chkIs23Feb"
        Me.chkIs23Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Feb.TabIndex = 483
        Me.chkIs23Feb.TabStop = False
        Me.chkIs23Feb.UseVisualStyleBackColor = True
        '
        'chkIs23Mar
        '
        Me.chkIs23Mar.AutoSize = True
        Me.chkIs23Mar.Enabled = False
        Me.chkIs23Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Mar.Name = "chkIs23Mar"
        Me.chkIs23Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Mar.TabIndex = 483
        Me.chkIs23Mar.TabStop = False
        Me.chkIs23Mar.UseVisualStyleBackColor = True
        '
        'chkIs23April
        '
        Me.chkIs23April.AutoSize = True
        Me.chkIs23April.Enabled = False
        Me.chkIs23April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23April.Name = "chkIs23April"
        Me.chkIs23April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23April.TabIndex = 483
        Me.chkIs23April.TabStop = False
        Me.chkIs23April.UseVisualStyleBackColor = True
        '
        'chkIs23May
        '
        Me.chkIs23May.AutoSize = True
        Me.chkIs23May.Enabled = False
        Me.chkIs23May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23May.Name = "chkIs23May"
        Me.chkIs23May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23May.TabIndex = 483
        Me.chkIs23May.TabStop = False
        Me.chkIs23May.UseVisualStyleBackColor = True
        '
        'Panel145
        '
        Me.Panel145.BackColor = System.Drawing.Color.Transparent
        Me.Panel145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel145.Controls.Add(Me.chkIs19Aug)
        Me.Panel145.Location = New System.Drawing.Point(590, 191)
        Me.Panel145.Name = "Panel145"
        Me.Panel145.Size = New System.Drawing.Size(34, 32)
        Me.Panel145.TabIndex = 49
        Me.Panel145.TabStop = True
        '
        'chkIs19Aug
        '
        Me.chkIs19Aug.AutoSize = True
        Me.chkIs19Aug.Enabled = False
        Me.chkIs19Aug.Location = New System.Drawing.Point(10, 9)
        Me.chkIs19Aug.Name = "chkIs19Aug"
        Me.chkIs19Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs19Aug.TabIndex = 483
        Me.chkIs19Aug.TabStop = False
        Me.chkIs19Aug.UseVisualStyleBackColor = True
        '
        'chkIs23July
        '
        Me.chkIs23July.AutoSize = True
        Me.chkIs23July.Enabled = False
        Me.chkIs23July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23July.Name = "chkIs23July"
        Me.chkIs23July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23July.TabIndex = 483
        Me.chkIs23July.TabStop = False
        Me.chkIs23July.UseVisualStyleBackColor = True
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.Transparent
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Controls.Add(Me.chkIs19Oct)
        Me.Panel48.Location = New System.Drawing.Point(654, 191)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(34, 32)
        Me.Panel48.TabIndex = 51
        Me.Panel48.TabStop = True
        '
        'chkIs19Oct
        '
        Me.chkIs19Oct.AutoSize = True
        Me.chkIs19Oct.Enabled = False
        Me.chkIs19Oct.Location = New System.Drawing.Point(10, 9)
        Me.chkIs19Oct.Name = "chkIs19Oct"
        Me.chkIs19Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs19Oct.TabIndex = 483
        Me.chkIs19Oct.TabStop = False
        Me.chkIs19Oct.UseVisualStyleBackColor = True
        '
        'Panel144
        '
        Me.Panel144.BackColor = System.Drawing.Color.Transparent
        Me.Panel144.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel144.Controls.Add(Me.chkIs19Sep)
        Me.Panel144.Location = New System.Drawing.Point(622, 191)
        Me.Panel144.Name = "Panel144"
        Me.Panel144.Size = New System.Drawing.Size(34, 32)
        Me.Panel144.TabIndex = 50
        Me.Panel144.TabStop = True
        '
        'chkIs19Sep
        '
        Me.chkIs19Sep.AutoSize = True
        Me.chkIs19Sep.Enabled = False
        Me.chkIs19Sep.Location = New System.Drawing.Point(10, 9)
        Me.chkIs19Sep.Name = "chkIs19Sep"
        Me.chkIs19Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs19Sep.TabIndex = 483
        Me.chkIs19Sep.TabStop = False
        Me.chkIs19Sep.UseVisualStyleBackColor = True
        '
        'chkIs23Dec
        '
        Me.chkIs23Dec.AutoSize = True
        Me.chkIs23Dec.Enabled = False
        Me.chkIs23Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Dec.Name = "chkIs23Dec"
        Me.chkIs23Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Dec.TabIndex = 483
        Me.chkIs23Dec.TabStop = False
        Me.chkIs23Dec.UseVisualStyleBackColor = True
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.Color.Transparent
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.chkIs19Nov)
        Me.Panel47.Location = New System.Drawing.Point(687, 191)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(34, 32)
        Me.Panel47.TabIndex = 52
        Me.Panel47.TabStop = True
        '
        'chkIs19Nov
        '
        Me.chkIs19Nov.AutoSize = True
        Me.chkIs19Nov.Enabled = False
        Me.chkIs19Nov.Location = New System.Drawing.Point(10, 9)
        Me.chkIs19Nov.Name = "chkIs19Nov"
        Me.chkIs19Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs19Nov.TabIndex = 483
        Me.chkIs19Nov.TabStop = False
        Me.chkIs19Nov.UseVisualStyleBackColor = True
        '
        'chkIs23Aug
        '
        Me.chkIs23Aug.AutoSize = True
        Me.chkIs23Aug.Enabled = False
        Me.chkIs23Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Aug.Name = "chkIs23Aug"
        Me.chkIs23Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Aug.TabIndex = 483
        Me.chkIs23Aug.TabStop = False
        Me.chkIs23Aug.UseVisualStyleBackColor = True
        '
        'Panel172
        '
        Me.Panel172.BackColor = System.Drawing.Color.Transparent
        Me.Panel172.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel172.Controls.Add(Me.txtL20_TIN)
        Me.Panel172.Location = New System.Drawing.Point(182, 222)
        Me.Panel172.Name = "Panel172"
        Me.Panel172.Size = New System.Drawing.Size(71, 32)
        Me.Panel172.TabIndex = 55
        Me.Panel172.TabStop = True
        '
        'txtL20_TIN
        '
        Me.txtL20_TIN.AcceptsReturn = True
        Me.txtL20_TIN.BackColor = System.Drawing.Color.White
        Me.txtL20_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL20_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL20_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL20_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL20_TIN.Location = New System.Drawing.Point(1, 14)
        Me.txtL20_TIN.MaxLength = 11
        Me.txtL20_TIN.Name = "txtL20_TIN"
        Me.txtL20_TIN.ReadOnly = True
        Me.txtL20_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL20_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL20_TIN.TabIndex = 26
        Me.txtL20_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel173
        '
        Me.Panel173.BackColor = System.Drawing.Color.Transparent
        Me.Panel173.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel173.Controls.Add(Me.txtL20_Name)
        Me.Panel173.Controls.Add(Me.Label69)
        Me.Panel173.Location = New System.Drawing.Point(4, 222)
        Me.Panel173.Name = "Panel173"
        Me.Panel173.Size = New System.Drawing.Size(179, 32)
        Me.Panel173.TabIndex = 54
        Me.Panel173.TabStop = True
        '
        'txtL20_Name
        '
        Me.txtL20_Name.BackColor = System.Drawing.Color.White
        Me.txtL20_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL20_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL20_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL20_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL20_Name.Location = New System.Drawing.Point(2, 14)
        Me.txtL20_Name.MaxLength = 47
        Me.txtL20_Name.Name = "txtL20_Name"
        Me.txtL20_Name.ReadOnly = True
        Me.txtL20_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL20_Name.Size = New System.Drawing.Size(173, 13)
        Me.txtL20_Name.TabIndex = 25
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label69.Location = New System.Drawing.Point(0, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(20, 14)
        Me.Label69.TabIndex = 476
        Me.Label69.Text = "26"
        '
        'chkIs23Sep
        '
        Me.chkIs23Sep.AutoSize = True
        Me.chkIs23Sep.Enabled = False
        Me.chkIs23Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Sep.Name = "chkIs23Sep"
        Me.chkIs23Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Sep.TabIndex = 483
        Me.chkIs23Sep.TabStop = False
        Me.chkIs23Sep.UseVisualStyleBackColor = True
        '
        'Panel169
        '
        Me.Panel169.BackColor = System.Drawing.Color.Transparent
        Me.Panel169.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel169.Controls.Add(Me.chkIs20Jan)
        Me.Panel169.Location = New System.Drawing.Point(363, 222)
        Me.Panel169.Name = "Panel169"
        Me.Panel169.Size = New System.Drawing.Size(34, 32)
        Me.Panel169.TabIndex = 58
        Me.Panel169.TabStop = True
        '
        'chkIs20Jan
        '
        Me.chkIs20Jan.AutoSize = True
        Me.chkIs20Jan.Enabled = False
        Me.chkIs20Jan.Location = New System.Drawing.Point(10, 9)
        Me.chkIs20Jan.Name = "chkIs20Jan"
        Me.chkIs20Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20Jan.TabIndex = 483
        Me.chkIs20Jan.TabStop = False
        Me.chkIs20Jan.UseVisualStyleBackColor = True
        '
        'Panel170
        '
        Me.Panel170.BackColor = System.Drawing.Color.Transparent
        Me.Panel170.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel170.Controls.Add(Me.chkIs20AllMonths)
        Me.Panel170.Location = New System.Drawing.Point(320, 222)
        Me.Panel170.Name = "Panel170"
        Me.Panel170.Size = New System.Drawing.Size(45, 32)
        Me.Panel170.TabIndex = 57
        Me.Panel170.TabStop = True
        '
        'chkIs20AllMonths
        '
        Me.chkIs20AllMonths.AutoSize = True
        Me.chkIs20AllMonths.Enabled = False
        Me.chkIs20AllMonths.Location = New System.Drawing.Point(16, 9)
        Me.chkIs20AllMonths.Name = "chkIs20AllMonths"
        Me.chkIs20AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs20AllMonths.TabIndex = 482
        Me.chkIs20AllMonths.TabStop = False
        Me.chkIs20AllMonths.UseVisualStyleBackColor = True
        '
        'Panel171
        '
        Me.Panel171.BackColor = System.Drawing.Color.Transparent
        Me.Panel171.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel171.Controls.Add(Me.DtpL20_Dob)
        Me.Panel171.Location = New System.Drawing.Point(251, 222)
        Me.Panel171.Name = "Panel171"
        Me.Panel171.Size = New System.Drawing.Size(71, 32)
        Me.Panel171.TabIndex = 56
        Me.Panel171.TabStop = True
        '
        'DtpL20_Dob
        '
        Me.DtpL20_Dob.AcceptsReturn = True
        Me.DtpL20_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL20_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL20_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL20_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL20_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL20_Dob.Location = New System.Drawing.Point(2, 14)
        Me.DtpL20_Dob.MaxLength = 10
        Me.DtpL20_Dob.Name = "DtpL20_Dob"
        Me.DtpL20_Dob.ReadOnly = True
        Me.DtpL20_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL20_Dob.Size = New System.Drawing.Size(64, 13)
        Me.DtpL20_Dob.TabIndex = 27
        Me.DtpL20_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkIs23Oct
        '
        Me.chkIs23Oct.AutoSize = True
        Me.chkIs23Oct.Enabled = False
        Me.chkIs23Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Oct.Name = "chkIs23Oct"
        Me.chkIs23Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Oct.TabIndex = 483
        Me.chkIs23Oct.TabStop = False
        Me.chkIs23Oct.UseVisualStyleBackColor = True
        '
        'Panel233
        '
        Me.Panel233.BackColor = System.Drawing.Color.Transparent
        Me.Panel233.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel233.Controls.Add(Me.chkIs24Oct)
        Me.Panel233.Location = New System.Drawing.Point(654, 109)
        Me.Panel233.Name = "Panel233"
        Me.Panel233.Size = New System.Drawing.Size(33, 26)
        Me.Panel233.TabIndex = 131
        Me.Panel233.TabStop = True
        '
        'chkIs24Oct
        '
        Me.chkIs24Oct.AutoSize = True
        Me.chkIs24Oct.Enabled = False
        Me.chkIs24Oct.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Oct.Name = "chkIs24Oct"
        Me.chkIs24Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Oct.TabIndex = 483
        Me.chkIs24Oct.TabStop = False
        Me.chkIs24Oct.UseVisualStyleBackColor = True
        '
        'Panel238
        '
        Me.Panel238.BackColor = System.Drawing.Color.Transparent
        Me.Panel238.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel238.Controls.Add(Me.chkIs24May)
        Me.Panel238.Location = New System.Drawing.Point(498, 109)
        Me.Panel238.Name = "Panel238"
        Me.Panel238.Size = New System.Drawing.Size(33, 26)
        Me.Panel238.TabIndex = 126
        Me.Panel238.TabStop = True
        '
        'chkIs24May
        '
        Me.chkIs24May.AutoSize = True
        Me.chkIs24May.Enabled = False
        Me.chkIs24May.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24May.Name = "chkIs24May"
        Me.chkIs24May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24May.TabIndex = 483
        Me.chkIs24May.TabStop = False
        Me.chkIs24May.UseVisualStyleBackColor = True
        '
        'Panel250
        '
        Me.Panel250.BackColor = System.Drawing.Color.Transparent
        Me.Panel250.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel250.Controls.Add(Me.chkIs23Sep)
        Me.Panel250.Location = New System.Drawing.Point(622, 84)
        Me.Panel250.Name = "Panel250"
        Me.Panel250.Size = New System.Drawing.Size(33, 26)
        Me.Panel250.TabIndex = 114
        Me.Panel250.TabStop = True
        '
        'chkIs24July
        '
        Me.chkIs24July.AutoSize = True
        Me.chkIs24July.Enabled = False
        Me.chkIs24July.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24July.Name = "chkIs24July"
        Me.chkIs24July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24July.TabIndex = 483
        Me.chkIs24July.TabStop = False
        Me.chkIs24July.UseVisualStyleBackColor = True
        '
        'Panel204
        '
        Me.Panel204.BackColor = System.Drawing.Color.Transparent
        Me.Panel204.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel204.Controls.Add(Me.txtL22_TIN)
        Me.Panel204.Location = New System.Drawing.Point(182, 284)
        Me.Panel204.Name = "Panel204"
        Me.Panel204.Size = New System.Drawing.Size(71, 32)
        Me.Panel204.TabIndex = 87
        Me.Panel204.TabStop = True
        '
        'txtL22_TIN
        '
        Me.txtL22_TIN.AcceptsReturn = True
        Me.txtL22_TIN.BackColor = System.Drawing.Color.White
        Me.txtL22_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL22_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL22_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL22_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL22_TIN.Location = New System.Drawing.Point(1, 14)
        Me.txtL22_TIN.MaxLength = 11
        Me.txtL22_TIN.Name = "txtL22_TIN"
        Me.txtL22_TIN.ReadOnly = True
        Me.txtL22_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL22_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL22_TIN.TabIndex = 32
        Me.txtL22_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel237
        '
        Me.Panel237.BackColor = System.Drawing.Color.Transparent
        Me.Panel237.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel237.Controls.Add(Me.chkIs24July)
        Me.Panel237.Location = New System.Drawing.Point(560, 109)
        Me.Panel237.Name = "Panel237"
        Me.Panel237.Size = New System.Drawing.Size(33, 26)
        Me.Panel237.TabIndex = 128
        Me.Panel237.TabStop = True
        '
        'Panel251
        '
        Me.Panel251.BackColor = System.Drawing.Color.Transparent
        Me.Panel251.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel251.Controls.Add(Me.chkIs23Aug)
        Me.Panel251.Location = New System.Drawing.Point(591, 84)
        Me.Panel251.Name = "Panel251"
        Me.Panel251.Size = New System.Drawing.Size(33, 26)
        Me.Panel251.TabIndex = 113
        Me.Panel251.TabStop = True
        '
        'chkIs24Dec
        '
        Me.chkIs24Dec.AutoSize = True
        Me.chkIs24Dec.Enabled = False
        Me.chkIs24Dec.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Dec.Name = "chkIs24Dec"
        Me.chkIs24Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Dec.TabIndex = 483
        Me.chkIs24Dec.TabStop = False
        Me.chkIs24Dec.UseVisualStyleBackColor = True
        '
        'Panel205
        '
        Me.Panel205.BackColor = System.Drawing.Color.Transparent
        Me.Panel205.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel205.Controls.Add(Me.txtL22_Name)
        Me.Panel205.Controls.Add(Me.Label73)
        Me.Panel205.Location = New System.Drawing.Point(4, 284)
        Me.Panel205.Name = "Panel205"
        Me.Panel205.Size = New System.Drawing.Size(179, 32)
        Me.Panel205.TabIndex = 86
        Me.Panel205.TabStop = True
        '
        'txtL22_Name
        '
        Me.txtL22_Name.BackColor = System.Drawing.Color.White
        Me.txtL22_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL22_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL22_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL22_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL22_Name.Location = New System.Drawing.Point(2, 14)
        Me.txtL22_Name.MaxLength = 47
        Me.txtL22_Name.Name = "txtL22_Name"
        Me.txtL22_Name.ReadOnly = True
        Me.txtL22_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL22_Name.Size = New System.Drawing.Size(173, 13)
        Me.txtL22_Name.TabIndex = 31
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(20, 14)
        Me.Label73.TabIndex = 476
        Me.Label73.Text = "28"
        '
        'Panel236
        '
        Me.Panel236.BackColor = System.Drawing.Color.Transparent
        Me.Panel236.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel236.Controls.Add(Me.chkIs24Dec)
        Me.Panel236.Location = New System.Drawing.Point(716, 109)
        Me.Panel236.Name = "Panel236"
        Me.Panel236.Size = New System.Drawing.Size(33, 26)
        Me.Panel236.TabIndex = 133
        Me.Panel236.TabStop = True
        '
        'Panel252
        '
        Me.Panel252.BackColor = System.Drawing.Color.Transparent
        Me.Panel252.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel252.Controls.Add(Me.chkIs23Dec)
        Me.Panel252.Location = New System.Drawing.Point(716, 84)
        Me.Panel252.Name = "Panel252"
        Me.Panel252.Size = New System.Drawing.Size(33, 26)
        Me.Panel252.TabIndex = 117
        Me.Panel252.TabStop = True
        '
        'Panel174
        '
        Me.Panel174.BackColor = System.Drawing.Color.Transparent
        Me.Panel174.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel174.Controls.Add(Me.chkIs21Nov)
        Me.Panel174.Location = New System.Drawing.Point(687, 253)
        Me.Panel174.Name = "Panel174"
        Me.Panel174.Size = New System.Drawing.Size(34, 32)
        Me.Panel174.TabIndex = 84
        Me.Panel174.TabStop = True
        '
        'chkIs21Nov
        '
        Me.chkIs21Nov.AutoSize = True
        Me.chkIs21Nov.Enabled = False
        Me.chkIs21Nov.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Nov.Name = "chkIs21Nov"
        Me.chkIs21Nov.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Nov.TabIndex = 483
        Me.chkIs21Nov.TabStop = False
        Me.chkIs21Nov.UseVisualStyleBackColor = True
        '
        'Panel178
        '
        Me.Panel178.BackColor = System.Drawing.Color.Transparent
        Me.Panel178.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel178.Controls.Add(Me.chkIs21Dec)
        Me.Panel178.Location = New System.Drawing.Point(719, 253)
        Me.Panel178.Name = "Panel178"
        Me.Panel178.Size = New System.Drawing.Size(34, 32)
        Me.Panel178.TabIndex = 85
        Me.Panel178.TabStop = True
        '
        'chkIs21Dec
        '
        Me.chkIs21Dec.AutoSize = True
        Me.chkIs21Dec.Enabled = False
        Me.chkIs21Dec.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Dec.Name = "chkIs21Dec"
        Me.chkIs21Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Dec.TabIndex = 483
        Me.chkIs21Dec.TabStop = False
        Me.chkIs21Dec.UseVisualStyleBackColor = True
        '
        'chkIs24Aug
        '
        Me.chkIs24Aug.AutoSize = True
        Me.chkIs24Aug.Enabled = False
        Me.chkIs24Aug.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Aug.Name = "chkIs24Aug"
        Me.chkIs24Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Aug.TabIndex = 483
        Me.chkIs24Aug.TabStop = False
        Me.chkIs24Aug.UseVisualStyleBackColor = True
        '
        'Panel175
        '
        Me.Panel175.BackColor = System.Drawing.Color.Transparent
        Me.Panel175.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel175.Controls.Add(Me.chkIs21Oct)
        Me.Panel175.Location = New System.Drawing.Point(654, 253)
        Me.Panel175.Name = "Panel175"
        Me.Panel175.Size = New System.Drawing.Size(34, 32)
        Me.Panel175.TabIndex = 83
        Me.Panel175.TabStop = True
        '
        'chkIs21Oct
        '
        Me.chkIs21Oct.AutoSize = True
        Me.chkIs21Oct.Enabled = False
        Me.chkIs21Oct.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Oct.Name = "chkIs21Oct"
        Me.chkIs21Oct.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Oct.TabIndex = 483
        Me.chkIs21Oct.TabStop = False
        Me.chkIs21Oct.UseVisualStyleBackColor = True
        '
        'Panel235
        '
        Me.Panel235.BackColor = System.Drawing.Color.Transparent
        Me.Panel235.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel235.Controls.Add(Me.chkIs24Aug)
        Me.Panel235.Location = New System.Drawing.Point(591, 109)
        Me.Panel235.Name = "Panel235"
        Me.Panel235.Size = New System.Drawing.Size(33, 26)
        Me.Panel235.TabIndex = 129
        Me.Panel235.TabStop = True
        '
        'Panel254
        '
        Me.Panel254.BackColor = System.Drawing.Color.Transparent
        Me.Panel254.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel254.Controls.Add(Me.chkIs23May)
        Me.Panel254.Location = New System.Drawing.Point(498, 84)
        Me.Panel254.Name = "Panel254"
        Me.Panel254.Size = New System.Drawing.Size(33, 26)
        Me.Panel254.TabIndex = 110
        Me.Panel254.TabStop = True
        '
        'Panel176
        '
        Me.Panel176.BackColor = System.Drawing.Color.Transparent
        Me.Panel176.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel176.Controls.Add(Me.chkIs21Sep)
        Me.Panel176.Location = New System.Drawing.Point(622, 253)
        Me.Panel176.Name = "Panel176"
        Me.Panel176.Size = New System.Drawing.Size(34, 32)
        Me.Panel176.TabIndex = 82
        Me.Panel176.TabStop = True
        '
        'chkIs21Sep
        '
        Me.chkIs21Sep.AutoSize = True
        Me.chkIs21Sep.Enabled = False
        Me.chkIs21Sep.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Sep.Name = "chkIs21Sep"
        Me.chkIs21Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Sep.TabIndex = 483
        Me.chkIs21Sep.TabStop = False
        Me.chkIs21Sep.UseVisualStyleBackColor = True
        '
        'chkIs24Sep
        '
        Me.chkIs24Sep.AutoSize = True
        Me.chkIs24Sep.Enabled = False
        Me.chkIs24Sep.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Sep.Name = "chkIs24Sep"
        Me.chkIs24Sep.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Sep.TabIndex = 483
        Me.chkIs24Sep.TabStop = False
        Me.chkIs24Sep.UseVisualStyleBackColor = True
        '
        'Panel255
        '
        Me.Panel255.BackColor = System.Drawing.Color.Transparent
        Me.Panel255.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel255.Controls.Add(Me.chkIs23April)
        Me.Panel255.Location = New System.Drawing.Point(466, 84)
        Me.Panel255.Name = "Panel255"
        Me.Panel255.Size = New System.Drawing.Size(33, 26)
        Me.Panel255.TabIndex = 109
        Me.Panel255.TabStop = True
        '
        'Panel177
        '
        Me.Panel177.BackColor = System.Drawing.Color.Transparent
        Me.Panel177.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel177.Controls.Add(Me.chkIs21Aug)
        Me.Panel177.Location = New System.Drawing.Point(590, 253)
        Me.Panel177.Name = "Panel177"
        Me.Panel177.Size = New System.Drawing.Size(34, 32)
        Me.Panel177.TabIndex = 81
        Me.Panel177.TabStop = True
        '
        'chkIs21Aug
        '
        Me.chkIs21Aug.AutoSize = True
        Me.chkIs21Aug.Enabled = False
        Me.chkIs21Aug.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Aug.Name = "chkIs21Aug"
        Me.chkIs21Aug.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Aug.TabIndex = 483
        Me.chkIs21Aug.TabStop = False
        Me.chkIs21Aug.UseVisualStyleBackColor = True
        '
        'Panel234
        '
        Me.Panel234.BackColor = System.Drawing.Color.Transparent
        Me.Panel234.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel234.Controls.Add(Me.chkIs24Sep)
        Me.Panel234.Location = New System.Drawing.Point(622, 109)
        Me.Panel234.Name = "Panel234"
        Me.Panel234.Size = New System.Drawing.Size(33, 26)
        Me.Panel234.TabIndex = 130
        Me.Panel234.TabStop = True
        '
        'Panel245
        '
        Me.Panel245.BackColor = System.Drawing.Color.Transparent
        Me.Panel245.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel245.Controls.Add(Me.DtpL24_Dob)
        Me.Panel245.Location = New System.Drawing.Point(258, 109)
        Me.Panel245.Name = "Panel245"
        Me.Panel245.Size = New System.Drawing.Size(71, 26)
        Me.Panel245.TabIndex = 120
        Me.Panel245.TabStop = True
        '
        'Panel253
        '
        Me.Panel253.BackColor = System.Drawing.Color.Transparent
        Me.Panel253.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel253.Controls.Add(Me.chkIs23July)
        Me.Panel253.Location = New System.Drawing.Point(560, 84)
        Me.Panel253.Name = "Panel253"
        Me.Panel253.Size = New System.Drawing.Size(33, 26)
        Me.Panel253.TabIndex = 112
        Me.Panel253.TabStop = True
        '
        'Panel256
        '
        Me.Panel256.BackColor = System.Drawing.Color.Transparent
        Me.Panel256.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel256.Controls.Add(Me.chkIs23Mar)
        Me.Panel256.Location = New System.Drawing.Point(435, 84)
        Me.Panel256.Name = "Panel256"
        Me.Panel256.Size = New System.Drawing.Size(33, 26)
        Me.Panel256.TabIndex = 108
        Me.Panel256.TabStop = True
        '
        'Panel179
        '
        Me.Panel179.BackColor = System.Drawing.Color.Transparent
        Me.Panel179.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel179.Controls.Add(Me.chkIs21July)
        Me.Panel179.Location = New System.Drawing.Point(557, 253)
        Me.Panel179.Name = "Panel179"
        Me.Panel179.Size = New System.Drawing.Size(34, 32)
        Me.Panel179.TabIndex = 80
        Me.Panel179.TabStop = True
        '
        'chkIs21July
        '
        Me.chkIs21July.AutoSize = True
        Me.chkIs21July.Enabled = False
        Me.chkIs21July.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21July.Name = "chkIs21July"
        Me.chkIs21July.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21July.TabIndex = 483
        Me.chkIs21July.TabStop = False
        Me.chkIs21July.UseVisualStyleBackColor = True
        '
        'Panel184
        '
        Me.Panel184.BackColor = System.Drawing.Color.Transparent
        Me.Panel184.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel184.Controls.Add(Me.chkIs21June)
        Me.Panel184.Location = New System.Drawing.Point(525, 253)
        Me.Panel184.Name = "Panel184"
        Me.Panel184.Size = New System.Drawing.Size(34, 32)
        Me.Panel184.TabIndex = 79
        Me.Panel184.TabStop = True
        '
        'chkIs21June
        '
        Me.chkIs21June.AutoSize = True
        Me.chkIs21June.Enabled = False
        Me.chkIs21June.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21June.Name = "chkIs21June"
        Me.chkIs21June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21June.TabIndex = 483
        Me.chkIs21June.TabStop = False
        Me.chkIs21June.UseVisualStyleBackColor = True
        '
        'Panel244
        '
        Me.Panel244.BackColor = System.Drawing.Color.Transparent
        Me.Panel244.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel244.Controls.Add(Me.chkIs24AllMonths)
        Me.Panel244.Location = New System.Drawing.Point(327, 109)
        Me.Panel244.Name = "Panel244"
        Me.Panel244.Size = New System.Drawing.Size(46, 26)
        Me.Panel244.TabIndex = 121
        Me.Panel244.TabStop = True
        '
        'Panel180
        '
        Me.Panel180.BackColor = System.Drawing.Color.Transparent
        Me.Panel180.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel180.Controls.Add(Me.chkIs21May)
        Me.Panel180.Location = New System.Drawing.Point(493, 253)
        Me.Panel180.Name = "Panel180"
        Me.Panel180.Size = New System.Drawing.Size(34, 32)
        Me.Panel180.TabIndex = 78
        Me.Panel180.TabStop = True
        '
        'chkIs21May
        '
        Me.chkIs21May.AutoSize = True
        Me.chkIs21May.Enabled = False
        Me.chkIs21May.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21May.Name = "chkIs21May"
        Me.chkIs21May.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21May.TabIndex = 483
        Me.chkIs21May.TabStop = False
        Me.chkIs21May.UseVisualStyleBackColor = True
        '
        'chkIs24June
        '
        Me.chkIs24June.AutoSize = True
        Me.chkIs24June.Enabled = False
        Me.chkIs24June.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24June.Name = "chkIs24June"
        Me.chkIs24June.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24June.TabIndex = 483
        Me.chkIs24June.TabStop = False
        Me.chkIs24June.UseVisualStyleBackColor = True
        '
        'Panel181
        '
        Me.Panel181.BackColor = System.Drawing.Color.Transparent
        Me.Panel181.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel181.Controls.Add(Me.chkIs21April)
        Me.Panel181.Location = New System.Drawing.Point(460, 253)
        Me.Panel181.Name = "Panel181"
        Me.Panel181.Size = New System.Drawing.Size(34, 32)
        Me.Panel181.TabIndex = 77
        Me.Panel181.TabStop = True
        '
        'chkIs21April
        '
        Me.chkIs21April.AutoSize = True
        Me.chkIs21April.Enabled = False
        Me.chkIs21April.Location = New System.Drawing.Point(9, 9)
        Me.chkIs21April.Name = "chkIs21April"
        Me.chkIs21April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21April.TabIndex = 483
        Me.chkIs21April.TabStop = False
        Me.chkIs21April.UseVisualStyleBackColor = True
        '
        'Panel187
        '
        Me.Panel187.BackColor = System.Drawing.Color.Transparent
        Me.Panel187.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel187.Controls.Add(Me.DtpL21_Dob)
        Me.Panel187.Location = New System.Drawing.Point(251, 253)
        Me.Panel187.Name = "Panel187"
        Me.Panel187.Size = New System.Drawing.Size(71, 32)
        Me.Panel187.TabIndex = 72
        Me.Panel187.TabStop = True
        '
        'DtpL21_Dob
        '
        Me.DtpL21_Dob.AcceptsReturn = True
        Me.DtpL21_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL21_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL21_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL21_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL21_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL21_Dob.Location = New System.Drawing.Point(2, 14)
        Me.DtpL21_Dob.MaxLength = 10
        Me.DtpL21_Dob.Name = "DtpL21_Dob"
        Me.DtpL21_Dob.ReadOnly = True
        Me.DtpL21_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL21_Dob.Size = New System.Drawing.Size(64, 13)
        Me.DtpL21_Dob.TabIndex = 30
        Me.DtpL21_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel242
        '
        Me.Panel242.BackColor = System.Drawing.Color.Transparent
        Me.Panel242.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel242.Controls.Add(Me.chkIs24June)
        Me.Panel242.Location = New System.Drawing.Point(529, 109)
        Me.Panel242.Name = "Panel242"
        Me.Panel242.Size = New System.Drawing.Size(33, 26)
        Me.Panel242.TabIndex = 127
        Me.Panel242.TabStop = True
        '
        'Panel182
        '
        Me.Panel182.BackColor = System.Drawing.Color.Transparent
        Me.Panel182.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel182.Controls.Add(Me.chkIs21Mar)
        Me.Panel182.Location = New System.Drawing.Point(428, 253)
        Me.Panel182.Name = "Panel182"
        Me.Panel182.Size = New System.Drawing.Size(34, 32)
        Me.Panel182.TabIndex = 76
        Me.Panel182.TabStop = True
        '
        'chkIs21Mar
        '
        Me.chkIs21Mar.AutoSize = True
        Me.chkIs21Mar.Enabled = False
        Me.chkIs21Mar.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Mar.Name = "chkIs21Mar"
        Me.chkIs21Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Mar.TabIndex = 483
        Me.chkIs21Mar.TabStop = False
        Me.chkIs21Mar.UseVisualStyleBackColor = True
        '
        'Panel257
        '
        Me.Panel257.BackColor = System.Drawing.Color.Transparent
        Me.Panel257.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel257.Controls.Add(Me.chkIs23Feb)
        Me.Panel257.Location = New System.Drawing.Point(403, 84)
        Me.Panel257.Name = "Panel257"
        Me.Panel257.Size = New System.Drawing.Size(33, 26)
        Me.Panel257.TabIndex = 107
        Me.Panel257.TabStop = True
        '
        'Panel183
        '
        Me.Panel183.BackColor = System.Drawing.Color.Transparent
        Me.Panel183.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel183.Controls.Add(Me.chkIs21Feb)
        Me.Panel183.Location = New System.Drawing.Point(395, 253)
        Me.Panel183.Name = "Panel183"
        Me.Panel183.Size = New System.Drawing.Size(34, 32)
        Me.Panel183.TabIndex = 75
        Me.Panel183.TabStop = True
        '
        'chkIs21Feb
        '
        Me.chkIs21Feb.AutoSize = True
        Me.chkIs21Feb.Enabled = False
        Me.chkIs21Feb.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Feb.Name = "chkIs21Feb"
        Me.chkIs21Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Feb.TabIndex = 483
        Me.chkIs21Feb.TabStop = False
        Me.chkIs21Feb.UseVisualStyleBackColor = True
        '
        'Panel186
        '
        Me.Panel186.BackColor = System.Drawing.Color.Transparent
        Me.Panel186.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel186.Controls.Add(Me.chkIs21AllMonths)
        Me.Panel186.Location = New System.Drawing.Point(320, 253)
        Me.Panel186.Name = "Panel186"
        Me.Panel186.Size = New System.Drawing.Size(45, 32)
        Me.Panel186.TabIndex = 73
        Me.Panel186.TabStop = True
        '
        'chkIs21AllMonths
        '
        Me.chkIs21AllMonths.AutoSize = True
        Me.chkIs21AllMonths.Enabled = False
        Me.chkIs21AllMonths.Location = New System.Drawing.Point(16, 9)
        Me.chkIs21AllMonths.Name = "chkIs21AllMonths"
        Me.chkIs21AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21AllMonths.TabIndex = 482
        Me.chkIs21AllMonths.TabStop = False
        Me.chkIs21AllMonths.UseVisualStyleBackColor = True
        '
        'chkIs24Feb
        '
        Me.chkIs24Feb.AutoSize = True
        Me.chkIs24Feb.Enabled = False
        Me.chkIs24Feb.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Feb.Name = "chkIs24Feb"
        Me.chkIs24Feb.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Feb.TabIndex = 483
        Me.chkIs24Feb.TabStop = False
        Me.chkIs24Feb.UseVisualStyleBackColor = True
        '
        'Panel185
        '
        Me.Panel185.BackColor = System.Drawing.Color.Transparent
        Me.Panel185.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel185.Controls.Add(Me.chkIs21Jan)
        Me.Panel185.Location = New System.Drawing.Point(363, 253)
        Me.Panel185.Name = "Panel185"
        Me.Panel185.Size = New System.Drawing.Size(34, 32)
        Me.Panel185.TabIndex = 74
        Me.Panel185.TabStop = True
        '
        'chkIs21Jan
        '
        Me.chkIs21Jan.AutoSize = True
        Me.chkIs21Jan.Enabled = False
        Me.chkIs21Jan.Location = New System.Drawing.Point(10, 9)
        Me.chkIs21Jan.Name = "chkIs21Jan"
        Me.chkIs21Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs21Jan.TabIndex = 483
        Me.chkIs21Jan.TabStop = False
        Me.chkIs21Jan.UseVisualStyleBackColor = True
        '
        'Panel246
        '
        Me.Panel246.BackColor = System.Drawing.Color.Transparent
        Me.Panel246.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel246.Controls.Add(Me.txtL24_TIN)
        Me.Panel246.Location = New System.Drawing.Point(189, 109)
        Me.Panel246.Name = "Panel246"
        Me.Panel246.Size = New System.Drawing.Size(71, 26)
        Me.Panel246.TabIndex = 119
        Me.Panel246.TabStop = True
        '
        'Panel188
        '
        Me.Panel188.BackColor = System.Drawing.Color.Transparent
        Me.Panel188.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel188.Controls.Add(Me.txtL21_TIN)
        Me.Panel188.Location = New System.Drawing.Point(182, 253)
        Me.Panel188.Name = "Panel188"
        Me.Panel188.Size = New System.Drawing.Size(71, 32)
        Me.Panel188.TabIndex = 71
        Me.Panel188.TabStop = True
        '
        'txtL21_TIN
        '
        Me.txtL21_TIN.AcceptsReturn = True
        Me.txtL21_TIN.BackColor = System.Drawing.Color.White
        Me.txtL21_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL21_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL21_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL21_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL21_TIN.Location = New System.Drawing.Point(1, 14)
        Me.txtL21_TIN.MaxLength = 11
        Me.txtL21_TIN.Name = "txtL21_TIN"
        Me.txtL21_TIN.ReadOnly = True
        Me.txtL21_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL21_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL21_TIN.TabIndex = 29
        Me.txtL21_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel243
        '
        Me.Panel243.BackColor = System.Drawing.Color.Transparent
        Me.Panel243.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel243.Controls.Add(Me.chkIs24Jan)
        Me.Panel243.Location = New System.Drawing.Point(371, 109)
        Me.Panel243.Name = "Panel243"
        Me.Panel243.Size = New System.Drawing.Size(33, 26)
        Me.Panel243.TabIndex = 122
        Me.Panel243.TabStop = True
        '
        'chkIs24Mar
        '
        Me.chkIs24Mar.AutoSize = True
        Me.chkIs24Mar.Enabled = False
        Me.chkIs24Mar.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24Mar.Name = "chkIs24Mar"
        Me.chkIs24Mar.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24Mar.TabIndex = 483
        Me.chkIs24Mar.TabStop = False
        Me.chkIs24Mar.UseVisualStyleBackColor = True
        '
        'Panel240
        '
        Me.Panel240.BackColor = System.Drawing.Color.Transparent
        Me.Panel240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel240.Controls.Add(Me.chkIs24Mar)
        Me.Panel240.Location = New System.Drawing.Point(435, 109)
        Me.Panel240.Name = "Panel240"
        Me.Panel240.Size = New System.Drawing.Size(33, 26)
        Me.Panel240.TabIndex = 124
        Me.Panel240.TabStop = True
        '
        'Panel247
        '
        Me.Panel247.BackColor = System.Drawing.Color.Transparent
        Me.Panel247.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel247.Controls.Add(Me.txtL24_Name)
        Me.Panel247.Controls.Add(Me.Label74)
        Me.Panel247.Location = New System.Drawing.Point(5, 109)
        Me.Panel247.Name = "Panel247"
        Me.Panel247.Size = New System.Drawing.Size(185, 26)
        Me.Panel247.TabIndex = 118
        Me.Panel247.TabStop = True
        '
        'chkIs24April
        '
        Me.chkIs24April.AutoSize = True
        Me.chkIs24April.Enabled = False
        Me.chkIs24April.Location = New System.Drawing.Point(10, 5)
        Me.chkIs24April.Name = "chkIs24April"
        Me.chkIs24April.Size = New System.Drawing.Size(15, 14)
        Me.chkIs24April.TabIndex = 483
        Me.chkIs24April.TabStop = False
        Me.chkIs24April.UseVisualStyleBackColor = True
        '
        'Panel239
        '
        Me.Panel239.BackColor = System.Drawing.Color.Transparent
        Me.Panel239.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel239.Controls.Add(Me.chkIs24April)
        Me.Panel239.Location = New System.Drawing.Point(466, 109)
        Me.Panel239.Name = "Panel239"
        Me.Panel239.Size = New System.Drawing.Size(33, 26)
        Me.Panel239.TabIndex = 125
        Me.Panel239.TabStop = True
        '
        'Panel248
        '
        Me.Panel248.BackColor = System.Drawing.Color.Transparent
        Me.Panel248.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel248.Controls.Add(Me.chkIs23Nov)
        Me.Panel248.Location = New System.Drawing.Point(685, 84)
        Me.Panel248.Name = "Panel248"
        Me.Panel248.Size = New System.Drawing.Size(33, 26)
        Me.Panel248.TabIndex = 116
        Me.Panel248.TabStop = True
        '
        'Panel241
        '
        Me.Panel241.BackColor = System.Drawing.Color.Transparent
        Me.Panel241.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel241.Controls.Add(Me.chkIs24Feb)
        Me.Panel241.Location = New System.Drawing.Point(403, 109)
        Me.Panel241.Name = "Panel241"
        Me.Panel241.Size = New System.Drawing.Size(33, 26)
        Me.Panel241.TabIndex = 123
        Me.Panel241.TabStop = True
        '
        'Panel249
        '
        Me.Panel249.BackColor = System.Drawing.Color.Transparent
        Me.Panel249.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel249.Controls.Add(Me.chkIs23Oct)
        Me.Panel249.Location = New System.Drawing.Point(654, 84)
        Me.Panel249.Name = "Panel249"
        Me.Panel249.Size = New System.Drawing.Size(33, 26)
        Me.Panel249.TabIndex = 115
        Me.Panel249.TabStop = True
        '
        'Panel146
        '
        Me.Panel146.BackColor = System.Drawing.Color.Transparent
        Me.Panel146.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel146.Controls.Add(Me.chkIs19Dec)
        Me.Panel146.Location = New System.Drawing.Point(719, 191)
        Me.Panel146.Name = "Panel146"
        Me.Panel146.Size = New System.Drawing.Size(34, 32)
        Me.Panel146.TabIndex = 53
        Me.Panel146.TabStop = True
        '
        'chkIs19Dec
        '
        Me.chkIs19Dec.AutoSize = True
        Me.chkIs19Dec.Enabled = False
        Me.chkIs19Dec.Location = New System.Drawing.Point(10, 9)
        Me.chkIs19Dec.Name = "chkIs19Dec"
        Me.chkIs19Dec.Size = New System.Drawing.Size(15, 14)
        Me.chkIs19Dec.TabIndex = 483
        Me.chkIs19Dec.TabStop = False
        Me.chkIs19Dec.UseVisualStyleBackColor = True
        '
        'Panel268
        '
        Me.Panel268.BackColor = System.Drawing.Color.Transparent
        Me.Panel268.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel268.Controls.Add(Me.Label84)
        Me.Panel268.Location = New System.Drawing.Point(435, 61)
        Me.Panel268.Name = "Panel268"
        Me.Panel268.Size = New System.Drawing.Size(33, 24)
        Me.Panel268.TabIndex = 1908
        Me.Panel268.TabStop = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label84.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label84.Location = New System.Drawing.Point(4, 4)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(25, 14)
        Me.Label84.TabIndex = 475
        Me.Label84.Text = "Mar"
        '
        'Panel271
        '
        Me.Panel271.BackColor = System.Drawing.Color.Transparent
        Me.Panel271.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel271.Controls.Add(Me.Label87)
        Me.Panel271.Location = New System.Drawing.Point(371, 26)
        Me.Panel271.Name = "Panel271"
        Me.Panel271.Size = New System.Drawing.Size(378, 36)
        Me.Panel271.TabIndex = 1905
        Me.Panel271.TabStop = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label87.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label87.Location = New System.Drawing.Point(125, 9)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(122, 14)
        Me.Label87.TabIndex = 400
        Me.Label87.Text = "(e) Months of Coverage"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label86.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label86.Location = New System.Drawing.Point(4, 4)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(24, 14)
        Me.Label86.TabIndex = 475
        Me.Label86.Text = "Jan"
        '
        'Panel267
        '
        Me.Panel267.BackColor = System.Drawing.Color.Transparent
        Me.Panel267.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel267.Controls.Add(Me.Label83)
        Me.Panel267.Location = New System.Drawing.Point(466, 61)
        Me.Panel267.Name = "Panel267"
        Me.Panel267.Size = New System.Drawing.Size(33, 24)
        Me.Panel267.TabIndex = 1909
        Me.Panel267.TabStop = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label83.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label83.Location = New System.Drawing.Point(4, 4)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(25, 14)
        Me.Label83.TabIndex = 475
        Me.Label83.Text = "Apr"
        '
        'Panel270
        '
        Me.Panel270.BackColor = System.Drawing.Color.Transparent
        Me.Panel270.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel270.Controls.Add(Me.Label86)
        Me.Panel270.Location = New System.Drawing.Point(371, 61)
        Me.Panel270.Name = "Panel270"
        Me.Panel270.Size = New System.Drawing.Size(33, 24)
        Me.Panel270.TabIndex = 1906
        Me.Panel270.TabStop = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label85.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label85.Location = New System.Drawing.Point(4, 4)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(25, 14)
        Me.Label85.TabIndex = 475
        Me.Label85.Text = "Feb"
        '
        'Panel269
        '
        Me.Panel269.BackColor = System.Drawing.Color.Transparent
        Me.Panel269.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel269.Controls.Add(Me.Label85)
        Me.Panel269.Location = New System.Drawing.Point(403, 61)
        Me.Panel269.Name = "Panel269"
        Me.Panel269.Size = New System.Drawing.Size(33, 24)
        Me.Panel269.TabIndex = 1907
        Me.Panel269.TabStop = True
        '
        'Panel272
        '
        Me.Panel272.BackColor = System.Drawing.Color.Transparent
        Me.Panel272.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel272.Controls.Add(Me.chkIs23Jan)
        Me.Panel272.Location = New System.Drawing.Point(371, 84)
        Me.Panel272.Name = "Panel272"
        Me.Panel272.Size = New System.Drawing.Size(33, 26)
        Me.Panel272.TabIndex = 106
        Me.Panel272.TabStop = True
        '
        'chkIs23Jan
        '
        Me.chkIs23Jan.AutoSize = True
        Me.chkIs23Jan.Enabled = False
        Me.chkIs23Jan.Location = New System.Drawing.Point(10, 5)
        Me.chkIs23Jan.Name = "chkIs23Jan"
        Me.chkIs23Jan.Size = New System.Drawing.Size(15, 14)
        Me.chkIs23Jan.TabIndex = 483
        Me.chkIs23Jan.TabStop = False
        Me.chkIs23Jan.UseVisualStyleBackColor = True
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.Transparent
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Controls.Add(Me.txtL18_TIN)
        Me.Panel45.Location = New System.Drawing.Point(182, 160)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(71, 32)
        Me.Panel45.TabIndex = 24
        Me.Panel45.TabStop = True
        '
        'txtL18_TIN
        '
        Me.txtL18_TIN.AcceptsReturn = True
        Me.txtL18_TIN.BackColor = System.Drawing.Color.White
        Me.txtL18_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL18_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL18_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL18_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL18_TIN.Location = New System.Drawing.Point(1, 14)
        Me.txtL18_TIN.MaxLength = 11
        Me.txtL18_TIN.Name = "txtL18_TIN"
        Me.txtL18_TIN.ReadOnly = True
        Me.txtL18_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL18_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL18_TIN.TabIndex = 20
        Me.txtL18_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.Transparent
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.chkIs18AllMonths)
        Me.Panel43.Location = New System.Drawing.Point(320, 160)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(45, 32)
        Me.Panel43.TabIndex = 26
        Me.Panel43.TabStop = True
        '
        'chkIs18AllMonths
        '
        Me.chkIs18AllMonths.AutoSize = True
        Me.chkIs18AllMonths.Enabled = False
        Me.chkIs18AllMonths.Location = New System.Drawing.Point(16, 9)
        Me.chkIs18AllMonths.Name = "chkIs18AllMonths"
        Me.chkIs18AllMonths.Size = New System.Drawing.Size(15, 14)
        Me.chkIs18AllMonths.TabIndex = 482
        Me.chkIs18AllMonths.TabStop = False
        Me.chkIs18AllMonths.UseVisualStyleBackColor = True
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.Color.Transparent
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Controls.Add(Me.DtpL18_Dob)
        Me.Panel44.Location = New System.Drawing.Point(251, 160)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(71, 32)
        Me.Panel44.TabIndex = 25
        Me.Panel44.TabStop = True
        '
        'DtpL18_Dob
        '
        Me.DtpL18_Dob.AcceptsReturn = True
        Me.DtpL18_Dob.BackColor = System.Drawing.Color.White
        Me.DtpL18_Dob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DtpL18_Dob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DtpL18_Dob.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.DtpL18_Dob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DtpL18_Dob.Location = New System.Drawing.Point(2, 14)
        Me.DtpL18_Dob.MaxLength = 10
        Me.DtpL18_Dob.Name = "DtpL18_Dob"
        Me.DtpL18_Dob.ReadOnly = True
        Me.DtpL18_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL18_Dob.Size = New System.Drawing.Size(64, 13)
        Me.DtpL18_Dob.TabIndex = 21
        Me.DtpL18_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
