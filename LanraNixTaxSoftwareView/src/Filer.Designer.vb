<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Filer
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    Public WithEvents cmdStateID As System.Windows.Forms.Button
    Public WithEvents optSSN As System.Windows.Forms.RadioButton
    Public WithEvents optEIN As System.Windows.Forms.RadioButton
    Public WithEvents cboStateOrProvince As System.Windows.Forms.ComboBox
    Public WithEvents cboCountry As System.Windows.Forms.ComboBox
    Public WithEvents txtFilerName1 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressLine1 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressLine2 As System.Windows.Forms.TextBox
    Public WithEvents txtTaxId As System.Windows.Forms.TextBox
    Public WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Public WithEvents txtCity As System.Windows.Forms.TextBox
    Public WithEvents txtOfficeLocationCode As System.Windows.Forms.TextBox
    Public WithEvents txtPhone As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lbPayerName As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lbTaxId As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lbLocation As System.Windows.Forms.Label
    Public WithEvents lbPhone As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboStateOrProvince = New System.Windows.Forms.ComboBox()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.optSSN = New System.Windows.Forms.RadioButton()
        Me.optEIN = New System.Windows.Forms.RadioButton()
        Me.txtFilerName1 = New System.Windows.Forms.TextBox()
        Me.txtAddressLine1 = New System.Windows.Forms.TextBox()
        Me.txtAddressLine2 = New System.Windows.Forms.TextBox()
        Me.txtTaxId = New System.Windows.Forms.TextBox()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtOfficeLocationCode = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbPayerName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbTaxId = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbLocation = New System.Windows.Forms.Label()
        Me.lbPhone = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveAndSetNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbKind = New System.Windows.Forms.Label()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.txtContactEmail = New System.Windows.Forms.TextBox()
        Me.cboKindOfPayer = New System.Windows.Forms.ComboBox()
        Me.cboKindOfEmployer = New System.Windows.Forms.ComboBox()
        Me.lbContactEmail = New System.Windows.Forms.Label()
        Me.lbType = New System.Windows.Forms.Label()
        Me.lbContactName = New System.Windows.Forms.Label()
        Me.splitFilerVsRecipientContactInfo = New System.Windows.Forms.SplitContainer()
        Me.txtContactNumber = New System.Windows.Forms.TextBox()
        Me.lbContactFax = New System.Windows.Forms.Label()
        Me.btStateId = New System.Windows.Forms.Button()
        Me.lbStateId = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lbAccount = New System.Windows.Forms.Label()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.lbRecipientEmail = New System.Windows.Forms.Label()
        Me.splitFilerVsRecipientName = New System.Windows.Forms.SplitContainer()
        Me.txtFilerName2 = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameFirst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbAlternateName = New System.Windows.Forms.Label()
        Me.txtRecipientNameAlternate = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameSuffix = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameLast = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameMiddle = New System.Windows.Forms.TextBox()
        Me.lbRecipientName = New System.Windows.Forms.Label()
        Me.tbProvince = New System.Windows.Forms.TextBox()
        CType(Me.splitFilerVsRecipientContactInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitFilerVsRecipientContactInfo.Panel1.SuspendLayout()
        Me.splitFilerVsRecipientContactInfo.Panel2.SuspendLayout()
        Me.splitFilerVsRecipientContactInfo.SuspendLayout()
        CType(Me.splitFilerVsRecipientName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitFilerVsRecipientName.Panel1.SuspendLayout()
        Me.splitFilerVsRecipientName.Panel2.SuspendLayout()
        Me.splitFilerVsRecipientName.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboStateOrProvince
        '
        Me.cboStateOrProvince.BackColor = System.Drawing.Color.White
        Me.cboStateOrProvince.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStateOrProvince.DropDownWidth = 150
        Me.cboStateOrProvince.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStateOrProvince.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStateOrProvince.Location = New System.Drawing.Point(150, 178)
        Me.cboStateOrProvince.Margin = New System.Windows.Forms.Padding(2)
        Me.cboStateOrProvince.MaxDropDownItems = 15
        Me.cboStateOrProvince.Name = "cboStateOrProvince"
        Me.cboStateOrProvince.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStateOrProvince.Size = New System.Drawing.Size(220, 23)
        Me.cboStateOrProvince.TabIndex = 13
        Me.cboStateOrProvince.Visible = False
        '
        'cboCountry
        '
        Me.cboCountry.BackColor = System.Drawing.Color.White
        Me.cboCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCountry.DropDownWidth = 350
        Me.cboCountry.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboCountry.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCountry.Location = New System.Drawing.Point(150, 152)
        Me.cboCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCountry.MaxDropDownItems = 15
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCountry.Size = New System.Drawing.Size(220, 23)
        Me.cboCountry.TabIndex = 12
        '
        'optSSN
        '
        Me.optSSN.AutoSize = True
        Me.optSSN.BackColor = System.Drawing.Color.Transparent
        Me.optSSN.Checked = True
        Me.optSSN.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSSN.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.optSSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSSN.Location = New System.Drawing.Point(378, 32)
        Me.optSSN.Margin = New System.Windows.Forms.Padding(2)
        Me.optSSN.Name = "optSSN"
        Me.optSSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSSN.Size = New System.Drawing.Size(78, 19)
        Me.optSSN.TabIndex = 53
        Me.optSSN.TabStop = True
        Me.optSSN.Text = "SSN / TIN"
        Me.optSSN.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.optSSN.UseVisualStyleBackColor = False
        '
        'optEIN
        '
        Me.optEIN.AutoSize = True
        Me.optEIN.BackColor = System.Drawing.Color.Transparent
        Me.optEIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEIN.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.optEIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEIN.Location = New System.Drawing.Point(262, 32)
        Me.optEIN.Margin = New System.Windows.Forms.Padding(2)
        Me.optEIN.Name = "optEIN"
        Me.optEIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEIN.Size = New System.Drawing.Size(111, 19)
        Me.optEIN.TabIndex = 52
        Me.optEIN.Text = "Federal Id (EIN)"
        Me.optEIN.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.optEIN.UseVisualStyleBackColor = False
        '
        'txtFilerName1
        '
        Me.txtFilerName1.AcceptsReturn = True
        Me.txtFilerName1.BackColor = System.Drawing.Color.White
        Me.txtFilerName1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerName1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFilerName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerName1.Location = New System.Drawing.Point(145, 3)
        Me.txtFilerName1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFilerName1.MaxLength = 40
        Me.txtFilerName1.Name = "txtFilerName1"
        Me.txtFilerName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerName1.Size = New System.Drawing.Size(285, 14)
        Me.txtFilerName1.TabIndex = 2
        '
        'txtAddressLine1
        '
        Me.txtAddressLine1.AcceptsReturn = True
        Me.txtAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAddressLine1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine1.Location = New System.Drawing.Point(150, 115)
        Me.txtAddressLine1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddressLine1.MaxLength = 40
        Me.txtAddressLine1.Name = "txtAddressLine1"
        Me.txtAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine1.Size = New System.Drawing.Size(285, 14)
        Me.txtAddressLine1.TabIndex = 10
        '
        'txtAddressLine2
        '
        Me.txtAddressLine2.AcceptsReturn = True
        Me.txtAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAddressLine2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine2.Location = New System.Drawing.Point(150, 133)
        Me.txtAddressLine2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddressLine2.MaxLength = 40
        Me.txtAddressLine2.Name = "txtAddressLine2"
        Me.txtAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine2.Size = New System.Drawing.Size(285, 14)
        Me.txtAddressLine2.TabIndex = 11
        '
        'txtTaxId
        '
        Me.txtTaxId.AcceptsReturn = True
        Me.txtTaxId.BackColor = System.Drawing.Color.White
        Me.txtTaxId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaxId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTaxId.ForeColor = System.Drawing.Color.Blue
        Me.txtTaxId.Location = New System.Drawing.Point(150, 34)
        Me.txtTaxId.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTaxId.MaxLength = 11
        Me.txtTaxId.Name = "txtTaxId"
        Me.txtTaxId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxId.Size = New System.Drawing.Size(105, 14)
        Me.txtTaxId.TabIndex = 0
        Me.txtTaxId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPostalCode
        '
        Me.txtPostalCode.AcceptsReturn = True
        Me.txtPostalCode.BackColor = System.Drawing.Color.White
        Me.txtPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPostalCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostalCode.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPostalCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostalCode.Location = New System.Drawing.Point(150, 224)
        Me.txtPostalCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostalCode.Size = New System.Drawing.Size(120, 14)
        Me.txtPostalCode.TabIndex = 16
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.BackColor = System.Drawing.Color.White
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(150, 206)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCity.MaxLength = 29
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(220, 14)
        Me.txtCity.TabIndex = 15
        '
        'txtOfficeLocationCode
        '
        Me.txtOfficeLocationCode.AcceptsReturn = True
        Me.txtOfficeLocationCode.BackColor = System.Drawing.Color.White
        Me.txtOfficeLocationCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOfficeLocationCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOfficeLocationCode.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtOfficeLocationCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOfficeLocationCode.Location = New System.Drawing.Point(145, 39)
        Me.txtOfficeLocationCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOfficeLocationCode.MaxLength = 4
        Me.txtOfficeLocationCode.Name = "txtOfficeLocationCode"
        Me.txtOfficeLocationCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOfficeLocationCode.Size = New System.Drawing.Size(50, 14)
        Me.txtOfficeLocationCode.TabIndex = 4
        '
        'txtPhone
        '
        Me.txtPhone.AcceptsReturn = True
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhone.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Location = New System.Drawing.Point(150, 242)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPhone.MaxLength = 14
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhone.Size = New System.Drawing.Size(120, 14)
        Me.txtPhone.TabIndex = 17
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(13, 132)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(130, 15)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "Address Line 2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(50, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(350, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BOLD fields are REQUIRED fields"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(12, 155)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(130, 15)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Country:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPayerName
        '
        Me.lbPayerName.BackColor = System.Drawing.Color.Transparent
        Me.lbPayerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayerName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPayerName.Location = New System.Drawing.Point(0, 2)
        Me.lbPayerName.Margin = New System.Windows.Forms.Padding(2)
        Me.lbPayerName.Name = "lbPayerName"
        Me.lbPayerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayerName.Size = New System.Drawing.Size(137, 15)
        Me.lbPayerName.TabIndex = 42
        Me.lbPayerName.Text = "Payer/Company Name:"
        Me.lbPayerName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 114)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(130, 15)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Address Line 1:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTaxId
        '
        Me.lbTaxId.BackColor = System.Drawing.Color.Transparent
        Me.lbTaxId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTaxId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTaxId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbTaxId.Location = New System.Drawing.Point(2, 33)
        Me.lbTaxId.Margin = New System.Windows.Forms.Padding(2)
        Me.lbTaxId.Name = "lbTaxId"
        Me.lbTaxId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTaxId.Size = New System.Drawing.Size(140, 15)
        Me.lbTaxId.TabIndex = 37
        Me.lbTaxId.Text = "Payer/Company Tax Id:"
        Me.lbTaxId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Maroon
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(84, 5)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 14)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "State ID:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 205)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(130, 15)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "City:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbLocation
        '
        Me.lbLocation.BackColor = System.Drawing.Color.Transparent
        Me.lbLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbLocation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbLocation.Location = New System.Drawing.Point(0, 38)
        Me.lbLocation.Margin = New System.Windows.Forms.Padding(2)
        Me.lbLocation.Name = "lbLocation"
        Me.lbLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbLocation.Size = New System.Drawing.Size(137, 15)
        Me.lbLocation.TabIndex = 31
        Me.lbLocation.Text = "Location Code:"
        Me.lbLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPhone
        '
        Me.lbPhone.BackColor = System.Drawing.Color.Transparent
        Me.lbPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPhone.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPhone.Location = New System.Drawing.Point(13, 241)
        Me.lbPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.lbPhone.Name = "lbPhone"
        Me.lbPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPhone.Size = New System.Drawing.Size(130, 15)
        Me.lbPhone.TabIndex = 28
        Me.lbPhone.Text = "Phone:"
        Me.lbPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(8, 400)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(65, 25)
        Me.btnHelp.TabIndex = 63
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(385, 400)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSave.Size = New System.Drawing.Size(65, 25)
        Me.btnSave.TabIndex = 67
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnSaveAndSetNew
        '
        Me.btnSaveAndSetNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndSetNew.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveAndSetNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSaveAndSetNew.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSaveAndSetNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSaveAndSetNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAndSetNew.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSaveAndSetNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveAndSetNew.Location = New System.Drawing.Point(251, 400)
        Me.btnSaveAndSetNew.Name = "btnSaveAndSetNew"
        Me.btnSaveAndSetNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSaveAndSetNew.Size = New System.Drawing.Size(127, 25)
        Me.btnSaveAndSetNew.TabIndex = 66
        Me.btnSaveAndSetNew.TabStop = False
        Me.btnSaveAndSetNew.Text = "Save && Add Another"
        Me.btnSaveAndSetNew.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(179, 400)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(65, 25)
        Me.btnCancel.TabIndex = 65
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(80, 400)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(65, 25)
        Me.btnDelete.TabIndex = 64
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 181)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(130, 15)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "State / Province:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 223)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(130, 15)
        Me.Label21.TabIndex = 70
        Me.Label21.Text = "Zip / Postal Code:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbKind
        '
        Me.lbKind.BackColor = System.Drawing.Color.Transparent
        Me.lbKind.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbKind.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbKind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbKind.Location = New System.Drawing.Point(3, 71)
        Me.lbKind.Margin = New System.Windows.Forms.Padding(2)
        Me.lbKind.Name = "lbKind"
        Me.lbKind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbKind.Size = New System.Drawing.Size(120, 15)
        Me.lbKind.TabIndex = 76
        Me.lbKind.Text = "Kind of Employer:"
        Me.lbKind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContactName
        '
        Me.txtContactName.BackColor = System.Drawing.Color.White
        Me.txtContactName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContactName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtContactName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactName.Location = New System.Drawing.Point(130, 96)
        Me.txtContactName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContactName.MaxLength = 40
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactName.Size = New System.Drawing.Size(220, 14)
        Me.txtContactName.TabIndex = 16
        '
        'txtContactEmail
        '
        Me.txtContactEmail.AcceptsReturn = True
        Me.txtContactEmail.BackColor = System.Drawing.Color.White
        Me.txtContactEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContactEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactEmail.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtContactEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactEmail.Location = New System.Drawing.Point(130, 114)
        Me.txtContactEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContactEmail.MaxLength = 40
        Me.txtContactEmail.Name = "txtContactEmail"
        Me.txtContactEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactEmail.Size = New System.Drawing.Size(220, 14)
        Me.txtContactEmail.TabIndex = 17
        '
        'cboKindOfPayer
        '
        Me.cboKindOfPayer.BackColor = System.Drawing.Color.White
        Me.cboKindOfPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboKindOfPayer.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.cboKindOfPayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboKindOfPayer.Location = New System.Drawing.Point(130, 39)
        Me.cboKindOfPayer.Margin = New System.Windows.Forms.Padding(2)
        Me.cboKindOfPayer.Name = "cboKindOfPayer"
        Me.cboKindOfPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboKindOfPayer.Size = New System.Drawing.Size(179, 23)
        Me.cboKindOfPayer.TabIndex = 69
        Me.cboKindOfPayer.TabStop = False
        '
        'cboKindOfEmployer
        '
        Me.cboKindOfEmployer.BackColor = System.Drawing.Color.White
        Me.cboKindOfEmployer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboKindOfEmployer.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.cboKindOfEmployer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboKindOfEmployer.Location = New System.Drawing.Point(130, 67)
        Me.cboKindOfEmployer.Margin = New System.Windows.Forms.Padding(2)
        Me.cboKindOfEmployer.Name = "cboKindOfEmployer"
        Me.cboKindOfEmployer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboKindOfEmployer.Size = New System.Drawing.Size(179, 23)
        Me.cboKindOfEmployer.TabIndex = 70
        Me.cboKindOfEmployer.TabStop = False
        '
        'lbContactEmail
        '
        Me.lbContactEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbContactEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbContactEmail.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbContactEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbContactEmail.Location = New System.Drawing.Point(3, 114)
        Me.lbContactEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.lbContactEmail.Name = "lbContactEmail"
        Me.lbContactEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbContactEmail.Size = New System.Drawing.Size(120, 15)
        Me.lbContactEmail.TabIndex = 75
        Me.lbContactEmail.Text = "Contact Email:"
        Me.lbContactEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbType
        '
        Me.lbType.BackColor = System.Drawing.Color.Transparent
        Me.lbType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbType.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbType.Location = New System.Drawing.Point(3, 43)
        Me.lbType.Margin = New System.Windows.Forms.Padding(2)
        Me.lbType.Name = "lbType"
        Me.lbType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbType.Size = New System.Drawing.Size(120, 15)
        Me.lbType.TabIndex = 74
        Me.lbType.Text = "Kind of Payer:"
        Me.lbType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbContactName
        '
        Me.lbContactName.BackColor = System.Drawing.Color.Transparent
        Me.lbContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbContactName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbContactName.Location = New System.Drawing.Point(2, 95)
        Me.lbContactName.Margin = New System.Windows.Forms.Padding(2)
        Me.lbContactName.Name = "lbContactName"
        Me.lbContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbContactName.Size = New System.Drawing.Size(120, 15)
        Me.lbContactName.TabIndex = 73
        Me.lbContactName.Text = "Contact Name:"
        Me.lbContactName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'splitFilerVsRecipientContactInfo
        '
        Me.splitFilerVsRecipientContactInfo.AllowDrop = True
        Me.splitFilerVsRecipientContactInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitFilerVsRecipientContactInfo.BackColor = System.Drawing.Color.Transparent
        Me.splitFilerVsRecipientContactInfo.Location = New System.Drawing.Point(20, 253)
        Me.splitFilerVsRecipientContactInfo.MinimumSize = New System.Drawing.Size(425, 70)
        Me.splitFilerVsRecipientContactInfo.Name = "splitFilerVsRecipientContactInfo"
        Me.splitFilerVsRecipientContactInfo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitFilerVsRecipientContactInfo.Panel1
        '
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.txtContactNumber)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbContactFax)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbKind)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.cboKindOfPayer)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.txtContactName)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbContactName)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.txtContactEmail)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbType)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbContactEmail)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.cboKindOfEmployer)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.btStateId)
        Me.splitFilerVsRecipientContactInfo.Panel1.Controls.Add(Me.lbStateId)
        '
        'splitFilerVsRecipientContactInfo.Panel2
        '
        Me.splitFilerVsRecipientContactInfo.Panel2.Controls.Add(Me.txtEmail)
        Me.splitFilerVsRecipientContactInfo.Panel2.Controls.Add(Me.lbAccount)
        Me.splitFilerVsRecipientContactInfo.Panel2.Controls.Add(Me.txtAccount)
        Me.splitFilerVsRecipientContactInfo.Panel2.Controls.Add(Me.lbRecipientEmail)
        Me.splitFilerVsRecipientContactInfo.Panel2Collapsed = True
        Me.splitFilerVsRecipientContactInfo.Size = New System.Drawing.Size(425, 135)
        Me.splitFilerVsRecipientContactInfo.SplitterDistance = 52
        Me.splitFilerVsRecipientContactInfo.TabIndex = 17
        '
        'txtContactNumber
        '
        Me.txtContactNumber.AcceptsReturn = True
        Me.txtContactNumber.BackColor = System.Drawing.Color.White
        Me.txtContactNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContactNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactNumber.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtContactNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactNumber.Location = New System.Drawing.Point(335, 27)
        Me.txtContactNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContactNumber.MaxLength = 40
        Me.txtContactNumber.Name = "txtContactNumber"
        Me.txtContactNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactNumber.Size = New System.Drawing.Size(70, 14)
        Me.txtContactNumber.TabIndex = 77
        Me.txtContactNumber.Visible = False
        '
        'lbContactFax
        '
        Me.lbContactFax.AutoSize = True
        Me.lbContactFax.BackColor = System.Drawing.Color.Transparent
        Me.lbContactFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbContactFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbContactFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbContactFax.Location = New System.Drawing.Point(335, 9)
        Me.lbContactFax.Margin = New System.Windows.Forms.Padding(2)
        Me.lbContactFax.Name = "lbContactFax"
        Me.lbContactFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbContactFax.Size = New System.Drawing.Size(68, 14)
        Me.lbContactFax.TabIndex = 78
        Me.lbContactFax.Text = "Fax Number:"
        Me.lbContactFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbContactFax.Visible = False
        '
        'btStateId
        '
        Me.btStateId.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btStateId.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btStateId.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btStateId.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStateId.Location = New System.Drawing.Point(130, 10)
        Me.btStateId.Name = "btStateId"
        Me.btStateId.Size = New System.Drawing.Size(145, 24)
        Me.btStateId.TabIndex = 74
        Me.btStateId.TabStop = False
        Me.btStateId.Text = "State ID"
        Me.btStateId.UseVisualStyleBackColor = False
        '
        'lbStateId
        '
        Me.lbStateId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbStateId.Location = New System.Drawing.Point(3, 14)
        Me.lbStateId.Name = "lbStateId"
        Me.lbStateId.Size = New System.Drawing.Size(120, 15)
        Me.lbStateId.TabIndex = 73
        Me.lbStateId.Text = "State ID:"
        Me.lbStateId.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(130, 8)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(220, 14)
        Me.txtEmail.TabIndex = 18
        '
        'lbAccount
        '
        Me.lbAccount.BackColor = System.Drawing.Color.Transparent
        Me.lbAccount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbAccount.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAccount.Location = New System.Drawing.Point(18, 26)
        Me.lbAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.lbAccount.Name = "lbAccount"
        Me.lbAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAccount.Size = New System.Drawing.Size(105, 15)
        Me.lbAccount.TabIndex = 72
        Me.lbAccount.Text = "Account Number:"
        Me.lbAccount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccount
        '
        Me.txtAccount.AcceptsReturn = True
        Me.txtAccount.BackColor = System.Drawing.Color.White
        Me.txtAccount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAccount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccount.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAccount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccount.Location = New System.Drawing.Point(130, 27)
        Me.txtAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAccount.MaxLength = 20
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccount.Size = New System.Drawing.Size(220, 14)
        Me.txtAccount.TabIndex = 19
        '
        'lbRecipientEmail
        '
        Me.lbRecipientEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbRecipientEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRecipientEmail.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbRecipientEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRecipientEmail.Location = New System.Drawing.Point(50, 7)
        Me.lbRecipientEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.lbRecipientEmail.Name = "lbRecipientEmail"
        Me.lbRecipientEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRecipientEmail.Size = New System.Drawing.Size(73, 14)
        Me.lbRecipientEmail.TabIndex = 30
        Me.lbRecipientEmail.Text = "E-Mail:"
        Me.lbRecipientEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'splitFilerVsRecipientName
        '
        Me.splitFilerVsRecipientName.BackColor = System.Drawing.Color.Transparent
        Me.splitFilerVsRecipientName.Location = New System.Drawing.Point(5, 57)
        Me.splitFilerVsRecipientName.Name = "splitFilerVsRecipientName"
        Me.splitFilerVsRecipientName.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitFilerVsRecipientName.Panel1
        '
        Me.splitFilerVsRecipientName.Panel1.Controls.Add(Me.txtFilerName2)
        Me.splitFilerVsRecipientName.Panel1.Controls.Add(Me.txtFilerName1)
        Me.splitFilerVsRecipientName.Panel1.Controls.Add(Me.lbPayerName)
        Me.splitFilerVsRecipientName.Panel1.Controls.Add(Me.txtOfficeLocationCode)
        Me.splitFilerVsRecipientName.Panel1.Controls.Add(Me.lbLocation)
        '
        'splitFilerVsRecipientName.Panel2
        '
        Me.splitFilerVsRecipientName.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.txtRecipientNameFirst)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.Label2)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.lbAlternateName)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.txtRecipientNameAlternate)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.txtRecipientNameSuffix)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.txtRecipientNameLast)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.txtRecipientNameMiddle)
        Me.splitFilerVsRecipientName.Panel2.Controls.Add(Me.lbRecipientName)
        Me.splitFilerVsRecipientName.Panel2Collapsed = True
        Me.splitFilerVsRecipientName.Size = New System.Drawing.Size(440, 57)
        Me.splitFilerVsRecipientName.SplitterDistance = 25
        Me.splitFilerVsRecipientName.TabIndex = 2
        '
        'txtFilerName2
        '
        Me.txtFilerName2.AcceptsReturn = True
        Me.txtFilerName2.BackColor = System.Drawing.Color.White
        Me.txtFilerName2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerName2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerName2.Location = New System.Drawing.Point(145, 21)
        Me.txtFilerName2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFilerName2.MaxLength = 39
        Me.txtFilerName2.Name = "txtFilerName2"
        Me.txtFilerName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerName2.Size = New System.Drawing.Size(285, 14)
        Me.txtFilerName2.TabIndex = 3
        '
        'txtRecipientNameFirst
        '
        Me.txtRecipientNameFirst.AcceptsReturn = True
        Me.txtRecipientNameFirst.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameFirst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameFirst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameFirst.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientNameFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecipientNameFirst.Location = New System.Drawing.Point(145, 8)
        Me.txtRecipientNameFirst.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRecipientNameFirst.MaxLength = 15
        Me.txtRecipientNameFirst.Name = "txtRecipientNameFirst"
        Me.txtRecipientNameFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameFirst.Size = New System.Drawing.Size(95, 14)
        Me.txtRecipientNameFirst.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.5!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(37, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "(First, Mi, Last, Suffix)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbAlternateName
        '
        Me.lbAlternateName.BackColor = System.Drawing.Color.Transparent
        Me.lbAlternateName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbAlternateName.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbAlternateName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbAlternateName.Location = New System.Drawing.Point(8, 27)
        Me.lbAlternateName.Margin = New System.Windows.Forms.Padding(2)
        Me.lbAlternateName.Name = "lbAlternateName"
        Me.lbAlternateName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAlternateName.Size = New System.Drawing.Size(130, 15)
        Me.lbAlternateName.TabIndex = 45
        Me.lbAlternateName.Text = "Alternate Name:"
        Me.lbAlternateName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRecipientNameAlternate
        '
        Me.txtRecipientNameAlternate.AcceptsReturn = True
        Me.txtRecipientNameAlternate.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameAlternate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameAlternate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameAlternate.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameAlternate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameAlternate.Location = New System.Drawing.Point(145, 28)
        Me.txtRecipientNameAlternate.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRecipientNameAlternate.MaxLength = 39
        Me.txtRecipientNameAlternate.Name = "txtRecipientNameAlternate"
        Me.txtRecipientNameAlternate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameAlternate.Size = New System.Drawing.Size(285, 14)
        Me.txtRecipientNameAlternate.TabIndex = 9
        '
        'txtRecipientNameSuffix
        '
        Me.txtRecipientNameSuffix.AcceptsReturn = True
        Me.txtRecipientNameSuffix.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameSuffix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameSuffix.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientNameSuffix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecipientNameSuffix.Location = New System.Drawing.Point(408, 8)
        Me.txtRecipientNameSuffix.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRecipientNameSuffix.MaxLength = 3
        Me.txtRecipientNameSuffix.Name = "txtRecipientNameSuffix"
        Me.txtRecipientNameSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameSuffix.Size = New System.Drawing.Size(22, 14)
        Me.txtRecipientNameSuffix.TabIndex = 8
        '
        'txtRecipientNameLast
        '
        Me.txtRecipientNameLast.AcceptsReturn = True
        Me.txtRecipientNameLast.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameLast.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameLast.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameLast.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientNameLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecipientNameLast.Location = New System.Drawing.Point(270, 8)
        Me.txtRecipientNameLast.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRecipientNameLast.MaxLength = 20
        Me.txtRecipientNameLast.Name = "txtRecipientNameLast"
        Me.txtRecipientNameLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameLast.Size = New System.Drawing.Size(135, 14)
        Me.txtRecipientNameLast.TabIndex = 7
        '
        'txtRecipientNameMiddle
        '
        Me.txtRecipientNameMiddle.AcceptsReturn = True
        Me.txtRecipientNameMiddle.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameMiddle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameMiddle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameMiddle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientNameMiddle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecipientNameMiddle.Location = New System.Drawing.Point(243, 8)
        Me.txtRecipientNameMiddle.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRecipientNameMiddle.MaxLength = 1
        Me.txtRecipientNameMiddle.Name = "txtRecipientNameMiddle"
        Me.txtRecipientNameMiddle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameMiddle.Size = New System.Drawing.Size(24, 14)
        Me.txtRecipientNameMiddle.TabIndex = 6
        '
        'lbRecipientName
        '
        Me.lbRecipientName.BackColor = System.Drawing.Color.Transparent
        Me.lbRecipientName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRecipientName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRecipientName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRecipientName.Location = New System.Drawing.Point(0, 6)
        Me.lbRecipientName.Margin = New System.Windows.Forms.Padding(2)
        Me.lbRecipientName.Name = "lbRecipientName"
        Me.lbRecipientName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRecipientName.Size = New System.Drawing.Size(40, 14)
        Me.lbRecipientName.TabIndex = 29
        Me.lbRecipientName.Text = "Name"
        Me.lbRecipientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbProvince
        '
        Me.tbProvince.AcceptsReturn = True
        Me.tbProvince.BackColor = System.Drawing.Color.White
        Me.tbProvince.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbProvince.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbProvince.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.tbProvince.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbProvince.Location = New System.Drawing.Point(150, 182)
        Me.tbProvince.Margin = New System.Windows.Forms.Padding(2)
        Me.tbProvince.MaxLength = 29
        Me.tbProvince.Name = "tbProvince"
        Me.tbProvince.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbProvince.Size = New System.Drawing.Size(220, 14)
        Me.tbProvince.TabIndex = 14
        Me.tbProvince.Visible = False
        '
        'Filer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(459, 436)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSaveAndSetNew)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.splitFilerVsRecipientContactInfo)
        Me.Controls.Add(Me.tbProvince)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.optSSN)
        Me.Controls.Add(Me.optEIN)
        Me.Controls.Add(Me.cboStateOrProvince)
        Me.Controls.Add(Me.cboCountry)
        Me.Controls.Add(Me.txtAddressLine1)
        Me.Controls.Add(Me.txtAddressLine2)
        Me.Controls.Add(Me.txtTaxId)
        Me.Controls.Add(Me.txtPostalCode)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbTaxId)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbPhone)
        Me.Controls.Add(Me.splitFilerVsRecipientName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(39, 156)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(475, 475)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(475, 400)
        Me.Name = "Filer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payer/Company"
        Me.splitFilerVsRecipientContactInfo.Panel1.ResumeLayout(False)
        Me.splitFilerVsRecipientContactInfo.Panel1.PerformLayout()
        Me.splitFilerVsRecipientContactInfo.Panel2.ResumeLayout(False)
        Me.splitFilerVsRecipientContactInfo.Panel2.PerformLayout()
        CType(Me.splitFilerVsRecipientContactInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitFilerVsRecipientContactInfo.ResumeLayout(False)
        Me.splitFilerVsRecipientName.Panel1.ResumeLayout(False)
        Me.splitFilerVsRecipientName.Panel1.PerformLayout()
        Me.splitFilerVsRecipientName.Panel2.ResumeLayout(False)
        Me.splitFilerVsRecipientName.Panel2.PerformLayout()
        CType(Me.splitFilerVsRecipientName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitFilerVsRecipientName.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents btnSaveAndSetNew As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents lbKind As System.Windows.Forms.Label
    Public WithEvents txtContactName As System.Windows.Forms.TextBox
    Public WithEvents txtContactEmail As System.Windows.Forms.TextBox
    Public WithEvents cboKindOfPayer As System.Windows.Forms.ComboBox
    Public WithEvents cboKindOfEmployer As System.Windows.Forms.ComboBox
    Public WithEvents lbContactEmail As System.Windows.Forms.Label
    Public WithEvents lbType As System.Windows.Forms.Label
    Public WithEvents lbContactName As System.Windows.Forms.Label
    Friend WithEvents splitFilerVsRecipientContactInfo As System.Windows.Forms.SplitContainer
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents lbRecipientEmail As System.Windows.Forms.Label
    Friend WithEvents splitFilerVsRecipientName As System.Windows.Forms.SplitContainer
    Public WithEvents txtRecipientNameLast As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameMiddle As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameFirst As System.Windows.Forms.TextBox
    Public WithEvents lbRecipientName As System.Windows.Forms.Label
    Public WithEvents txtRecipientNameSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtFilerName2 As System.Windows.Forms.TextBox
    Public WithEvents lbAlternateName As System.Windows.Forms.Label
    Public WithEvents txtRecipientNameAlternate As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtContactNumber As System.Windows.Forms.TextBox
    Public WithEvents lbContactFax As System.Windows.Forms.Label
    Public WithEvents tbProvince As System.Windows.Forms.TextBox
    Public WithEvents lbAccount As System.Windows.Forms.Label
    Public WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents lbStateId As System.Windows.Forms.Label
    Friend WithEvents btStateId As System.Windows.Forms.Button
End Class
