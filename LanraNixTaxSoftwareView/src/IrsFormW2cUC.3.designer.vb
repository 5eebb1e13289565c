Partial Class IrsFormW2CUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IrsFormW2CUc))
        '
        'Label167
        '
        Me.Label167.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label167.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label167.Location = New System.Drawing.Point(-1, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label167.Size = New System.Drawing.Size(25, 14)
        Me.Label167.TabIndex = 482
        Me.Label167.Text = "12a"
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.Transparent
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.txtAllocatedTipsReported)
        Me.Panel34.Controls.Add(Me.Label163)
        Me.Panel34.Controls.Add(Me.Label164)
        Me.Panel34.Location = New System.Drawing.Point(324, 144)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(158, 32)
        Me.Panel34.TabIndex = 1766
        Me.Panel34.TabStop = True
        '
        'txtAllocatedTipsReported
        '
        Me.txtAllocatedTipsReported.AcceptsReturn = True
        Me.txtAllocatedTipsReported.BackColor = System.Drawing.Color.White
        Me.txtAllocatedTipsReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllocatedTipsReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAllocatedTipsReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAllocatedTipsReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAllocatedTipsReported.Location = New System.Drawing.Point(19, 14)
        Me.txtAllocatedTipsReported.MaxLength = 12
        Me.txtAllocatedTipsReported.Name = "txtAllocatedTipsReported"
        Me.txtAllocatedTipsReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAllocatedTipsReported.Size = New System.Drawing.Size(110, 14)
        Me.txtAllocatedTipsReported.TabIndex = 0
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        Me.Label163.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label163.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label163.Location = New System.Drawing.Point(1, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label163.Size = New System.Drawing.Size(13, 14)
        Me.Label163.TabIndex = 482
        Me.Label163.Text = "8"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label164.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label164.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label164.Location = New System.Drawing.Point(16, 1)
        Me.Label164.Name = "Label164"
        Me.Label164.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label164.Size = New System.Drawing.Size(67, 12)
        Me.Label164.TabIndex = 481
        Me.Label164.Text = " Allocated tips "
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.Transparent
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.txtMedicareTaxReported)
        Me.Panel35.Controls.Add(Me.Label161)
        Me.Panel35.Controls.Add(Me.Label162)
        Me.Panel35.Location = New System.Drawing.Point(324, 113)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(157, 32)
        Me.Panel35.TabIndex = 1762
        Me.Panel35.TabStop = True
        '
        'txtMedicareTaxReported
        '
        Me.txtMedicareTaxReported.AcceptsReturn = True
        Me.txtMedicareTaxReported.BackColor = System.Drawing.Color.White
        Me.txtMedicareTaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMedicareTaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMedicareTaxReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtMedicareTaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMedicareTaxReported.Location = New System.Drawing.Point(19, 15)
        Me.txtMedicareTaxReported.MaxLength = 12
        Me.txtMedicareTaxReported.Name = "txtMedicareTaxReported"
        Me.txtMedicareTaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMedicareTaxReported.Size = New System.Drawing.Size(110, 14)
        Me.txtMedicareTaxReported.TabIndex = 0
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.Color.Transparent
        Me.Label161.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label161.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label161.Location = New System.Drawing.Point(1, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label161.Size = New System.Drawing.Size(13, 14)
        Me.Label161.TabIndex = 482
        Me.Label161.Text = "6"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.Transparent
        Me.Label162.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label162.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label162.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Location = New System.Drawing.Point(16, 1)
        Me.Label162.Name = "Label162"
        Me.Label162.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label162.Size = New System.Drawing.Size(100, 12)
        Me.Label162.TabIndex = 481
        Me.Label162.Text = " Medicare tax withheld "
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.Transparent
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.txtSStaxReported)
        Me.Panel36.Controls.Add(Me.Label159)
        Me.Panel36.Controls.Add(Me.Label160)
        Me.Panel36.Location = New System.Drawing.Point(324, 84)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(157, 31)
        Me.Panel36.TabIndex = 1758
        Me.Panel36.TabStop = True
        '
        'txtSStaxReported
        '
        Me.txtSStaxReported.AcceptsReturn = True
        Me.txtSStaxReported.BackColor = System.Drawing.Color.White
        Me.txtSStaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSStaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSStaxReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSStaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSStaxReported.Location = New System.Drawing.Point(19, 13)
        Me.txtSStaxReported.MaxLength = 12
        Me.txtSStaxReported.Name = "txtSStaxReported"
        Me.txtSStaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSStaxReported.Size = New System.Drawing.Size(110, 14)
        Me.txtSStaxReported.TabIndex = 0
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.BackColor = System.Drawing.Color.Transparent
        Me.Label159.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label159.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label159.Location = New System.Drawing.Point(1, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label159.Size = New System.Drawing.Size(13, 14)
        Me.Label159.TabIndex = 482
        Me.Label159.Text = "4"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.Color.Transparent
        Me.Label160.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label160.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label160.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Location = New System.Drawing.Point(16, 1)
        Me.Label160.Name = "Label160"
        Me.Label160.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label160.Size = New System.Drawing.Size(125, 12)
        Me.Label160.TabIndex = 481
        Me.Label160.Text = " Social security tax withheld "
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.Transparent
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.Label121)
        Me.Panel37.Location = New System.Drawing.Point(324, 37)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(157, 19)
        Me.Panel37.TabIndex = 1771
        Me.Panel37.TabStop = True
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label121.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label121.Location = New System.Drawing.Point(1, 1)
        Me.Label121.Name = "Label121"
        Me.Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label121.Size = New System.Drawing.Size(153, 15)
        Me.Label121.TabIndex = 400
        Me.Label121.Text = "Previously reported "
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.Transparent
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.txtFederalTaxReported)
        Me.Panel38.Controls.Add(Me.Label157)
        Me.Panel38.Controls.Add(Me.Label158)
        Me.Panel38.Location = New System.Drawing.Point(324, 55)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(157, 31)
        Me.Panel38.TabIndex = 1754
        Me.Panel38.TabStop = True
        '
        'txtFederalTaxReported
        '
        Me.txtFederalTaxReported.AcceptsReturn = True
        Me.txtFederalTaxReported.BackColor = System.Drawing.Color.White
        Me.txtFederalTaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFederalTaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFederalTaxReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFederalTaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFederalTaxReported.Location = New System.Drawing.Point(19, 13)
        Me.txtFederalTaxReported.MaxLength = 12
        Me.txtFederalTaxReported.Name = "txtFederalTaxReported"
        Me.txtFederalTaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFederalTaxReported.Size = New System.Drawing.Size(110, 14)
        Me.txtFederalTaxReported.TabIndex = 0
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.Color.Transparent
        Me.Label157.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label157.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label157.Location = New System.Drawing.Point(1, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label157.Size = New System.Drawing.Size(13, 14)
        Me.Label157.TabIndex = 482
        Me.Label157.Text = "2"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.Color.Transparent
        Me.Label158.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label158.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label158.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label158.Location = New System.Drawing.Point(16, 1)
        Me.Label158.Name = "Label158"
        Me.Label158.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label158.Size = New System.Drawing.Size(127, 12)
        Me.Label158.TabIndex = 481
        Me.Label158.Text = " Federal income tax withheld "
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.chkIsStatutoryEmployeeCorrect)
        Me.Panel23.Controls.Add(Me.Label183)
        Me.Panel23.Controls.Add(Me.chkIsThirdPartySickPayCorrect)
        Me.Panel23.Controls.Add(Me.chkIsRetirementPlanCorrect)
        Me.Panel23.Controls.Add(Me.Label170)
        Me.Panel23.Controls.Add(Me.Label172)
        Me.Panel23.Controls.Add(Me.Label174)
        Me.Panel23.Location = New System.Drawing.Point(165, 236)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(160, 38)
        Me.Panel23.TabIndex = 1781
        Me.Panel23.TabStop = True
        '
        'chkIsStatutoryEmployeeCorrect
        '
        Me.chkIsStatutoryEmployeeCorrect.AutoSize = True
        Me.chkIsStatutoryEmployeeCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsStatutoryEmployeeCorrect.Location = New System.Drawing.Point(28, 22)
        Me.chkIsStatutoryEmployeeCorrect.Name = "chkIsStatutoryEmployeeCorrect"
        Me.chkIsStatutoryEmployeeCorrect.Size = New System.Drawing.Size(15, 14)
        Me.chkIsStatutoryEmployeeCorrect.TabIndex = 0
        Me.chkIsStatutoryEmployeeCorrect.UseVisualStyleBackColor = True
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.BackColor = System.Drawing.Color.Transparent
        Me.Label183.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label183.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Location = New System.Drawing.Point(0, 0)
        Me.Label183.Name = "Label183"
        Me.Label183.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label183.Size = New System.Drawing.Size(19, 14)
        Me.Label183.TabIndex = 487
        Me.Label183.Text = "13"
        '
        'chkIsThirdPartySickPayCorrect
        '
        Me.chkIsThirdPartySickPayCorrect.AutoSize = True
        Me.chkIsThirdPartySickPayCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsThirdPartySickPayCorrect.Location = New System.Drawing.Point(123, 22)
        Me.chkIsThirdPartySickPayCorrect.Name = "chkIsThirdPartySickPayCorrect"
        Me.chkIsThirdPartySickPayCorrect.Size = New System.Drawing.Size(15, 14)
        Me.chkIsThirdPartySickPayCorrect.TabIndex = 2
        Me.chkIsThirdPartySickPayCorrect.UseVisualStyleBackColor = True
        '
        'chkIsRetirementPlanCorrect
        '
        Me.chkIsRetirementPlanCorrect.AutoSize = True
        Me.chkIsRetirementPlanCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsRetirementPlanCorrect.Location = New System.Drawing.Point(76, 22)
        Me.chkIsRetirementPlanCorrect.Name = "chkIsRetirementPlanCorrect"
        Me.chkIsRetirementPlanCorrect.Size = New System.Drawing.Size(15, 14)
        Me.chkIsRetirementPlanCorrect.TabIndex = 1
        Me.chkIsRetirementPlanCorrect.UseVisualStyleBackColor = True
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label170.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label170.Location = New System.Drawing.Point(108, 0)
        Me.Label170.Name = "Label170"
        Me.Label170.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label170.Size = New System.Drawing.Size(50, 22)
        Me.Label170.TabIndex = 483
        Me.Label170.Text = "Third-party sick pay"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label172
        '
        Me.Label172.BackColor = System.Drawing.Color.Transparent
        Me.Label172.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label172.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label172.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label172.Location = New System.Drawing.Point(60, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label172.Size = New System.Drawing.Size(44, 22)
        Me.Label172.TabIndex = 482
        Me.Label172.Text = "Retirement plan"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.Transparent
        Me.Label174.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label174.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label174.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label174.Location = New System.Drawing.Point(16, 0)
        Me.Label174.Name = "Label174"
        Me.Label174.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label174.Size = New System.Drawing.Size(44, 22)
        Me.Label174.TabIndex = 481
        Me.Label174.Text = "Statutory employee"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.txtNonqualifiedPlansCorrect)
        Me.Panel24.Controls.Add(Me.Label156)
        Me.Panel24.Controls.Add(Me.Label196)
        Me.Panel24.Location = New System.Drawing.Point(165, 203)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(160, 34)
        Me.Panel24.TabIndex = 1771
        Me.Panel24.TabStop = True
        '
        'txtNonqualifiedPlansCorrect
        '
        Me.txtNonqualifiedPlansCorrect.AcceptsReturn = True
        Me.txtNonqualifiedPlansCorrect.BackColor = System.Drawing.Color.White
        Me.txtNonqualifiedPlansCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNonqualifiedPlansCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonqualifiedPlansCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtNonqualifiedPlansCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonqualifiedPlansCorrect.Location = New System.Drawing.Point(19, 16)
        Me.txtNonqualifiedPlansCorrect.MaxLength = 12
        Me.txtNonqualifiedPlansCorrect.Name = "txtNonqualifiedPlansCorrect"
        Me.txtNonqualifiedPlansCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonqualifiedPlansCorrect.Size = New System.Drawing.Size(110, 14)
        Me.txtNonqualifiedPlansCorrect.TabIndex = 0
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.BackColor = System.Drawing.Color.Transparent
        Me.Label156.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label156.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label156.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label156.Location = New System.Drawing.Point(16, 1)
        Me.Label156.Name = "Label156"
        Me.Label156.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label156.Size = New System.Drawing.Size(82, 12)
        Me.Label156.TabIndex = 475
        Me.Label156.Text = "Nonqualified plans"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.Color.Transparent
        Me.Label196.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label196.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Location = New System.Drawing.Point(0, 0)
        Me.Label196.Name = "Label196"
        Me.Label196.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label196.Size = New System.Drawing.Size(18, 14)
        Me.Label196.TabIndex = 478
        Me.Label196.Text = "11"
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.Transparent
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.txtSStipsCorrect)
        Me.Panel26.Controls.Add(Me.Label152)
        Me.Panel26.Controls.Add(Me.Label181)
        Me.Panel26.Location = New System.Drawing.Point(165, 144)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(160, 32)
        Me.Panel26.TabIndex = 1765
        Me.Panel26.TabStop = True
        '
        'txtSStipsCorrect
        '
        Me.txtSStipsCorrect.AcceptsReturn = True
        Me.txtSStipsCorrect.BackColor = System.Drawing.Color.White
        Me.txtSStipsCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSStipsCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSStipsCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSStipsCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSStipsCorrect.Location = New System.Drawing.Point(19, 14)
        Me.txtSStipsCorrect.MaxLength = 12
        Me.txtSStipsCorrect.Name = "txtSStipsCorrect"
        Me.txtSStipsCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSStipsCorrect.Size = New System.Drawing.Size(110, 14)
        Me.txtSStipsCorrect.TabIndex = 0
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.Transparent
        Me.Label152.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label152.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label152.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label152.Location = New System.Drawing.Point(16, 1)
        Me.Label152.Name = "Label152"
        Me.Label152.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label152.Size = New System.Drawing.Size(85, 12)
        Me.Label152.TabIndex = 475
        Me.Label152.Text = "Social security tips"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        Me.Label181.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label181.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label181.Location = New System.Drawing.Point(1, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label181.Size = New System.Drawing.Size(13, 14)
        Me.Label181.TabIndex = 478
        Me.Label181.Text = "7"
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.Transparent
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.txtMedicareWagesCorrect)
        Me.Panel28.Controls.Add(Me.Label150)
        Me.Panel28.Controls.Add(Me.Label179)
        Me.Panel28.Location = New System.Drawing.Point(165, 113)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(160, 32)
        Me.Panel28.TabIndex = 1761
        Me.Panel28.TabStop = True
        '
        'txtMedicareWagesCorrect
        '
        Me.txtMedicareWagesCorrect.AcceptsReturn = True
        Me.txtMedicareWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtMedicareWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMedicareWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMedicareWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtMedicareWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMedicareWagesCorrect.Location = New System.Drawing.Point(19, 15)
        Me.txtMedicareWagesCorrect.MaxLength = 12
        Me.txtMedicareWagesCorrect.Name = "txtMedicareWagesCorrect"
        Me.txtMedicareWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMedicareWagesCorrect.Size = New System.Drawing.Size(110, 14)
        Me.txtMedicareWagesCorrect.TabIndex = 0
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label150.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label150.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label150.Location = New System.Drawing.Point(16, 1)
        Me.Label150.Name = "Label150"
        Me.Label150.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label150.Size = New System.Drawing.Size(107, 12)
        Me.Label150.TabIndex = 475
        Me.Label150.Text = "Medicare wages and tips"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.Transparent
        Me.Label179.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label179.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Location = New System.Drawing.Point(1, 0)
        Me.Label179.Name = "Label179"
        Me.Label179.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label179.Size = New System.Drawing.Size(13, 14)
        Me.Label179.TabIndex = 478
        Me.Label179.Text = "5"
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.Transparent
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.txtSSwagesCorrect)
        Me.Panel29.Controls.Add(Me.Label148)
        Me.Panel29.Controls.Add(Me.Label177)
        Me.Panel29.Location = New System.Drawing.Point(165, 84)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(160, 31)
        Me.Panel29.TabIndex = 1757
        Me.Panel29.TabStop = True
        '
        'txtSSwagesCorrect
        '
        Me.txtSSwagesCorrect.AcceptsReturn = True
        Me.txtSSwagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtSSwagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSSwagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSwagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSSwagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSwagesCorrect.Location = New System.Drawing.Point(19, 13)
        Me.txtSSwagesCorrect.MaxLength = 12
        Me.txtSSwagesCorrect.Name = "txtSSwagesCorrect"
        Me.txtSSwagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSwagesCorrect.Size = New System.Drawing.Size(110, 14)
        Me.txtSSwagesCorrect.TabIndex = 0
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        Me.Label148.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label148.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label148.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label148.Location = New System.Drawing.Point(16, 1)
        Me.Label148.Name = "Label148"
        Me.Label148.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label148.Size = New System.Drawing.Size(96, 12)
        Me.Label148.TabIndex = 475
        Me.Label148.Text = "Social security wages"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.Color.Transparent
        Me.Label177.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label177.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label177.Location = New System.Drawing.Point(1, 0)
        Me.Label177.Name = "Label177"
        Me.Label177.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label177.Size = New System.Drawing.Size(13, 14)
        Me.Label177.TabIndex = 478
        Me.Label177.Text = "3"
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.Transparent
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.Label120)
        Me.Panel30.Location = New System.Drawing.Point(165, 37)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(160, 19)
        Me.Panel30.TabIndex = 1762
        Me.Panel30.TabStop = True
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(1, 1)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(155, 15)
        Me.Label120.TabIndex = 400
        Me.Label120.Text = "Correct information"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.Transparent
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.txtWagesCorrect)
        Me.Panel31.Controls.Add(Me.Label146)
        Me.Panel31.Controls.Add(Me.Label175)
        Me.Panel31.Location = New System.Drawing.Point(165, 55)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(160, 31)
        Me.Panel31.TabIndex = 1753
        Me.Panel31.TabStop = True
        '
        'txtWagesCorrect
        '
        Me.txtWagesCorrect.AcceptsReturn = True
        Me.txtWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWagesCorrect.Location = New System.Drawing.Point(19, 13)
        Me.txtWagesCorrect.MaxLength = 12
        Me.txtWagesCorrect.Name = "txtWagesCorrect"
        Me.txtWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWagesCorrect.Size = New System.Drawing.Size(110, 14)
        Me.txtWagesCorrect.TabIndex = 0
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label146.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label146.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label146.Location = New System.Drawing.Point(16, 1)
        Me.Label146.Name = "Label146"
        Me.Label146.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label146.Size = New System.Drawing.Size(143, 12)
        Me.Label146.TabIndex = 475
        Me.Label146.Text = "Wages, tips, other compensation"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label175.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label175.Location = New System.Drawing.Point(1, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label175.Size = New System.Drawing.Size(13, 14)
        Me.Label175.TabIndex = 478
        Me.Label175.Text = "1"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.Transparent
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.txtOtherAmt2Reported)
        Me.Panel21.Controls.Add(Me.txtOtherAmt3Reported)
        Me.Panel21.Controls.Add(Me.txtOtherAmt1Reported)
        Me.Panel21.Controls.Add(Me.Label145)
        Me.Panel21.Controls.Add(Me.txtOtherLine3Reported)
        Me.Panel21.Controls.Add(Me.txtOtherLine2Reported)
        Me.Panel21.Controls.Add(Me.txtOtherLine1Reported)
        Me.Panel21.Controls.Add(Me.Label133)
        Me.Panel21.Location = New System.Drawing.Point(6, 273)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(160, 67)
        Me.Panel21.TabIndex = 1782
        Me.Panel21.TabStop = True
        '
        'txtOtherAmt2Reported
        '
        Me.txtOtherAmt2Reported.AcceptsReturn = True
        Me.txtOtherAmt2Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherAmt2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherAmt2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherAmt2Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherAmt2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherAmt2Reported.Location = New System.Drawing.Point(96, 32)
        Me.txtOtherAmt2Reported.MaxLength = 12
        Me.txtOtherAmt2Reported.Name = "txtOtherAmt2Reported"
        Me.txtOtherAmt2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherAmt2Reported.Size = New System.Drawing.Size(60, 13)
        Me.txtOtherAmt2Reported.TabIndex = 3
        Me.txtOtherAmt2Reported.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherAmt3Reported
        '
        Me.txtOtherAmt3Reported.AcceptsReturn = True
        Me.txtOtherAmt3Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherAmt3Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherAmt3Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherAmt3Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherAmt3Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherAmt3Reported.Location = New System.Drawing.Point(96, 48)
        Me.txtOtherAmt3Reported.MaxLength = 12
        Me.txtOtherAmt3Reported.Name = "txtOtherAmt3Reported"
        Me.txtOtherAmt3Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherAmt3Reported.Size = New System.Drawing.Size(60, 13)
        Me.txtOtherAmt3Reported.TabIndex = 5
        Me.txtOtherAmt3Reported.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherAmt1Reported
        '
        Me.txtOtherAmt1Reported.AcceptsReturn = True
        Me.txtOtherAmt1Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherAmt1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherAmt1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherAmt1Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherAmt1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherAmt1Reported.Location = New System.Drawing.Point(96, 16)
        Me.txtOtherAmt1Reported.MaxLength = 12
        Me.txtOtherAmt1Reported.Name = "txtOtherAmt1Reported"
        Me.txtOtherAmt1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherAmt1Reported.Size = New System.Drawing.Size(60, 13)
        Me.txtOtherAmt1Reported.TabIndex = 1
        Me.txtOtherAmt1Reported.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label145.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label145.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label145.Location = New System.Drawing.Point(16, 1)
        Me.Label145.Name = "Label145"
        Me.Label145.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label145.Size = New System.Drawing.Size(106, 12)
        Me.Label145.TabIndex = 484
        Me.Label145.Text = " Other (see instructions)"
        '
        'txtOtherLine3Reported
        '
        Me.txtOtherLine3Reported.AcceptsReturn = True
        Me.txtOtherLine3Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherLine3Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherLine3Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherLine3Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherLine3Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherLine3Reported.Location = New System.Drawing.Point(2, 48)
        Me.txtOtherLine3Reported.MaxLength = 14
        Me.txtOtherLine3Reported.Name = "txtOtherLine3Reported"
        Me.txtOtherLine3Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherLine3Reported.Size = New System.Drawing.Size(92, 13)
        Me.txtOtherLine3Reported.TabIndex = 4
        '
        'txtOtherLine2Reported
        '
        Me.txtOtherLine2Reported.AcceptsReturn = True
        Me.txtOtherLine2Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherLine2Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherLine2Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherLine2Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherLine2Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherLine2Reported.Location = New System.Drawing.Point(2, 32)
        Me.txtOtherLine2Reported.MaxLength = 14
        Me.txtOtherLine2Reported.Name = "txtOtherLine2Reported"
        Me.txtOtherLine2Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherLine2Reported.Size = New System.Drawing.Size(92, 13)
        Me.txtOtherLine2Reported.TabIndex = 2
        '
        'txtOtherLine1Reported
        '
        Me.txtOtherLine1Reported.AcceptsReturn = True
        Me.txtOtherLine1Reported.BackColor = System.Drawing.Color.White
        Me.txtOtherLine1Reported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherLine1Reported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherLine1Reported.Font = New System.Drawing.Font("Courier New", 8.0!)
        Me.txtOtherLine1Reported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherLine1Reported.Location = New System.Drawing.Point(2, 16)
        Me.txtOtherLine1Reported.MaxLength = 14
        Me.txtOtherLine1Reported.Name = "txtOtherLine1Reported"
        Me.txtOtherLine1Reported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherLine1Reported.Size = New System.Drawing.Size(92, 13)
        Me.txtOtherLine1Reported.TabIndex = 0
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label133.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(0, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label133.Size = New System.Drawing.Size(20, 14)
        Me.Label133.TabIndex = 485
        Me.Label133.Text = "14"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.chkIsThirdPartySickPayReported)
        Me.Panel20.Controls.Add(Me.chkIsRetirementPlanReported)
        Me.Panel20.Controls.Add(Me.chkIsStatutoryEmployeeReported)
        Me.Panel20.Controls.Add(Me.Label154)
        Me.Panel20.Controls.Add(Me.Label153)
        Me.Panel20.Controls.Add(Me.Label147)
        Me.Panel20.Controls.Add(Me.Label151)
        Me.Panel20.Location = New System.Drawing.Point(6, 236)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(160, 38)
        Me.Panel20.TabIndex = 1780
        Me.Panel20.TabStop = True
        '
        'chkIsThirdPartySickPayReported
        '
        Me.chkIsThirdPartySickPayReported.AutoSize = True
        Me.chkIsThirdPartySickPayReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsThirdPartySickPayReported.Location = New System.Drawing.Point(123, 22)
        Me.chkIsThirdPartySickPayReported.Name = "chkIsThirdPartySickPayReported"
        Me.chkIsThirdPartySickPayReported.Size = New System.Drawing.Size(15, 14)
        Me.chkIsThirdPartySickPayReported.TabIndex = 2
        Me.chkIsThirdPartySickPayReported.UseVisualStyleBackColor = True
        '
        'chkIsRetirementPlanReported
        '
        Me.chkIsRetirementPlanReported.AutoSize = True
        Me.chkIsRetirementPlanReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsRetirementPlanReported.Location = New System.Drawing.Point(76, 22)
        Me.chkIsRetirementPlanReported.Name = "chkIsRetirementPlanReported"
        Me.chkIsRetirementPlanReported.Size = New System.Drawing.Size(15, 14)
        Me.chkIsRetirementPlanReported.TabIndex = 1
        Me.chkIsRetirementPlanReported.UseVisualStyleBackColor = True
        '
        'chkIsStatutoryEmployeeReported
        '
        Me.chkIsStatutoryEmployeeReported.AutoSize = True
        Me.chkIsStatutoryEmployeeReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.chkIsStatutoryEmployeeReported.Location = New System.Drawing.Point(28, 22)
        Me.chkIsStatutoryEmployeeReported.Name = "chkIsStatutoryEmployeeReported"
        Me.chkIsStatutoryEmployeeReported.Size = New System.Drawing.Size(15, 14)
        Me.chkIsStatutoryEmployeeReported.TabIndex = 0
        Me.chkIsStatutoryEmployeeReported.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.BackColor = System.Drawing.Color.Transparent
        Me.Label154.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label154.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label154.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label154.Location = New System.Drawing.Point(108, 0)
        Me.Label154.Name = "Label154"
        Me.Label154.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label154.Size = New System.Drawing.Size(50, 22)
        Me.Label154.TabIndex = 480
        Me.Label154.Text = "Third-party sick pay"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label153.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label153.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label153.Location = New System.Drawing.Point(60, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label153.Size = New System.Drawing.Size(44, 22)
        Me.Label153.TabIndex = 479
        Me.Label153.Text = "Retirement plan"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label147.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label147.Location = New System.Drawing.Point(0, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label147.Size = New System.Drawing.Size(19, 14)
        Me.Label147.TabIndex = 478
        Me.Label147.Text = "13"
        '
        'Label151
        '
        Me.Label151.BackColor = System.Drawing.Color.Transparent
        Me.Label151.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label151.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label151.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label151.Location = New System.Drawing.Point(16, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label151.Size = New System.Drawing.Size(44, 22)
        Me.Label151.TabIndex = 477
        Me.Label151.Text = "Statutory employee"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Transparent
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label139)
        Me.Panel19.Controls.Add(Me.txtNonqualifiedPlansReported)
        Me.Panel19.Controls.Add(Me.Label134)
        Me.Panel19.Location = New System.Drawing.Point(6, 203)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(160, 34)
        Me.Panel19.TabIndex = 1770
        Me.Panel19.TabStop = True
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label139.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label139.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label139.Location = New System.Drawing.Point(16, 1)
        Me.Label139.Name = "Label139"
        Me.Label139.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label139.Size = New System.Drawing.Size(82, 12)
        Me.Label139.TabIndex = 475
        Me.Label139.Text = "Nonqualified plans"
        '
        'txtNonqualifiedPlansReported
        '
        Me.txtNonqualifiedPlansReported.AcceptsReturn = True
        Me.txtNonqualifiedPlansReported.BackColor = System.Drawing.Color.White
        Me.txtNonqualifiedPlansReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNonqualifiedPlansReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonqualifiedPlansReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtNonqualifiedPlansReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonqualifiedPlansReported.Location = New System.Drawing.Point(19, 16)
        Me.txtNonqualifiedPlansReported.MaxLength = 12
        Me.txtNonqualifiedPlansReported.Name = "txtNonqualifiedPlansReported"
        Me.txtNonqualifiedPlansReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonqualifiedPlansReported.Size = New System.Drawing.Size(110, 14)
        Me.txtNonqualifiedPlansReported.TabIndex = 0
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label134.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label134.Location = New System.Drawing.Point(0, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label134.Size = New System.Drawing.Size(18, 14)
        Me.Label134.TabIndex = 476
        Me.Label134.Text = "11"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label131)
        Me.Panel15.Controls.Add(Me.txtSStipsReported)
        Me.Panel15.Controls.Add(Me.Label130)
        Me.Panel15.Location = New System.Drawing.Point(6, 144)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(160, 32)
        Me.Panel15.TabIndex = 1764
        Me.Panel15.TabStop = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label131.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(16, 1)
        Me.Label131.Name = "Label131"
        Me.Label131.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label131.Size = New System.Drawing.Size(85, 12)
        Me.Label131.TabIndex = 475
        Me.Label131.Text = "Social security tips"
        '
        'txtSStipsReported
        '
        Me.txtSStipsReported.AcceptsReturn = True
        Me.txtSStipsReported.BackColor = System.Drawing.Color.White
        Me.txtSStipsReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSStipsReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSStipsReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSStipsReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSStipsReported.Location = New System.Drawing.Point(19, 14)
        Me.txtSStipsReported.MaxLength = 12
        Me.txtSStipsReported.Name = "txtSStipsReported"
        Me.txtSStipsReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSStipsReported.Size = New System.Drawing.Size(110, 14)
        Me.txtSStipsReported.TabIndex = 0
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(1, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label130.Size = New System.Drawing.Size(13, 14)
        Me.Label130.TabIndex = 476
        Me.Label130.Text = "7"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label129)
        Me.Panel10.Controls.Add(Me.txtMedicareWagesReported)
        Me.Panel10.Controls.Add(Me.Label128)
        Me.Panel10.Location = New System.Drawing.Point(6, 113)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(160, 32)
        Me.Panel10.TabIndex = 1760
        Me.Panel10.TabStop = True
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label129.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label129.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label129.Location = New System.Drawing.Point(16, 1)
        Me.Label129.Name = "Label129"
        Me.Label129.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label129.Size = New System.Drawing.Size(107, 12)
        Me.Label129.TabIndex = 475
        Me.Label129.Text = "Medicare wages and tips"
        '
        'txtMedicareWagesReported
        '
        Me.txtMedicareWagesReported.AcceptsReturn = True
        Me.txtMedicareWagesReported.BackColor = System.Drawing.Color.White
        Me.txtMedicareWagesReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMedicareWagesReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMedicareWagesReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtMedicareWagesReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMedicareWagesReported.Location = New System.Drawing.Point(19, 15)
        Me.txtMedicareWagesReported.MaxLength = 12
        Me.txtMedicareWagesReported.Name = "txtMedicareWagesReported"
        Me.txtMedicareWagesReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMedicareWagesReported.Size = New System.Drawing.Size(110, 14)
        Me.txtMedicareWagesReported.TabIndex = 0
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label128.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label128.Location = New System.Drawing.Point(1, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label128.Size = New System.Drawing.Size(13, 14)
        Me.Label128.TabIndex = 476
        Me.Label128.Text = "5"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label127)
        Me.Panel9.Controls.Add(Me.txtSSwagesReported)
        Me.Panel9.Controls.Add(Me.Label126)
        Me.Panel9.Location = New System.Drawing.Point(6, 84)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(160, 31)
        Me.Panel9.TabIndex = 1756
        Me.Panel9.TabStop = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label127.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label127.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label127.Location = New System.Drawing.Point(16, 1)
        Me.Label127.Name = "Label127"
        Me.Label127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label127.Size = New System.Drawing.Size(96, 12)
        Me.Label127.TabIndex = 475
        Me.Label127.Text = "Social security wages"
        '
        'txtSSwagesReported
        '
        Me.txtSSwagesReported.AcceptsReturn = True
        Me.txtSSwagesReported.BackColor = System.Drawing.Color.White
        Me.txtSSwagesReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSSwagesReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSwagesReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSSwagesReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSwagesReported.Location = New System.Drawing.Point(19, 13)
        Me.txtSSwagesReported.MaxLength = 12
        Me.txtSSwagesReported.Name = "txtSSwagesReported"
        Me.txtSSwagesReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSwagesReported.Size = New System.Drawing.Size(110, 14)
        Me.txtSSwagesReported.TabIndex = 0
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label126.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label126.Location = New System.Drawing.Point(1, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label126.Size = New System.Drawing.Size(13, 14)
        Me.Label126.TabIndex = 476
        Me.Label126.Text = "3"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label119)
        Me.Panel8.Location = New System.Drawing.Point(6, 37)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(160, 19)
        Me.Panel8.TabIndex = 1753
        Me.Panel8.TabStop = True
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label119.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(1, 1)
        Me.Label119.Name = "Label119"
        Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label119.Size = New System.Drawing.Size(155, 15)
        Me.Label119.TabIndex = 400
        Me.Label119.Text = "Previously reported "
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.txtWagesReported)
        Me.Panel12.Controls.Add(Me.Label125)
        Me.Panel12.Controls.Add(Me.Label123)
        Me.Panel12.Location = New System.Drawing.Point(6, 55)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(160, 31)
        Me.Panel12.TabIndex = 1752
        Me.Panel12.TabStop = True
        '
        'txtWagesReported
        '
        Me.txtWagesReported.AcceptsReturn = True
        Me.txtWagesReported.BackColor = System.Drawing.Color.White
        Me.txtWagesReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWagesReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWagesReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtWagesReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWagesReported.Location = New System.Drawing.Point(19, 13)
        Me.txtWagesReported.MaxLength = 12
        Me.txtWagesReported.Name = "txtWagesReported"
        Me.txtWagesReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWagesReported.Size = New System.Drawing.Size(110, 14)
        Me.txtWagesReported.TabIndex = 0
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label125.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label125.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label125.Location = New System.Drawing.Point(16, 1)
        Me.Label125.Name = "Label125"
        Me.Label125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label125.Size = New System.Drawing.Size(143, 12)
        Me.Label125.TabIndex = 475
        Me.Label125.Text = "Wages, tips, other compensation"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label123.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label123.Location = New System.Drawing.Point(1, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label123.Size = New System.Drawing.Size(13, 14)
        Me.Label123.TabIndex = 476
        Me.Label123.Text = "1"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label118)
        Me.Panel7.Location = New System.Drawing.Point(6, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(634, 32)
        Me.Panel7.TabIndex = 1751
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label118.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label118.Location = New System.Drawing.Point(5, 2)
        Me.Label118.Name = "Label118"
        Me.Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label118.Size = New System.Drawing.Size(620, 28)
        Me.Label118.TabIndex = 400
        Me.Label118.Text = resources.GetString("Label118.Text")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPage3.Controls.Add(Me.Panel89)
        Me.TabPage3.Controls.Add(Me.Panel52)
        Me.TabPage3.Controls.Add(Me.Panel53)
        Me.TabPage3.Controls.Add(Me.Panel81)
        Me.TabPage3.Controls.Add(Me.Panel82)
        Me.TabPage3.Controls.Add(Me.Panel83)
        Me.TabPage3.Controls.Add(Me.Panel77)
        Me.TabPage3.Controls.Add(Me.Panel78)
        Me.TabPage3.Controls.Add(Me.Panel80)
        Me.TabPage3.Controls.Add(Me.Panel62)
        Me.TabPage3.Controls.Add(Me.Panel63)
        Me.TabPage3.Controls.Add(Me.Panel54)
        Me.TabPage3.Controls.Add(Me.Panel64)
        Me.TabPage3.Controls.Add(Me.Panel73)
        Me.TabPage3.Controls.Add(Me.Panel74)
        Me.TabPage3.Controls.Add(Me.Panel75)

    End Sub

End Class
