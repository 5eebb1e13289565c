<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutSoftware
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents PicLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblTaxYear As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.lblTaxYear = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnVersion = New System.Windows.Forms.Panel()
        Me.lbPartnerSite = New System.Windows.Forms.LinkLabel()
        Me.lbWebsite = New System.Windows.Forms.Label()
        Me.lbProductKey = New System.Windows.Forms.Label()
        Me.lbKey = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lbRelease = New System.Windows.Forms.Label()
        Me.pnInfo = New System.Windows.Forms.Panel()
        Me.lblWebsite = New System.Windows.Forms.LinkLabel()
        Me.lblEmail = New System.Windows.Forms.LinkLabel()
        Me.lbCompany = New System.Windows.Forms.Label()
        Me.lbAddress1 = New System.Windows.Forms.Label()
        Me.lbAddress2 = New System.Windows.Forms.Label()
        Me.lbBy = New System.Windows.Forms.Label()
        Me.lbSupport = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbPhoneNumber = New System.Windows.Forms.Label()
        Me.lbPhoneLabel = New System.Windows.Forms.Label()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnVersion.SuspendLayout()
        Me.pnInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(235, 280)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "OK"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicLogo.InitialImage = Nothing
        Me.PicLogo.Location = New System.Drawing.Point(25, 15)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicLogo.Size = New System.Drawing.Size(36, 36)
        Me.PicLogo.TabIndex = 1
        Me.PicLogo.TabStop = False
        '
        'lblTaxYear
        '
        Me.lblTaxYear.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxYear.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear.ForeColor = System.Drawing.Color.Blue
        Me.lblTaxYear.Location = New System.Drawing.Point(17, 283)
        Me.lblTaxYear.Name = "lblTaxYear"
        Me.lblTaxYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxYear.Size = New System.Drawing.Size(65, 20)
        Me.lblTaxYear.TabIndex = 2
        Me.lblTaxYear.Text = "TaxYear"
        Me.lblTaxYear.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Blue
        Me.lblTitle.Location = New System.Drawing.Point(72, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(241, 19)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "ACA Software by LanraNix"
        '
        'pnVersion
        '
        Me.pnVersion.Controls.Add(Me.lbPartnerSite)
        Me.pnVersion.Controls.Add(Me.lbWebsite)
        Me.pnVersion.Controls.Add(Me.lbProductKey)
        Me.pnVersion.Controls.Add(Me.lbKey)
        Me.pnVersion.Controls.Add(Me.lblVersion)
        Me.pnVersion.Controls.Add(Me.lbRelease)
        Me.pnVersion.Location = New System.Drawing.Point(74, 30)
        Me.pnVersion.Name = "pnVersion"
        Me.pnVersion.Size = New System.Drawing.Size(255, 64)
        Me.pnVersion.TabIndex = 25
        '
        'lbPartnerSite
        '
        Me.lbPartnerSite.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lbPartnerSite.BackColor = System.Drawing.Color.Transparent
        Me.lbPartnerSite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPartnerSite.Location = New System.Drawing.Point(82, 44)
        Me.lbPartnerSite.Name = "lbPartnerSite"
        Me.lbPartnerSite.Size = New System.Drawing.Size(165, 15)
        Me.lbPartnerSite.TabIndex = 30
        Me.lbPartnerSite.Tag = ""
        '
        'lbWebsite
        '
        Me.lbWebsite.AutoSize = True
        Me.lbWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lbWebsite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbWebsite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWebsite.ForeColor = System.Drawing.Color.Blue
        Me.lbWebsite.Location = New System.Drawing.Point(5, 44)
        Me.lbWebsite.Name = "lbWebsite"
        Me.lbWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbWebsite.Size = New System.Drawing.Size(62, 15)
        Me.lbWebsite.TabIndex = 29
        Me.lbWebsite.Text = "E-file Site:"
        '
        'lbProductKey
        '
        Me.lbProductKey.BackColor = System.Drawing.Color.Transparent
        Me.lbProductKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbProductKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProductKey.ForeColor = System.Drawing.Color.Blue
        Me.lbProductKey.Location = New System.Drawing.Point(82, 24)
        Me.lbProductKey.Name = "lbProductKey"
        Me.lbProductKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbProductKey.Size = New System.Drawing.Size(140, 15)
        Me.lbProductKey.TabIndex = 28
        '
        'lbKey
        '
        Me.lbKey.AutoSize = True
        Me.lbKey.BackColor = System.Drawing.Color.Transparent
        Me.lbKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbKey.ForeColor = System.Drawing.Color.Blue
        Me.lbKey.Location = New System.Drawing.Point(5, 24)
        Me.lbKey.Name = "lbKey"
        Me.lbKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbKey.Size = New System.Drawing.Size(75, 15)
        Me.lbKey.TabIndex = 27
        Me.lbKey.Text = "Product Key:"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Blue
        Me.lblVersion.Location = New System.Drawing.Point(82, 4)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(105, 15)
        Me.lblVersion.TabIndex = 26
        '
        'lbRelease
        '
        Me.lbRelease.AutoSize = True
        Me.lbRelease.BackColor = System.Drawing.Color.Transparent
        Me.lbRelease.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRelease.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRelease.ForeColor = System.Drawing.Color.Blue
        Me.lbRelease.Location = New System.Drawing.Point(5, 4)
        Me.lbRelease.Name = "lbRelease"
        Me.lbRelease.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRelease.Size = New System.Drawing.Size(57, 15)
        Me.lbRelease.TabIndex = 25
        Me.lbRelease.Text = "Release:"
        '
        'pnInfo
        '
        Me.pnInfo.Controls.Add(Me.lblWebsite)
        Me.pnInfo.Controls.Add(Me.lblEmail)
        Me.pnInfo.Controls.Add(Me.lbCompany)
        Me.pnInfo.Controls.Add(Me.lbAddress1)
        Me.pnInfo.Controls.Add(Me.lbAddress2)
        Me.pnInfo.Controls.Add(Me.lbBy)
        Me.pnInfo.Controls.Add(Me.lbSupport)
        Me.pnInfo.Controls.Add(Me.Label8)
        Me.pnInfo.Controls.Add(Me.Label6)
        Me.pnInfo.Controls.Add(Me.lbPhoneNumber)
        Me.pnInfo.Controls.Add(Me.lbPhoneLabel)
        Me.pnInfo.Location = New System.Drawing.Point(12, 95)
        Me.pnInfo.Name = "pnInfo"
        Me.pnInfo.Size = New System.Drawing.Size(317, 179)
        Me.pnInfo.TabIndex = 26
        '
        'lblWebsite
        '
        Me.lblWebsite.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lblWebsite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.Location = New System.Drawing.Point(90, 157)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(143, 15)
        Me.lblWebsite.TabIndex = 30
        Me.lblWebsite.TabStop = True
        Me.lblWebsite.Tag = "http://www.helpdesk-support.example"
        Me.lblWebsite.Text = "http://www.helpdesk-support.example"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(90, 138)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(139, 15)
        Me.lblEmail.TabIndex = 29
        Me.lblEmail.TabStop = True
        Me.lblEmail.Text = "support@helpdesk-support.example"
        '
        'lbCompany
        '
        Me.lbCompany.AutoSize = True
        Me.lbCompany.BackColor = System.Drawing.Color.Transparent
        Me.lbCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCompany.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbCompany.Location = New System.Drawing.Point(20, 23)
        Me.lbCompany.Name = "lbCompany"
        Me.lbCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCompany.Size = New System.Drawing.Size(120, 16)
        Me.lbCompany.TabIndex = 28
        Me.lbCompany.Text = "LanraNix, Inc."
        '
        'lbAddress1
        '
        Me.lbAddress1.AutoSize = True
        Me.lbAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lbAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbAddress1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddress1.ForeColor = System.Drawing.Color.Blue
        Me.lbAddress1.Location = New System.Drawing.Point(20, 43)
        Me.lbAddress1.Name = "lbAddress1"
        Me.lbAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAddress1.Size = New System.Drawing.Size(112, 15)
        Me.lbAddress1.TabIndex = 27
        Me.lbAddress1.Text = "100 Sample Street"
        '
        'lbAddress2
        '
        Me.lbAddress2.AutoSize = True
        Me.lbAddress2.BackColor = System.Drawing.Color.Transparent
        Me.lbAddress2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbAddress2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddress2.ForeColor = System.Drawing.Color.Blue
        Me.lbAddress2.Location = New System.Drawing.Point(20, 61)
        Me.lbAddress2.Name = "lbAddress2"
        Me.lbAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAddress2.Size = New System.Drawing.Size(109, 15)
        Me.lbAddress2.TabIndex = 26
        Me.lbAddress2.Text = "Springfield, ST 00000"
        '
        'lbBy
        '
        Me.lbBy.AutoSize = True
        Me.lbBy.BackColor = System.Drawing.Color.Transparent
        Me.lbBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbBy.Location = New System.Drawing.Point(4, 5)
        Me.lbBy.Name = "lbBy"
        Me.lbBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbBy.Size = New System.Drawing.Size(76, 15)
        Me.lbBy.TabIndex = 25
        Me.lbBy.Text = "Provided by:"
        '
        'lbSupport
        '
        Me.lbSupport.BackColor = System.Drawing.Color.Transparent
        Me.lbSupport.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbSupport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbSupport.Location = New System.Drawing.Point(4, 87)
        Me.lbSupport.Name = "lbSupport"
        Me.lbSupport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupport.Size = New System.Drawing.Size(298, 30)
        Me.lbSupport.TabIndex = 20
        Me.lbSupport.Text = "If you need help with this program, please contact Technical Support:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(4, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(79, 14)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Website:  "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(79, 14)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Email:  "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbPhoneNumber
        '
        Me.lbPhoneNumber.AutoSize = True
        Me.lbPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.lbPhoneNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPhoneNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPhoneNumber.ForeColor = System.Drawing.Color.Blue
        Me.lbPhoneNumber.Location = New System.Drawing.Point(90, 120)
        Me.lbPhoneNumber.Name = "lbPhoneNumber"
        Me.lbPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPhoneNumber.Size = New System.Drawing.Size(92, 15)
        Me.lbPhoneNumber.TabIndex = 22
        Me.lbPhoneNumber.Text = "(555) 010-0100"
        '
        'lbPhoneLabel
        '
        Me.lbPhoneLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbPhoneLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPhoneLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPhoneLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPhoneLabel.Location = New System.Drawing.Point(4, 120)
        Me.lbPhoneLabel.Name = "lbPhoneLabel"
        Me.lbPhoneLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPhoneLabel.Size = New System.Drawing.Size(79, 14)
        Me.lbPhoneLabel.TabIndex = 21
        Me.lbPhoneLabel.Text = "Phone:  "
        Me.lbPhoneLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AboutSoftware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(334, 316)
        Me.Controls.Add(Me.pnInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblTaxYear)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnVersion)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(350, 355)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 355)
        Me.Name = "AboutSoftware"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Title"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnVersion.ResumeLayout(False)
        Me.pnVersion.PerformLayout()
        Me.pnInfo.ResumeLayout(False)
        Me.pnInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnVersion As System.Windows.Forms.Panel
    Friend WithEvents lbPartnerSite As System.Windows.Forms.LinkLabel
    Public WithEvents lbWebsite As System.Windows.Forms.Label
    Public WithEvents lbProductKey As System.Windows.Forms.Label
    Public WithEvents lbKey As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lbRelease As System.Windows.Forms.Label
    Friend WithEvents pnInfo As System.Windows.Forms.Panel
    Friend WithEvents lblWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEmail As System.Windows.Forms.LinkLabel
    Public WithEvents lbCompany As System.Windows.Forms.Label
    Public WithEvents lbAddress1 As System.Windows.Forms.Label
    Public WithEvents lbAddress2 As System.Windows.Forms.Label
    Public WithEvents lbBy As System.Windows.Forms.Label
    Public WithEvents lbSupport As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lbPhoneNumber As System.Windows.Forms.Label
    Public WithEvents lbPhoneLabel As System.Windows.Forms.Label
End Class
