Partial Class IrsFormW2CUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.TabPage3.Controls.Add(Me.Panel76)
        Me.TabPage3.Controls.Add(Me.Panel67)
        Me.TabPage3.Controls.Add(Me.Panel68)
        Me.TabPage3.Controls.Add(Me.Panel69)
        Me.TabPage3.Controls.Add(Me.Panel71)
        Me.TabPage3.Controls.Add(Me.Panel57)
        Me.TabPage3.Controls.Add(Me.Panel58)
        Me.TabPage3.Controls.Add(Me.Panel59)
        Me.TabPage3.Controls.Add(Me.Panel61)
        Me.TabPage3.Controls.Add(Me.Panel55)
        Me.TabPage3.Controls.Add(Me.Panel65)
        Me.TabPage3.Controls.Add(Me.Panel66)
        Me.TabPage3.Controls.Add(Me.Panel72)
        Me.TabPage3.Controls.Add(Me.Panel60)
        Me.TabPage3.Controls.Add(Me.Panel70)
        Me.TabPage3.Controls.Add(Me.Panel79)
        Me.TabPage3.Controls.Add(Me.Panel85)
        Me.TabPage3.Controls.Add(Me.Panel86)
        Me.TabPage3.Controls.Add(Me.Panel87)
        Me.TabPage3.Controls.Add(Me.Panel88)
        Me.TabPage3.Controls.Add(Me.Panel56)
        Me.TabPage3.Controls.Add(Me.Panel90)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(644, 344)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "          State/Local Data          "
        '
        'Panel89
        '
        Me.Panel89.BackColor = System.Drawing.Color.Transparent
        Me.Panel89.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel89.Controls.Add(Me.txtStateCode1Reported)
        Me.Panel89.Controls.Add(Me.Label142)
        Me.Panel89.Controls.Add(Me.Label143)
        Me.Panel89.Location = New System.Drawing.Point(6, 42)
        Me.Panel89.Name = "Panel89"
        Me.Panel89.Size = New System.Drawing.Size(160, 33)
        Me.Panel89.TabIndex = 1790
        Me.Panel89.TabStop = True
        '
        'txtStateCode1Reported
        '
        Me.txtStateCode1Reported.AcceptsReturn = True
        Me.txtStateCode1Reported.BackColor = System.Drawing.Color.White
        Me.txtStateCode1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateCode1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateCode1Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateCode1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateCode1Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtStateCode1Reported.MaxLength = 2
        Me.txtStateCode1Reported.Name = "txtStateCode1Reported"
        Me.txtStateCode1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateCode1Reported.Size = New System.Drawing.Size(41, 14)
        Me.txtStateCode1Reported.TabIndex = 0
        Me.txtStateCode1Reported.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label142.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label142.Location = New System.Drawing.Point(0, 0)
        Me.Label142.Name = "Label142"
        Me.Label142.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label142.Size = New System.Drawing.Size(20, 14)
        Me.Label142.TabIndex = 400
        Me.Label142.Text = "15"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label143.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label143.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label143.Location = New System.Drawing.Point(18, 1)
        Me.Label143.Name = "Label143"
        Me.Label143.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label143.Size = New System.Drawing.Size(27, 12)
        Me.Label143.TabIndex = 399
        Me.Label143.Text = "State"
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.Transparent
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel52.Controls.Add(Me.txtLocalityName1Reported)
        Me.Panel52.Controls.Add(Me.Label75)
        Me.Panel52.Controls.Add(Me.Label79)
        Me.Panel52.Location = New System.Drawing.Point(6, 270)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(160, 33)
        Me.Panel52.TabIndex = 1814
        Me.Panel52.TabStop = True
        '
        'txtLocalityName1Reported
        '
        Me.txtLocalityName1Reported.AcceptsReturn = True
        Me.txtLocalityName1Reported.BackColor = System.Drawing.Color.White
        Me.txtLocalityName1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalityName1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocalityName1Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtLocalityName1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocalityName1Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtLocalityName1Reported.MaxLength = 7
        Me.txtLocalityName1Reported.Name = "txtLocalityName1Reported"
        Me.txtLocalityName1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocalityName1Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtLocalityName1Reported.TabIndex = 0
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(0, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(19, 14)
        Me.Label75.TabIndex = 400
        Me.Label75.Text = "20"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label79.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label79.Location = New System.Drawing.Point(18, 1)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(64, 12)
        Me.Label79.TabIndex = 399
        Me.Label79.Text = "Locality name"
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.Transparent
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel53.Controls.Add(Me.txtAmtLocalTax1Reported)
        Me.Panel53.Controls.Add(Me.Label85)
        Me.Panel53.Controls.Add(Me.Label87)
        Me.Panel53.Location = New System.Drawing.Point(6, 238)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(160, 33)
        Me.Panel53.TabIndex = 1810
        Me.Panel53.TabStop = True
        '
        'txtAmtLocalTax1Reported
        '
        Me.txtAmtLocalTax1Reported.AcceptsReturn = True
        Me.txtAmtLocalTax1Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalTax1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalTax1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalTax1Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalTax1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalTax1Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalTax1Reported.MaxLength = 12
        Me.txtAmtLocalTax1Reported.Name = "txtAmtLocalTax1Reported"
        Me.txtAmtLocalTax1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalTax1Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalTax1Reported.TabIndex = 0
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(0, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(19, 14)
        Me.Label85.TabIndex = 400
        Me.Label85.Text = "19"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label87.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label87.Location = New System.Drawing.Point(18, 1)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(76, 12)
        Me.Label87.TabIndex = 399
        Me.Label87.Text = "Local income tax"
        '
        'Panel81
        '
        Me.Panel81.BackColor = System.Drawing.Color.Transparent
        Me.Panel81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel81.Controls.Add(Me.txtLocalityName2Correct)
        Me.Panel81.Controls.Add(Me.Label111)
        Me.Panel81.Controls.Add(Me.Label112)
        Me.Panel81.Location = New System.Drawing.Point(483, 270)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(159, 33)
        Me.Panel81.TabIndex = 1817
        Me.Panel81.TabStop = True
        '
        'txtLocalityName2Correct
        '
        Me.txtLocalityName2Correct.AcceptsReturn = True
        Me.txtLocalityName2Correct.BackColor = System.Drawing.Color.White
        Me.txtLocalityName2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalityName2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocalityName2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtLocalityName2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocalityName2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtLocalityName2Correct.MaxLength = 7
        Me.txtLocalityName2Correct.Name = "txtLocalityName2Correct"
        Me.txtLocalityName2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocalityName2Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtLocalityName2Correct.TabIndex = 0
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label111.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label111.Location = New System.Drawing.Point(0, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label111.Size = New System.Drawing.Size(19, 14)
        Me.Label111.TabIndex = 400
        Me.Label111.Text = "20"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label112.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label112.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label112.Location = New System.Drawing.Point(18, 1)
        Me.Label112.Name = "Label112"
        Me.Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label112.Size = New System.Drawing.Size(64, 12)
        Me.Label112.TabIndex = 399
        Me.Label112.Text = "Locality name"
        '
        'Panel82
        '
        Me.Panel82.BackColor = System.Drawing.Color.Transparent
        Me.Panel82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel82.Controls.Add(Me.txtAmtLocalTax2Correct)
        Me.Panel82.Controls.Add(Me.Label114)
        Me.Panel82.Controls.Add(Me.Label115)
        Me.Panel82.Location = New System.Drawing.Point(483, 238)
        Me.Panel82.Name = "Panel82"
        Me.Panel82.Size = New System.Drawing.Size(159, 33)
        Me.Panel82.TabIndex = 1813
        Me.Panel82.TabStop = True
        '
        'txtAmtLocalTax2Correct
        '
        Me.txtAmtLocalTax2Correct.AcceptsReturn = True
        Me.txtAmtLocalTax2Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalTax2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalTax2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalTax2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalTax2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalTax2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalTax2Correct.MaxLength = 12
        Me.txtAmtLocalTax2Correct.Name = "txtAmtLocalTax2Correct"
        Me.txtAmtLocalTax2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalTax2Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalTax2Correct.TabIndex = 0
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label114.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label114.Location = New System.Drawing.Point(0, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label114.Size = New System.Drawing.Size(19, 14)
        Me.Label114.TabIndex = 400
        Me.Label114.Text = "19"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label115.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label115.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label115.Location = New System.Drawing.Point(18, 1)
        Me.Label115.Name = "Label115"
        Me.Label115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label115.Size = New System.Drawing.Size(76, 12)
        Me.Label115.TabIndex = 399
        Me.Label115.Text = "Local income tax"
        '
        'Panel83
        '
        Me.Panel83.BackColor = System.Drawing.Color.Transparent
        Me.Panel83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel83.Controls.Add(Me.txtAmtLocalWages2Correct)
        Me.Panel83.Controls.Add(Me.Label117)
        Me.Panel83.Controls.Add(Me.Label116)
        Me.Panel83.Location = New System.Drawing.Point(483, 206)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(159, 33)
        Me.Panel83.TabIndex = 1809
        Me.Panel83.TabStop = True
        '
        'txtAmtLocalWages2Correct
        '
        Me.txtAmtLocalWages2Correct.AcceptsReturn = True
        Me.txtAmtLocalWages2Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalWages2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalWages2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalWages2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalWages2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalWages2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalWages2Correct.MaxLength = 12
        Me.txtAmtLocalWages2Correct.Name = "txtAmtLocalWages2Correct"
        Me.txtAmtLocalWages2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalWages2Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalWages2Correct.TabIndex = 0
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label117.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label117.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label117.Location = New System.Drawing.Point(18, 1)
        Me.Label117.Name = "Label117"
        Me.Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label117.Size = New System.Drawing.Size(102, 12)
        Me.Label117.TabIndex = 399
        Me.Label117.Text = "Local wages, tips, etc. "
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label116.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label116.Location = New System.Drawing.Point(0, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label116.Size = New System.Drawing.Size(19, 14)
        Me.Label116.TabIndex = 475
        Me.Label116.Text = "18"
        '
        'Panel77
        '
        Me.Panel77.BackColor = System.Drawing.Color.Transparent
        Me.Panel77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel77.Controls.Add(Me.txtLocalityName2Reported)
        Me.Panel77.Controls.Add(Me.Label105)
        Me.Panel77.Controls.Add(Me.Label106)
        Me.Panel77.Location = New System.Drawing.Point(324, 270)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(160, 33)
        Me.Panel77.TabIndex = 1816
        Me.Panel77.TabStop = True
        '
        'txtLocalityName2Reported
        '
        Me.txtLocalityName2Reported.AcceptsReturn = True
        Me.txtLocalityName2Reported.BackColor = System.Drawing.Color.White
        Me.txtLocalityName2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalityName2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocalityName2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtLocalityName2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocalityName2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtLocalityName2Reported.MaxLength = 7
        Me.txtLocalityName2Reported.Name = "txtLocalityName2Reported"
        Me.txtLocalityName2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocalityName2Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtLocalityName2Reported.TabIndex = 0
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label105.Location = New System.Drawing.Point(0, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(19, 14)
        Me.Label105.TabIndex = 400
        Me.Label105.Text = "20"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label106.Location = New System.Drawing.Point(18, 1)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(64, 12)
        Me.Label106.TabIndex = 399
        Me.Label106.Text = "Locality name"
        '
        'Panel78
        '
        Me.Panel78.BackColor = System.Drawing.Color.Transparent
        Me.Panel78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel78.Controls.Add(Me.txtAmtLocalTax2Reported)
        Me.Panel78.Controls.Add(Me.Label107)
        Me.Panel78.Controls.Add(Me.Label108)
        Me.Panel78.Location = New System.Drawing.Point(324, 238)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(160, 33)
        Me.Panel78.TabIndex = 1812
        Me.Panel78.TabStop = True
        '
        'txtAmtLocalTax2Reported
        '
        Me.txtAmtLocalTax2Reported.AcceptsReturn = True
        Me.txtAmtLocalTax2Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalTax2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalTax2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalTax2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalTax2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalTax2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalTax2Reported.MaxLength = 12
        Me.txtAmtLocalTax2Reported.Name = "txtAmtLocalTax2Reported"
        Me.txtAmtLocalTax2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalTax2Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalTax2Reported.TabIndex = 0
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(0, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label107.Size = New System.Drawing.Size(19, 14)
        Me.Label107.TabIndex = 400
        Me.Label107.Text = "19"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label108.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label108.Location = New System.Drawing.Point(18, 1)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(76, 12)
        Me.Label108.TabIndex = 399
        Me.Label108.Text = "Local income tax"
        '
        'Panel80
        '
        Me.Panel80.BackColor = System.Drawing.Color.Transparent
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Controls.Add(Me.txtAmtLocalWages2Reported)
        Me.Panel80.Controls.Add(Me.Label110)
        Me.Panel80.Controls.Add(Me.Label109)
        Me.Panel80.Location = New System.Drawing.Point(324, 206)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(160, 33)
        Me.Panel80.TabIndex = 1808
        Me.Panel80.TabStop = True
        '
        'txtAmtLocalWages2Reported
        '
        Me.txtAmtLocalWages2Reported.AcceptsReturn = True
        Me.txtAmtLocalWages2Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalWages2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalWages2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalWages2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalWages2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalWages2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalWages2Reported.MaxLength = 12
        Me.txtAmtLocalWages2Reported.Name = "txtAmtLocalWages2Reported"
        Me.txtAmtLocalWages2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalWages2Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalWages2Reported.TabIndex = 0
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label110.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(18, 1)
        Me.Label110.Name = "Label110"
        Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label110.Size = New System.Drawing.Size(102, 12)
        Me.Label110.TabIndex = 399
        Me.Label110.Text = "Local wages, tips, etc. "
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label109.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label109.Location = New System.Drawing.Point(0, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label109.Size = New System.Drawing.Size(19, 14)
        Me.Label109.TabIndex = 475
        Me.Label109.Text = "18"
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.Transparent
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel62.Controls.Add(Me.txtLocalityName1Correct)
        Me.Panel62.Controls.Add(Me.Label94)
        Me.Panel62.Controls.Add(Me.Label96)
        Me.Panel62.Location = New System.Drawing.Point(165, 270)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(160, 33)
        Me.Panel62.TabIndex = 1815
        Me.Panel62.TabStop = True
        '
        'txtLocalityName1Correct
        '
        Me.txtLocalityName1Correct.AcceptsReturn = True
        Me.txtLocalityName1Correct.BackColor = System.Drawing.Color.White
        Me.txtLocalityName1Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalityName1Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocalityName1Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtLocalityName1Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocalityName1Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtLocalityName1Correct.MaxLength = 7
        Me.txtLocalityName1Correct.Name = "txtLocalityName1Correct"
        Me.txtLocalityName1Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocalityName1Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtLocalityName1Correct.TabIndex = 0
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label94.Size = New System.Drawing.Size(19, 14)
        Me.Label94.TabIndex = 400
        Me.Label94.Text = "20"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label96.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Location = New System.Drawing.Point(18, 1)
        Me.Label96.Name = "Label96"
        Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label96.Size = New System.Drawing.Size(64, 12)
        Me.Label96.TabIndex = 399
        Me.Label96.Text = "Locality name"
        '
        'Panel63
        '
        Me.Panel63.BackColor = System.Drawing.Color.Transparent
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel63.Controls.Add(Me.txtAmtLocalTax1Correct)
        Me.Panel63.Controls.Add(Me.Label100)
        Me.Panel63.Controls.Add(Me.Label101)
        Me.Panel63.Location = New System.Drawing.Point(165, 238)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(160, 33)
        Me.Panel63.TabIndex = 1811
        Me.Panel63.TabStop = True
        '
        'txtAmtLocalTax1Correct
        '
        Me.txtAmtLocalTax1Correct.AcceptsReturn = True
        Me.txtAmtLocalTax1Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalTax1Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalTax1Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalTax1Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalTax1Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalTax1Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalTax1Correct.MaxLength = 12
        Me.txtAmtLocalTax1Correct.Name = "txtAmtLocalTax1Correct"
        Me.txtAmtLocalTax1Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalTax1Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalTax1Correct.TabIndex = 0
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(0, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(19, 14)
        Me.Label100.TabIndex = 400
        Me.Label100.Text = "19"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label101.Location = New System.Drawing.Point(18, 1)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(76, 12)
        Me.Label101.TabIndex = 399
        Me.Label101.Text = "Local income tax"
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.Color.Transparent
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.txtAmtLocalWages1Reported)
        Me.Panel54.Controls.Add(Me.Label89)
        Me.Panel54.Controls.Add(Me.Label92)
        Me.Panel54.Location = New System.Drawing.Point(6, 206)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(160, 33)
        Me.Panel54.TabIndex = 1806
        Me.Panel54.TabStop = True
        '
        'txtAmtLocalWages1Reported
        '
        Me.txtAmtLocalWages1Reported.AcceptsReturn = True
        Me.txtAmtLocalWages1Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalWages1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalWages1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalWages1Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalWages1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalWages1Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalWages1Reported.MaxLength = 12
        Me.txtAmtLocalWages1Reported.Name = "txtAmtLocalWages1Reported"
        Me.txtAmtLocalWages1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalWages1Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalWages1Reported.TabIndex = 0
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(18, 1)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(102, 12)
        Me.Label89.TabIndex = 399
        Me.Label89.Text = "Local wages, tips, etc. "
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(0, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(19, 14)
        Me.Label92.TabIndex = 475
        Me.Label92.Text = "18"
        '
        'Panel64
        '
        Me.Panel64.BackColor = System.Drawing.Color.Transparent
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel64.Controls.Add(Me.txtAmtLocalWages1Correct)
        Me.Panel64.Controls.Add(Me.Label103)
        Me.Panel64.Controls.Add(Me.Label102)
        Me.Panel64.Location = New System.Drawing.Point(165, 206)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(160, 33)
        Me.Panel64.TabIndex = 1807
        Me.Panel64.TabStop = True
        '
        'txtAmtLocalWages1Correct
        '
        Me.txtAmtLocalWages1Correct.AcceptsReturn = True
        Me.txtAmtLocalWages1Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalWages1Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalWages1Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalWages1Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalWages1Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalWages1Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtLocalWages1Correct.MaxLength = 12
        Me.txtAmtLocalWages1Correct.Name = "txtAmtLocalWages1Correct"
        Me.txtAmtLocalWages1Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalWages1Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtLocalWages1Correct.TabIndex = 0
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(18, 1)
        Me.Label103.Name = "Label103"
        Me.Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label103.Size = New System.Drawing.Size(102, 12)
        Me.Label103.TabIndex = 399
        Me.Label103.Text = "Local wages, tips, etc. "
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label102.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label102.Location = New System.Drawing.Point(0, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label102.Size = New System.Drawing.Size(19, 14)
        Me.Label102.TabIndex = 475
        Me.Label102.Text = "18"
        '
        'Panel73
        '
        Me.Panel73.BackColor = System.Drawing.Color.Transparent
        Me.Panel73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel73.Controls.Add(Me.txtAmtStateTax2Correct)
        Me.Panel73.Controls.Add(Me.Label95)
        Me.Panel73.Controls.Add(Me.Label205)
        Me.Panel73.Location = New System.Drawing.Point(483, 138)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(159, 33)
        Me.Panel73.TabIndex = 1805
        Me.Panel73.TabStop = True
        '
        'txtAmtStateTax2Correct
        '
        Me.txtAmtStateTax2Correct.AcceptsReturn = True
        Me.txtAmtStateTax2Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtStateTax2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateTax2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateTax2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateTax2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateTax2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateTax2Correct.MaxLength = 12
        Me.txtAmtStateTax2Correct.Name = "txtAmtStateTax2Correct"
        Me.txtAmtStateTax2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateTax2Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtStateTax2Correct.TabIndex = 0
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(18, 1)
        Me.Label95.Name = "Label95"
        Me.Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label95.Size = New System.Drawing.Size(79, 12)
        Me.Label95.TabIndex = 399
        Me.Label95.Text = "State income tax "
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.Color.Transparent
        Me.Label205.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label205.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label205.Location = New System.Drawing.Point(0, 0)
        Me.Label205.Name = "Label205"
        Me.Label205.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label205.Size = New System.Drawing.Size(19, 14)
        Me.Label205.TabIndex = 475
        Me.Label205.Text = "17"
        '
        'Panel74
        '
        Me.Panel74.BackColor = System.Drawing.Color.Transparent
        Me.Panel74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel74.Controls.Add(Me.txtAmtStateWages2Correct)
        Me.Panel74.Controls.Add(Me.Label98)
        Me.Panel74.Controls.Add(Me.Label202)
        Me.Panel74.Location = New System.Drawing.Point(483, 106)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Size = New System.Drawing.Size(159, 33)
        Me.Panel74.TabIndex = 1804
        Me.Panel74.TabStop = True
        '
        'txtAmtStateWages2Correct
        '
        Me.txtAmtStateWages2Correct.AcceptsReturn = True
        Me.txtAmtStateWages2Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtStateWages2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateWages2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateWages2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateWages2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateWages2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateWages2Correct.MaxLength = 12
        Me.txtAmtStateWages2Correct.Name = "txtAmtStateWages2Correct"
        Me.txtAmtStateWages2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateWages2Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtStateWages2Correct.TabIndex = 0
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label98.Location = New System.Drawing.Point(18, 1)
        Me.Label98.Name = "Label98"
        Me.Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label98.Size = New System.Drawing.Size(99, 12)
        Me.Label98.TabIndex = 399
        Me.Label98.Text = "State wages, tips, etc."
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.BackColor = System.Drawing.Color.Transparent
        Me.Label202.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label202.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label202.Location = New System.Drawing.Point(0, 0)
        Me.Label202.Name = "Label202"
        Me.Label202.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label202.Size = New System.Drawing.Size(19, 14)
        Me.Label202.TabIndex = 475
        Me.Label202.Text = "16"
        '
        'Panel75
        '
        Me.Panel75.BackColor = System.Drawing.Color.Transparent
        Me.Panel75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel75.Controls.Add(Me.txtStateId2Correct)
        Me.Panel75.Controls.Add(Me.Label99)
        Me.Panel75.Location = New System.Drawing.Point(483, 74)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(159, 33)
        Me.Panel75.TabIndex = 1803
        Me.Panel75.TabStop = True
        '
        'txtStateId2Correct
        '
        Me.txtStateId2Correct.AcceptsReturn = True
        Me.txtStateId2Correct.BackColor = System.Drawing.Color.White
        Me.txtStateId2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateId2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateId2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateId2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateId2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtStateId2Correct.MaxLength = 20
        Me.txtStateId2Correct.Name = "txtStateId2Correct"
        Me.txtStateId2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateId2Correct.Size = New System.Drawing.Size(120, 14)
        Me.txtStateId2Correct.TabIndex = 0
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label99.Location = New System.Drawing.Point(18, 1)
        Me.Label99.Name = "Label99"
        Me.Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label99.Size = New System.Drawing.Size(123, 12)
        Me.Label99.TabIndex = 399
        Me.Label99.Text = "Employer’s state ID number"
        '
        'Panel76
        '
        Me.Panel76.BackColor = System.Drawing.Color.Transparent
        Me.Panel76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel76.Controls.Add(Me.txtStateCode2Correct)
        Me.Panel76.Controls.Add(Me.Label104)
        Me.Panel76.Controls.Add(Me.Label199)
        Me.Panel76.Location = New System.Drawing.Point(483, 42)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(159, 33)
        Me.Panel76.TabIndex = 1802
        Me.Panel76.TabStop = True
        '
        'txtStateCode2Correct
        '
        Me.txtStateCode2Correct.AcceptsReturn = True
        Me.txtStateCode2Correct.BackColor = System.Drawing.Color.White
        Me.txtStateCode2Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateCode2Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateCode2Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateCode2Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateCode2Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtStateCode2Correct.MaxLength = 2
        Me.txtStateCode2Correct.Name = "txtStateCode2Correct"
        Me.txtStateCode2Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateCode2Correct.Size = New System.Drawing.Size(41, 14)
        Me.txtStateCode2Correct.TabIndex = 0
        Me.txtStateCode2Correct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label104.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label104.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label104.Location = New System.Drawing.Point(18, 1)
        Me.Label104.Name = "Label104"
        Me.Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label104.Size = New System.Drawing.Size(27, 12)
        Me.Label104.TabIndex = 399
        Me.Label104.Text = "State"
        '
        'Label199
        '
        Me.Label199.BackColor = System.Drawing.Color.Transparent
        Me.Label199.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label199.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Location = New System.Drawing.Point(0, 0)
        Me.Label199.Name = "Label199"
        Me.Label199.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label199.Size = New System.Drawing.Size(20, 14)
        Me.Label199.TabIndex = 475
        Me.Label199.Text = "15"
        '
        'Panel67
        '
        Me.Panel67.BackColor = System.Drawing.Color.Transparent
        Me.Panel67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel67.Controls.Add(Me.txtAmtStateTax2Reported)
        Me.Panel67.Controls.Add(Me.Label88)
        Me.Panel67.Controls.Add(Me.Label204)
        Me.Panel67.Location = New System.Drawing.Point(324, 138)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(160, 33)
        Me.Panel67.TabIndex = 1801
        Me.Panel67.TabStop = True
        '
        'txtAmtStateTax2Reported
        '
        Me.txtAmtStateTax2Reported.AcceptsReturn = True
        Me.txtAmtStateTax2Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtStateTax2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateTax2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateTax2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateTax2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateTax2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateTax2Reported.MaxLength = 12
        Me.txtAmtStateTax2Reported.Name = "txtAmtStateTax2Reported"
        Me.txtAmtStateTax2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateTax2Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtStateTax2Reported.TabIndex = 0
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label88.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label88.Location = New System.Drawing.Point(18, 1)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(79, 12)
        Me.Label88.TabIndex = 399
        Me.Label88.Text = "State income tax "
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.Color.Transparent
        Me.Label204.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label204.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label204.Location = New System.Drawing.Point(0, 0)
        Me.Label204.Name = "Label204"
        Me.Label204.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label204.Size = New System.Drawing.Size(19, 14)
        Me.Label204.TabIndex = 475
        Me.Label204.Text = "17"
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.Transparent
        Me.Panel68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel68.Controls.Add(Me.txtAmtStateWages2Reported)
        Me.Panel68.Controls.Add(Me.Label90)
        Me.Panel68.Controls.Add(Me.Label201)
        Me.Panel68.Location = New System.Drawing.Point(324, 106)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(160, 33)
        Me.Panel68.TabIndex = 1800
        Me.Panel68.TabStop = True
        '
        'txtAmtStateWages2Reported
        '
        Me.txtAmtStateWages2Reported.AcceptsReturn = True
        Me.txtAmtStateWages2Reported.BackColor = System.Drawing.Color.White
        Me.txtAmtStateWages2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateWages2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateWages2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateWages2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateWages2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateWages2Reported.MaxLength = 12
        Me.txtAmtStateWages2Reported.Name = "txtAmtStateWages2Reported"
        Me.txtAmtStateWages2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateWages2Reported.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtStateWages2Reported.TabIndex = 0
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label90.Location = New System.Drawing.Point(18, 1)
        Me.Label90.Name = "Label90"
        Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label90.Size = New System.Drawing.Size(99, 12)
        Me.Label90.TabIndex = 399
        Me.Label90.Text = "State wages, tips, etc."
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.BackColor = System.Drawing.Color.Transparent
        Me.Label201.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label201.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label201.Location = New System.Drawing.Point(0, 0)
        Me.Label201.Name = "Label201"
        Me.Label201.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label201.Size = New System.Drawing.Size(19, 14)
        Me.Label201.TabIndex = 475
        Me.Label201.Text = "16"
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.Transparent
        Me.Panel69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel69.Controls.Add(Me.txtStateId2Reported)
        Me.Panel69.Controls.Add(Me.Label91)
        Me.Panel69.Location = New System.Drawing.Point(324, 74)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(160, 33)
        Me.Panel69.TabIndex = 1799
        Me.Panel69.TabStop = True
        '
        'txtStateId2Reported
        '
        Me.txtStateId2Reported.AcceptsReturn = True
        Me.txtStateId2Reported.BackColor = System.Drawing.Color.White
        Me.txtStateId2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateId2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateId2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateId2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateId2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtStateId2Reported.MaxLength = 20
        Me.txtStateId2Reported.Name = "txtStateId2Reported"
        Me.txtStateId2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateId2Reported.Size = New System.Drawing.Size(120, 14)
        Me.txtStateId2Reported.TabIndex = 0
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(18, 1)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(123, 12)
        Me.Label91.TabIndex = 399
        Me.Label91.Text = "Employer’s state ID number"
        '
        'Panel71
        '
        Me.Panel71.BackColor = System.Drawing.Color.Transparent
        Me.Panel71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel71.Controls.Add(Me.txtStateCode2Reported)
        Me.Panel71.Controls.Add(Me.Label93)
        Me.Panel71.Controls.Add(Me.Label198)
        Me.Panel71.Location = New System.Drawing.Point(324, 42)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(160, 33)
        Me.Panel71.TabIndex = 1798
        Me.Panel71.TabStop = True
        '
        'txtStateCode2Reported
        '
        Me.txtStateCode2Reported.AcceptsReturn = True
        Me.txtStateCode2Reported.BackColor = System.Drawing.Color.White
        Me.txtStateCode2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateCode2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateCode2Reported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateCode2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateCode2Reported.Location = New System.Drawing.Point(18, 15)
        Me.txtStateCode2Reported.MaxLength = 2
        Me.txtStateCode2Reported.Name = "txtStateCode2Reported"
        Me.txtStateCode2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateCode2Reported.Size = New System.Drawing.Size(41, 14)
        Me.txtStateCode2Reported.TabIndex = 0
        Me.txtStateCode2Reported.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label93.Location = New System.Drawing.Point(18, 1)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(27, 12)
        Me.Label93.TabIndex = 399
        Me.Label93.Text = "State"
        '
        'Label198
        '
        Me.Label198.BackColor = System.Drawing.Color.Transparent
        Me.Label198.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label198.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Location = New System.Drawing.Point(0, 0)
        Me.Label198.Name = "Label198"
        Me.Label198.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label198.Size = New System.Drawing.Size(20, 14)
        Me.Label198.TabIndex = 475
        Me.Label198.Text = "15"
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.Transparent
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel57.Controls.Add(Me.txtAmtStateTax1Correct)
        Me.Panel57.Controls.Add(Me.Label77)
        Me.Panel57.Controls.Add(Me.Label203)
        Me.Panel57.Location = New System.Drawing.Point(165, 138)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(160, 33)
        Me.Panel57.TabIndex = 1797
        Me.Panel57.TabStop = True
        '
        'txtAmtStateTax1Correct
        '
        Me.txtAmtStateTax1Correct.AcceptsReturn = True
        Me.txtAmtStateTax1Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtStateTax1Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateTax1Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateTax1Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateTax1Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateTax1Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateTax1Correct.MaxLength = 12
        Me.txtAmtStateTax1Correct.Name = "txtAmtStateTax1Correct"
        Me.txtAmtStateTax1Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateTax1Correct.Size = New System.Drawing.Size(110, 14)
        Me.txtAmtStateTax1Correct.TabIndex = 0
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(18, 1)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(79, 12)
        Me.Label77.TabIndex = 399
        Me.Label77.Text = "State income tax "
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.Color.Transparent
        Me.Label203.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label203.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.Location = New System.Drawing.Point(0, 0)
        Me.Label203.Name = "Label203"
        Me.Label203.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label203.Size = New System.Drawing.Size(19, 14)
        Me.Label203.TabIndex = 475
        Me.Label203.Text = "17"
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.Color.Transparent
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.txtAmtStateWages1Correct)
        Me.Panel58.Controls.Add(Me.Label82)
        Me.Panel58.Controls.Add(Me.Label200)
        Me.Panel58.Location = New System.Drawing.Point(165, 106)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(160, 33)
        Me.Panel58.TabIndex = 1796
        Me.Panel58.TabStop = True
        '
        'txtAmtStateWages1Correct
        '
        Me.txtAmtStateWages1Correct.AcceptsReturn = True
        Me.txtAmtStateWages1Correct.BackColor = System.Drawing.Color.White
        Me.txtAmtStateWages1Correct.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateWages1Correct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateWages1Correct.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateWages1Correct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateWages1Correct.Location = New System.Drawing.Point(18, 15)
        Me.txtAmtStateWages1Correct.MaxLength = 12
        Me.txtAmtStateWages1Correct.Name = "txtAmtStateWages1Correct"
        Me.txtAmtStateWages1Correct.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
End Class
