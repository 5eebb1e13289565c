Partial Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.DtpL17_Dob.Location = New System.Drawing.Point(2, 14)
        Me.DtpL17_Dob.MaxLength = 10
        Me.DtpL17_Dob.Name = "DtpL17_Dob"
        Me.DtpL17_Dob.ReadOnly = True
        Me.DtpL17_Dob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpL17_Dob.Size = New System.Drawing.Size(64, 13)
        Me.DtpL17_Dob.TabIndex = 18
        Me.DtpL17_Dob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.Transparent
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.Label120)
        Me.Panel30.Location = New System.Drawing.Point(182, 71)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(71, 58)
        Me.Panel30.TabIndex = 1762
        Me.Panel30.TabStop = True
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label120.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label120.Location = New System.Drawing.Point(4, 4)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(60, 30)
        Me.Label120.TabIndex = 400
        Me.Label120.Text = "(b) SSN or other TIN"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.Transparent
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.txtL17_TIN)
        Me.Panel31.Location = New System.Drawing.Point(182, 129)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(71, 32)
        Me.Panel31.TabIndex = 8
        Me.Panel31.TabStop = True
        '
        'txtL17_TIN
        '
        Me.txtL17_TIN.AcceptsReturn = True
        Me.txtL17_TIN.BackColor = System.Drawing.Color.White
        Me.txtL17_TIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL17_TIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL17_TIN.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL17_TIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL17_TIN.Location = New System.Drawing.Point(1, 14)
        Me.txtL17_TIN.MaxLength = 11
        Me.txtL17_TIN.Name = "txtL17_TIN"
        Me.txtL17_TIN.ReadOnly = True
        Me.txtL17_TIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL17_TIN.Size = New System.Drawing.Size(66, 13)
        Me.txtL17_TIN.TabIndex = 17
        Me.txtL17_TIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label119)
        Me.Panel8.Location = New System.Drawing.Point(4, 71)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(179, 58)
        Me.Panel8.TabIndex = 1753
        Me.Panel8.TabStop = True
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label119.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label119.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label119.Location = New System.Drawing.Point(2, 4)
        Me.Label119.Name = "Label119"
        Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label119.Size = New System.Drawing.Size(172, 30)
        Me.Label119.TabIndex = 400
        Me.Label119.Text = "(a) Name of covered individual(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "First name, middle initial, last name"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.txtL17_Name)
        Me.Panel12.Controls.Add(Me.Label123)
        Me.Panel12.Location = New System.Drawing.Point(4, 129)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(179, 32)
        Me.Panel12.TabIndex = 7
        Me.Panel12.TabStop = True
        '
        'txtL17_Name
        '
        Me.txtL17_Name.BackColor = System.Drawing.Color.White
        Me.txtL17_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtL17_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL17_Name.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtL17_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL17_Name.Location = New System.Drawing.Point(2, 14)
        Me.txtL17_Name.MaxLength = 47
        Me.txtL17_Name.Name = "txtL17_Name"
        Me.txtL17_Name.ReadOnly = True
        Me.txtL17_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL17_Name.Size = New System.Drawing.Size(173, 13)
        Me.txtL17_Name.TabIndex = 16
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label123.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label123.Location = New System.Drawing.Point(0, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label123.Size = New System.Drawing.Size(20, 14)
        Me.Label123.TabIndex = 476
        Me.Label123.Text = "23"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPage1.Controls.Add(Me.txtRecipientNameFirst)
        Me.TabPage1.Controls.Add(Me.txtFilerName)
        Me.TabPage1.Controls.Add(Me.txtEmployerState)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtEmployerCity)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtEmployerName)
        Me.TabPage1.Controls.Add(Me.txtRecipientAddressLine1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.cboCountry)
        Me.TabPage1.Controls.Add(Me.txtFilerAddressLine2)
        Me.TabPage1.Controls.Add(Me.txtFederalNum)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.txtFilerAddressState)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtFilerAddressZip)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.txtFilerCity)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.txtFilerAddressLine1)
        Me.TabPage1.Controls.Add(Me.txtFilerPhone)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtEmployerPostal)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtEmployerStreet)
        Me.TabPage1.Controls.Add(Me.txtEmployerEin)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtReaserved)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.cbbCodeA)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtRecipientAddressState)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtRecipientAddressZip)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtRecipientAddressCity)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtRecipientAddressLine2)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.txtRecipientDob)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtTaxpayerNo)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.txtRecipientNameMiddleInitial)
        Me.TabPage1.Controls.Add(Me.txtRecipientNameLast)
        Me.TabPage1.Controls.Add(Me.txtRecipientNameSuffix)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(757, 389)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "                      Part I, II & III                           "
        '
        'txtRecipientNameFirst
        '
        Me.txtRecipientNameFirst.AcceptsReturn = True
        Me.txtRecipientNameFirst.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameFirst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameFirst.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecipientNameFirst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameFirst.Location = New System.Drawing.Point(6, 44)
        Me.txtRecipientNameFirst.MaxLength = 40
        Me.txtRecipientNameFirst.Name = "txtRecipientNameFirst"
        Me.txtRecipientNameFirst.ReadOnly = True
        Me.txtRecipientNameFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameFirst.Size = New System.Drawing.Size(135, 14)
        Me.txtRecipientNameFirst.TabIndex = 2000
        '
        'txtFilerName
        '
        Me.txtFilerName.AcceptsReturn = True
        Me.txtFilerName.BackColor = System.Drawing.Color.White
        Me.txtFilerName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerName.Location = New System.Drawing.Point(6, 313)
        Me.txtFilerName.MaxLength = 40
        Me.txtFilerName.Name = "txtFilerName"
        Me.txtFilerName.ReadOnly = True
        Me.txtFilerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerName.Size = New System.Drawing.Size(343, 14)
        Me.txtFilerName.TabIndex = 8
        '
        'txtEmployerState
        '
        Me.txtEmployerState.AcceptsReturn = True
        Me.txtEmployerState.BackColor = System.Drawing.Color.White
        Me.txtEmployerState.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerState.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmployerState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerState.Location = New System.Drawing.Point(364, 239)
        Me.txtEmployerState.MaxLength = 24
        Me.txtEmployerState.Name = "txtEmployerState"
        Me.txtEmployerState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerState.Size = New System.Drawing.Size(165, 14)
        Me.txtEmployerState.TabIndex = 5
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(377, 224)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 1529
        Me.Label29.Text = "State or province"
        '
        'txtEmployerCity
        '
        Me.txtEmployerCity.AcceptsReturn = True
        Me.txtEmployerCity.BackColor = System.Drawing.Color.White
        Me.txtEmployerCity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerCity.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmployerCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerCity.Location = New System.Drawing.Point(214, 239)
        Me.txtEmployerCity.MaxLength = 29
        Me.txtEmployerCity.Name = "txtEmployerCity"
        Me.txtEmployerCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerCity.Size = New System.Drawing.Size(135, 14)
        Me.txtEmployerCity.TabIndex = 4
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(228, 224)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(57, 12)
        Me.Label25.TabIndex = 1526
        Me.Label25.Text = "CIty or town"
        '
        'txtEmployerName
        '
        Me.txtEmployerName.AcceptsReturn = True
        Me.txtEmployerName.BackColor = System.Drawing.Color.White
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmployerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerName.Location = New System.Drawing.Point(6, 203)
        Me.txtEmployerName.MaxLength = 39
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerName.Size = New System.Drawing.Size(343, 14)
        Me.txtEmployerName.TabIndex = 1
        '
        'txtRecipientAddressLine1
        '
        Me.txtRecipientAddressLine1.AcceptsReturn = True
        Me.txtRecipientAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressLine1.Location = New System.Drawing.Point(6, 79)
        Me.txtRecipientAddressLine1.MaxLength = 40
        Me.txtRecipientAddressLine1.Name = "txtRecipientAddressLine1"
        Me.txtRecipientAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressLine1.Size = New System.Drawing.Size(195, 14)
        Me.txtRecipientAddressLine1.TabIndex = 2006
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(19, 188)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(71, 12)
        Me.Label19.TabIndex = 1517
        Me.Label19.Text = "Employer name"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(19, 299)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(30, 12)
        Me.Label45.TabIndex = 1536
        Me.Label45.Text = "Name"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(19, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(185, 12)
        Me.Label23.TabIndex = 1523
        Me.Label23.Text = "Street address (including room or suite no.)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(228, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 1545
        Me.Label1.Text = "CIty or town"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(377, 334)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 1548
        Me.Label34.Text = "State or province"
        '
        'cboCountry
        '
        Me.cboCountry.BackColor = System.Drawing.Color.White
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.DropDownWidth = 350
        Me.cboCountry.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.cboCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCountry.Location = New System.Drawing.Point(542, 238)
        Me.cboCountry.MaxDropDownItems = 15
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCountry.Size = New System.Drawing.Size(125, 23)
        Me.cboCountry.TabIndex = 6
        '
        'txtFilerAddressLine2
        '
        Me.txtFilerAddressLine2.AcceptsReturn = True
        Me.txtFilerAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine2.Location = New System.Drawing.Point(6, 366)
        Me.txtFilerAddressLine2.MaxLength = 40
        Me.txtFilerAddressLine2.Name = "txtFilerAddressLine2"
        Me.txtFilerAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine2.Size = New System.Drawing.Size(195, 14)
        Me.txtFilerAddressLine2.TabIndex = 12
        '
        'txtFederalNum
        '
        Me.txtFederalNum.AcceptsReturn = True
        Me.txtFederalNum.BackColor = System.Drawing.Color.White
        Me.txtFederalNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFederalNum.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFederalNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFederalNum.Location = New System.Drawing.Point(364, 313)
        Me.txtFederalNum.MaxLength = 11
        Me.txtFederalNum.Name = "txtFederalNum"
        Me.txtFederalNum.ReadOnly = True
        Me.txtFederalNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFederalNum.Size = New System.Drawing.Size(165, 14)
        Me.txtFederalNum.TabIndex = 9
        Me.txtFederalNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(377, 299)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(160, 12)
        Me.Label47.TabIndex = 1553
        Me.Label47.Text = "Employer identification number (EIN)"
        '
        'txtFilerAddressState
        '
        Me.txtFilerAddressState.AcceptsReturn = True
        Me.txtFilerAddressState.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressState.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressState.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressState.Location = New System.Drawing.Point(545, 349)
        Me.txtFilerAddressState.MaxLength = 54
        Me.txtFilerAddressState.Name = "txtFilerAddressState"
        Me.txtFilerAddressState.ReadOnly = True
        Me.txtFilerAddressState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressState.Size = New System.Drawing.Size(200, 14)
        Me.txtFilerAddressState.TabIndex = 15
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(558, 334)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(169, 12)
        Me.Label32.TabIndex = 1551
        Me.Label32.Text = "Country and ZIP or foreign postal code"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(361, 332)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(19, 15)
        Me.Label33.TabIndex = 1549
        Me.Label33.Text = "21"
        '
        'txtFilerAddressZip
        '
        Me.txtFilerAddressZip.AcceptsReturn = True
        Me.txtFilerAddressZip.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressZip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressZip.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressZip.Location = New System.Drawing.Point(364, 349)
        Me.txtFilerAddressZip.MaxLength = 54
        Me.txtFilerAddressZip.Name = "txtFilerAddressZip"
        Me.txtFilerAddressZip.ReadOnly = True
        Me.txtFilerAddressZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressZip.Size = New System.Drawing.Size(165, 14)
        Me.txtFilerAddressZip.TabIndex = 14
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(211, 332)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(19, 15)
        Me.Label35.TabIndex = 1546
        Me.Label35.Text = "20"
        '
        'txtFilerCity
        '
        Me.txtFilerCity.AcceptsReturn = True
        Me.txtFilerCity.BackColor = System.Drawing.Color.White
        Me.txtFilerCity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerCity.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerCity.Location = New System.Drawing.Point(214, 349)
        Me.txtFilerCity.MaxLength = 54
        Me.txtFilerCity.Name = "txtFilerCity"
        Me.txtFilerCity.ReadOnly = True
        Me.txtFilerCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerCity.Size = New System.Drawing.Size(135, 14)
        Me.txtFilerCity.TabIndex = 13
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(19, 334)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(185, 12)
        Me.Label39.TabIndex = 1542
        Me.Label39.Text = "Street address (including room or suite no.)"
        '
        'txtFilerAddressLine1
        '
        Me.txtFilerAddressLine1.AcceptsReturn = True
        Me.txtFilerAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine1.Location = New System.Drawing.Point(6, 349)
        Me.txtFilerAddressLine1.MaxLength = 40
        Me.txtFilerAddressLine1.Name = "txtFilerAddressLine1"
        Me.txtFilerAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine1.Size = New System.Drawing.Size(195, 14)
        Me.txtFilerAddressLine1.TabIndex = 11
        '
        'txtFilerPhone
        '
        Me.txtFilerPhone.AcceptsReturn = True
        Me.txtFilerPhone.BackColor = System.Drawing.Color.White
        Me.txtFilerPhone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerPhone.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFilerPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerPhone.Location = New System.Drawing.Point(545, 313)
        Me.txtFilerPhone.MaxLength = 11
        Me.txtFilerPhone.Name = "txtFilerPhone"
        Me.txtFilerPhone.ReadOnly = True
        Me.txtFilerPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerPhone.Size = New System.Drawing.Size(200, 14)
        Me.txtFilerPhone.TabIndex = 10
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(558, 299)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(115, 12)
        Me.Label43.TabIndex = 1538
        Me.Label43.Text = "Contact telephone number"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(3, 297)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(19, 15)
        Me.Label44.TabIndex = 1537
        Me.Label44.Text = "16"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 278)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(349, 15)
        Me.Label30.TabIndex = 1534
        Me.Label30.Text = "Part III:  Issuer or Other Coverage Provider (see instructions)"
        '
        'txtEmployerPostal
        '
        Me.txtEmployerPostal.AcceptsReturn = True
        Me.txtEmployerPostal.BackColor = System.Drawing.Color.White
        Me.txtEmployerPostal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerPostal.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmployerPostal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerPostal.Location = New System.Drawing.Point(670, 239)
        Me.txtEmployerPostal.MaxLength = 39
        Me.txtEmployerPostal.Name = "txtEmployerPostal"
        Me.txtEmployerPostal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerPostal.Size = New System.Drawing.Size(75, 14)
        Me.txtEmployerPostal.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(558, 224)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(169, 12)
        Me.Label27.TabIndex = 1532
        Me.Label27.Text = "Country and ZIP or foreign postal code"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(361, 222)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(19, 15)
        Me.Label28.TabIndex = 1530
        Me.Label28.Text = "14"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(211, 222)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(19, 15)
        Me.Label24.TabIndex = 1527
        Me.Label24.Text = "13"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(3, 222)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(19, 15)
        Me.Label22.TabIndex = 1524
        Me.Label22.Text = "12"
        '
        'txtEmployerStreet
        '
        Me.txtEmployerStreet.AcceptsReturn = True
        Me.txtEmployerStreet.BackColor = System.Drawing.Color.White
        Me.txtEmployerStreet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerStreet.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmployerStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerStreet.Location = New System.Drawing.Point(6, 239)
        Me.txtEmployerStreet.MaxLength = 39
        Me.txtEmployerStreet.Name = "txtEmployerStreet"
        Me.txtEmployerStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerStreet.Size = New System.Drawing.Size(195, 14)
        Me.txtEmployerStreet.TabIndex = 3
        '
        'txtEmployerEin
        '
        Me.txtEmployerEin.AcceptsReturn = True
        Me.txtEmployerEin.BackColor = System.Drawing.Color.White
        Me.txtEmployerEin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmployerEin.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtEmployerEin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerEin.Location = New System.Drawing.Point(545, 203)
        Me.txtEmployerEin.MaxLength = 10
        Me.txtEmployerEin.Name = "txtEmployerEin"
        Me.txtEmployerEin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployerEin.Size = New System.Drawing.Size(200, 14)
        Me.txtEmployerEin.TabIndex = 2
        Me.txtEmployerEin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(558, 188)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(160, 12)
        Me.Label21.TabIndex = 1519
        Me.Label21.Text = "Employer identification number (EIN)"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(3, 186)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(19, 15)
        Me.Label18.TabIndex = 1518
        Me.Label18.Text = "10"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 167)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(476, 15)
        Me.Label17.TabIndex = 1515
        Me.Label17.Text = "Part II:  Information About Certain Employer-Sponsored Coverage (see instructions)" & _
    ""
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(544, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(10, 13)
        Me.Label15.TabIndex = 1514
        Me.Label15.Text = "9"
        '
        'txtReaserved
        '
        Me.txtReaserved.AcceptsReturn = True
        Me.txtReaserved.BackColor = System.Drawing.Color.LightGray
        Me.txtReaserved.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtReaserved.Enabled = False
        Me.txtReaserved.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtReaserved.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReaserved.Location = New System.Drawing.Point(545, 129)
        Me.txtReaserved.MaxLength = 54
        Me.txtReaserved.Name = "txtReaserved"
        Me.txtReaserved.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReaserved.Size = New System.Drawing.Size(200, 14)
        Me.txtReaserved.TabIndex = 1512
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(557, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(46, 12)
        Me.Label16.TabIndex = 1513
        Me.Label16.Text = "Reserved"
        '
        'cbbCodeA
        '
        Me.cbbCodeA.BackColor = System.Drawing.Color.White
        Me.cbbCodeA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCodeA.DropDownWidth = 520
        Me.cbbCodeA.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.cbbCodeA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbbCodeA.Location = New System.Drawing.Point(204, 118)
        Me.cbbCodeA.Name = "cbbCodeA"
        Me.cbbCodeA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbbCodeA.Size = New System.Drawing.Size(320, 23)
        Me.cbbCodeA.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(15, 15)
        Me.Label13.TabIndex = 1510
        Me.Label13.Text = "8"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(18, 118)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(175, 40)
        Me.Label14.TabIndex = 1509
        Me.Label14.Text = "Enter letter identifying Origin of the Health Coverage (see instructions for codes)" & _
    ": "
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(544, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(15, 15)
        Me.Label11.TabIndex = 1508
        Me.Label11.Text = "7"
        '
        'txtRecipientAddressState
        '
        Me.txtRecipientAddressState.AcceptsReturn = True
        Me.txtRecipientAddressState.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressState.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressState.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressState.Location = New System.Drawing.Point(545, 79)
        Me.txtRecipientAddressState.MaxLength = 54
        Me.txtRecipientAddressState.Name = "txtRecipientAddressState"
        Me.txtRecipientAddressState.ReadOnly = True
        Me.txtRecipientAddressState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressState.Size = New System.Drawing.Size(200, 14)
        Me.txtRecipientAddressState.TabIndex = 2010
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(557, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(169, 12)
        Me.Label12.TabIndex = 1507
        Me.Label12.Text = "Country and ZIP or foreign postal code"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(363, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(15, 15)
        Me.Label10.TabIndex = 1505
        Me.Label10.Text = "6"
        '
        'txtRecipientAddressZip
        '
        Me.txtRecipientAddressZip.AcceptsReturn = True
        Me.txtRecipientAddressZip.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressZip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressZip.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressZip.Location = New System.Drawing.Point(364, 79)
        Me.txtRecipientAddressZip.MaxLength = 54
        Me.txtRecipientAddressZip.Name = "txtRecipientAddressZip"
        Me.txtRecipientAddressZip.ReadOnly = True
        Me.txtRecipientAddressZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressZip.Size = New System.Drawing.Size(165, 14)
        Me.txtRecipientAddressZip.TabIndex = 2009
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(376, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 1504
        Me.Label9.Text = "State or province"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(213, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 1502
        Me.Label3.Text = "5"
        '
        'txtRecipientAddressCity
        '
        Me.txtRecipientAddressCity.AcceptsReturn = True
        Me.txtRecipientAddressCity.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressCity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressCity.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressCity.Location = New System.Drawing.Point(214, 79)
        Me.txtRecipientAddressCity.MaxLength = 54
        Me.txtRecipientAddressCity.Name = "txtRecipientAddressCity"
        Me.txtRecipientAddressCity.ReadOnly = True
        Me.txtRecipientAddressCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressCity.Size = New System.Drawing.Size(135, 14)
        Me.txtRecipientAddressCity.TabIndex = 2008
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(228, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(57, 12)
        Me.Label42.TabIndex = 1501
        Me.Label42.Text = "CIty or town"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(15, 15)
        Me.Label7.TabIndex = 1499
        Me.Label7.Text = "4"
        '
        'txtRecipientAddressLine2
        '
        Me.txtRecipientAddressLine2.AcceptsReturn = True
        Me.txtRecipientAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressLine2.Location = New System.Drawing.Point(6, 96)
        Me.txtRecipientAddressLine2.MaxLength = 40
        Me.txtRecipientAddressLine2.Name = "txtRecipientAddressLine2"
        Me.txtRecipientAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressLine2.Size = New System.Drawing.Size(195, 14)
        Me.txtRecipientAddressLine2.TabIndex = 2007
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(18, 64)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(172, 12)
        Me.Label41.TabIndex = 1497
        Me.Label41.Text = "Street address (including apartment no.)"
        '
        'txtRecipientDob
        '
        Me.txtRecipientDob.AcceptsReturn = True
        Me.txtRecipientDob.BackColor = System.Drawing.Color.White
        Me.txtRecipientDob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientDob.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientDob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientDob.Location = New System.Drawing.Point(545, 44)
        Me.txtRecipientDob.MaxLength = 10
        Me.txtRecipientDob.Name = "txtRecipientDob"
        Me.txtRecipientDob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientDob.Size = New System.Drawing.Size(200, 14)
        Me.txtRecipientDob.TabIndex = 2005
        Me.txtRecipientDob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(544, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 1494
        Me.Label5.Text = "3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(557, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(214, 12)
        Me.Label6.TabIndex = 1493
        Me.Label6.Text = "Date of birth (if SSN or other TIN is not available)"
        '
        'txtTaxpayerNo
        '
        Me.txtTaxpayerNo.AcceptsReturn = True
        Me.txtTaxpayerNo.BackColor = System.Drawing.Color.White
        Me.txtTaxpayerNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaxpayerNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTaxpayerNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxpayerNo.Location = New System.Drawing.Point(364, 44)
        Me.txtTaxpayerNo.MaxLength = 11
        Me.txtTaxpayerNo.Name = "txtTaxpayerNo"
        Me.txtTaxpayerNo.ReadOnly = True
        Me.txtTaxpayerNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxpayerNo.Size = New System.Drawing.Size(165, 14)
        Me.txtTaxpayerNo.TabIndex = 2004
        Me.txtTaxpayerNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(363, 27)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(15, 15)
        Me.Label37.TabIndex = 1491
        Me.Label37.Text = "2"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(376, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(182, 12)
        Me.Label48.TabIndex = 1490
        Me.Label48.Text = "Social security number (SSN) or other TIN"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(5, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(15, 15)
        Me.Label49.TabIndex = 1489
        Me.Label49.Text = "1"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(18, 29)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(290, 12)
        Me.Label50.TabIndex = 1488
        Me.Label50.Text = "Name of responsible individual–First name, middle name, last name"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(3, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(172, 15)
        Me.Label54.TabIndex = 1487
        Me.Label54.Text = "Part I:  Responsible Individual"
        '
        'txtRecipientNameMiddleInitial
        '
        Me.txtRecipientNameMiddleInitial.AcceptsReturn = True
        Me.txtRecipientNameMiddleInitial.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameMiddleInitial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameMiddleInitial.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameMiddleInitial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameMiddleInitial.Location = New System.Drawing.Point(143, 44)
        Me.txtRecipientNameMiddleInitial.MaxLength = 1
        Me.txtRecipientNameMiddleInitial.Name = "txtRecipientNameMiddleInitial"
        Me.txtRecipientNameMiddleInitial.ReadOnly = True
        Me.txtRecipientNameMiddleInitial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameMiddleInitial.Size = New System.Drawing.Size(20, 14)
        Me.txtRecipientNameMiddleInitial.TabIndex = 2001
        Me.txtRecipientNameMiddleInitial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecipientNameLast
        '
        Me.txtRecipientNameLast.AcceptsReturn = True
        Me.txtRecipientNameLast.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameLast.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameLast.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameLast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameLast.Location = New System.Drawing.Point(166, 44)
        Me.txtRecipientNameLast.MaxLength = 40
        Me.txtRecipientNameLast.Name = "txtRecipientNameLast"
        Me.txtRecipientNameLast.ReadOnly = True
        Me.txtRecipientNameLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameLast.Size = New System.Drawing.Size(183, 14)
        Me.txtRecipientNameLast.TabIndex = 2002
        '
        'txtRecipientNameSuffix
        '
        Me.txtRecipientNameSuffix.AcceptsReturn = True
        Me.txtRecipientNameSuffix.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameSuffix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameSuffix.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameSuffix.Location = New System.Drawing.Point(319, 20)
        Me.txtRecipientNameSuffix.MaxLength = 3
        Me.txtRecipientNameSuffix.Name = "txtRecipientNameSuffix"
        Me.txtRecipientNameSuffix.ReadOnly = True
        Me.txtRecipientNameSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameSuffix.Size = New System.Drawing.Size(20, 14)
        Me.txtRecipientNameSuffix.TabIndex = 2003
        Me.txtRecipientNameSuffix.TabStop = False
        Me.txtRecipientNameSuffix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRecipientNameSuffix.Visible = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(542, 186)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(18, 15)
        Me.Label20.TabIndex = 1520
        Me.Label20.Text = "11"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(542, 222)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(19, 15)
        Me.Label26.TabIndex = 1533
        Me.Label26.Text = "15"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(542, 297)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(19, 13)
        Me.Label40.TabIndex = 1539
        Me.Label40.Text = "18"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(542, 332)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(19, 15)
        Me.Label31.TabIndex = 1552
        Me.Label31.Text = "22"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(361, 297)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(19, 14)
        Me.Label46.TabIndex = 1554
        Me.Label46.Text = "17"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(3, 332)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(19, 15)
        Me.Label38.TabIndex = 1543
        Me.Label38.Text = "19"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(250, 18)
        Me.TabControl1.Location = New System.Drawing.Point(4, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 415)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1860
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPage3.Controls.Add(Me.Panel271)
        Me.TabPage3.Controls.Add(Me.Panel268)
        Me.TabPage3.Controls.Add(Me.Panel260)
        Me.TabPage3.Controls.Add(Me.Panel266)
        Me.TabPage3.Controls.Add(Me.Panel259)
        Me.TabPage3.Controls.Add(Me.Panel261)
        Me.TabPage3.Controls.Add(Me.Panel262)
        Me.TabPage3.Controls.Add(Me.Panel263)
        Me.TabPage3.Controls.Add(Me.Panel264)
        Me.TabPage3.Controls.Add(Me.Panel265)
        Me.TabPage3.Controls.Add(Me.Panel267)
        Me.TabPage3.Controls.Add(Me.Panel269)
        Me.TabPage3.Controls.Add(Me.Panel270)
        Me.TabPage3.Controls.Add(Me.Panel256)
        Me.TabPage3.Controls.Add(Me.Panel257)
        Me.TabPage3.Controls.Add(Me.Panel272)
        Me.TabPage3.Controls.Add(Me.Panel372)
        Me.TabPage3.Controls.Add(Me.Panel374)
        Me.TabPage3.Controls.Add(Me.Panel373)
        Me.TabPage3.Controls.Add(Me.Panel275)
        Me.TabPage3.Controls.Add(Me.Label93)
        Me.TabPage3.Controls.Add(Me.Panel281)
        Me.TabPage3.Controls.Add(Me.Panel282)
        Me.TabPage3.Controls.Add(Me.Panel283)
        Me.TabPage3.Controls.Add(Me.Panel284)
        Me.TabPage3.Controls.Add(Me.Panel285)
        Me.TabPage3.Controls.Add(Me.Panel286)
        Me.TabPage3.Controls.Add(Me.Panel287)
        Me.TabPage3.Controls.Add(Me.Panel288)
        Me.TabPage3.Controls.Add(Me.Panel289)
        Me.TabPage3.Controls.Add(Me.Panel290)
    End Sub
End Class
