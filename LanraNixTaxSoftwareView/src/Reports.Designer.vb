<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reports
#Disable Warning IDE0044 ' Add readonly modifier
    Inherits System.Windows.Forms.Form
#Enable Warning IDE0044 ' Add readonly modifier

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

    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents txtPersID As Windows.Forms.TextBox
    Public WithEvents txtTIN As Windows.Forms.TextBox
    Public WithEvents txtPayerID As Windows.Forms.TextBox
    Public WithEvents cboSort As Windows.Forms.ComboBox
    Public WithEvents cboReports As Windows.Forms.ComboBox
    Public WithEvents optPayerList As Windows.Forms.RadioButton
    Public WithEvents optTaxList As Windows.Forms.RadioButton
    Public WithEvents Frame1 As Windows.Forms.GroupBox
    Public WithEvents chkW3 As Windows.Forms.CheckBox
    Public WithEvents chk1096 As Windows.Forms.CheckBox
    Public WithEvents Label10 As Windows.Forms.Label
    Public WithEvents Label9 As Windows.Forms.Label
    Public WithEvents Frame2 As Windows.Forms.GroupBox
    Public WithEvents chkTotalForm As Windows.Forms.CheckBox
    Public WithEvents chk5498ESA As Windows.Forms.RadioButton
    Public WithEvents chk99H As Windows.Forms.RadioButton
    Public WithEvents chk99CAP As Windows.Forms.RadioButton
    Public WithEvents chk5498MSA As Windows.Forms.RadioButton
    Public WithEvents chk5498 As Windows.Forms.RadioButton
    Public WithEvents chk1098T As Windows.Forms.RadioButton
    Public WithEvents chk1098E As Windows.Forms.RadioButton
    Public WithEvents chk1098 As Windows.Forms.RadioButton
    Public WithEvents chk99S As Windows.Forms.RadioButton
    Public WithEvents chk99R As Windows.Forms.RadioButton
    Public WithEvents chk99Q As Windows.Forms.RadioButton
    Public WithEvents chk99PATR As Windows.Forms.RadioButton
    Public WithEvents chk99OID As Windows.Forms.RadioButton
    Public WithEvents chk99MSA As Windows.Forms.RadioButton
    Public WithEvents chk99MISC As Windows.Forms.RadioButton
    Public WithEvents chk99LTC As Windows.Forms.RadioButton
    Public WithEvents chk99INT As Windows.Forms.RadioButton
    Public WithEvents chk99G As Windows.Forms.RadioButton
    Public WithEvents chk99DIV As Windows.Forms.RadioButton
    Public WithEvents chk99C As Windows.Forms.RadioButton
    Public WithEvents chk99B As Windows.Forms.RadioButton
    Public WithEvents chk99A As Windows.Forms.RadioButton
    Public WithEvents chkW2G As Windows.Forms.RadioButton
    Public WithEvents chkW2 As Windows.Forms.RadioButton
    Public WithEvents fraTax As Windows.Forms.GroupBox
    Public WithEvents txtPayer As Windows.Forms.TextBox
    Public WithEvents Label5 As Windows.Forms.Label
    Public WithEvents Label4 As Windows.Forms.Label
    Public WithEvents Label3 As Windows.Forms.Label
    Public WithEvents Label2 As Windows.Forms.Label
    Public WithEvents Label1 As Windows.Forms.Label
    Public WithEvents fraCompany As Windows.Forms.GroupBox
    Public WithEvents Image1 As Windows.Forms.PictureBox
    Public WithEvents Label8 As Windows.Forms.Label
    Public WithEvents Label11 As Windows.Forms.Label
    Public WithEvents lblTotalNum As Windows.Forms.Label
    Public WithEvents lblPrintedNum As Windows.Forms.Label
    Public WithEvents lblFiledNum As Windows.Forms.Label
    Public WithEvents lblTotal As Windows.Forms.Label
    Public WithEvents lblPrinted As Windows.Forms.Label
    Public WithEvents lblFiled As Windows.Forms.Label
    Public WithEvents lblMessage As Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Reports))
        Me.cmdPreview = New Button()
        Me.cmdHelp = New Button()
        Me.txtPersID = New TextBox()
        Me.txtTIN = New TextBox()
        Me.txtPayerID = New TextBox()
        Me.cboSort = New ComboBox()
        Me.cboReports = New ComboBox()
        Me.Frame1 = New GroupBox()
        Me.optPayerList = New RadioButton()
        Me.optTaxList = New RadioButton()
        Me.fraTax = New GroupBox()
        Me.Frame2 = New GroupBox()
        Me.chkW3 = New CheckBox()
        Me.chk1096 = New CheckBox()
        Me.Label10 = New Label()
        Me.Label9 = New Label()
        Me.chkTotalForm = New CheckBox()
        Me.chk5498ESA = New RadioButton()
        Me.chk99H = New RadioButton()
        Me.chk99CAP = New RadioButton()
        Me.chk5498MSA = New RadioButton()
        Me.chk5498 = New RadioButton()
        Me.chk1098T = New RadioButton()
        Me.chk1098E = New RadioButton()
        Me.chk1098 = New RadioButton()
        Me.chk99S = New RadioButton()
        Me.chk99R = New RadioButton()
        Me.chk99Q = New RadioButton()
        Me.chk99PATR = New RadioButton()
        Me.chk99OID = New RadioButton()
        Me.chk99MSA = New RadioButton()
        Me.chk99MISC = New RadioButton()
        Me.chk99LTC = New RadioButton()
        Me.chk99INT = New RadioButton()
        Me.chk99G = New RadioButton()
        Me.chk99DIV = New RadioButton()
        Me.chk99C = New RadioButton()
        Me.chk99B = New RadioButton()
        Me.chk99A = New RadioButton()
        Me.chkW2G = New RadioButton()
        Me.chkW2 = New RadioButton()
        Me.fraCompany = New GroupBox()
        Me.txtPayer = New TextBox()
        Me.Label5 = New Label()
        Me.Label4 = New Label()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.Image1 = New PictureBox()
        Me.Label8 = New Label()
        Me.Label11 = New Label()
        Me.lblTotalNum = New Label()
        Me.lblPrintedNum = New Label()
        Me.lblFiledNum = New Label()
        Me.lblTotal = New Label()
        Me.lblPrinted = New Label()
        Me.lblFiled = New Label()
        Me.lblMessage = New Label()
        Me.cmdClose = New Button()
        Me.pnlPayer = New Panel()
        Me.cboPayer = New ComboBox()
        Me.lbPayer = New Label()
        Me.pnlRecipient = New Panel()
        Me.cboRecipient = New ComboBox()
        Me.lbRecipients = New Label()
        Me.pnlTaxForm = New Panel()
        Me.cboTaxForms = New ComboBox()
        Me.lbTaxForm = New Label()
        Me.Frame1.SuspendLayout()
        Me.fraTax.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        CType(Me.Image1, ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPayer.SuspendLayout()
        Me.pnlRecipient.SuspendLayout()
        Me.pnlTaxForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdPreview.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.Location = New System.Drawing.Point(108, 332)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(80, 27)
        Me.cmdPreview.TabIndex = 4
        Me.cmdPreview.Text = "View / Print"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(12, 332)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(80, 27)
        Me.cmdHelp.TabIndex = 3
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'txtPersID
        '
        Me.txtPersID.AcceptsReturn = True
        Me.txtPersID.BackColor = System.Drawing.SystemColors.Window
        Me.txtPersID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPersID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPersID.Location = New System.Drawing.Point(528, 143)
        Me.txtPersID.MaxLength = 0
        Me.txtPersID.Name = "txtPersID"
        Me.txtPersID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPersID.Size = New System.Drawing.Size(73, 20)
        Me.txtPersID.TabIndex = 67
        Me.txtPersID.TabStop = False
        '
        'txtTIN
        '
        Me.txtTIN.AcceptsReturn = True
        Me.txtTIN.BackColor = System.Drawing.SystemColors.Window
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTIN.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTIN.Location = New System.Drawing.Point(528, 119)
        Me.txtTIN.MaxLength = 0
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTIN.Size = New System.Drawing.Size(113, 20)
        Me.txtTIN.TabIndex = 66
        Me.txtTIN.TabStop = False
        '
        'txtPayerID
        '
        Me.txtPayerID.AcceptsReturn = True
        Me.txtPayerID.BackColor = System.Drawing.Color.White
        Me.txtPayerID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayerID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayerID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayerID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayerID.Location = New System.Drawing.Point(688, 152)
        Me.txtPayerID.MaxLength = 0
        Me.txtPayerID.Name = "txtPayerID"
        Me.txtPayerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayerID.Size = New System.Drawing.Size(33, 13)
        Me.txtPayerID.TabIndex = 63
        Me.txtPayerID.Text = "-1"
        Me.txtPayerID.Visible = False
        '
        'cboSort
        '
        Me.cboSort.BackColor = System.Drawing.Color.White
        Me.cboSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSort.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cboSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSort.Location = New System.Drawing.Point(16, 290)
        Me.cboSort.Name = "cboSort"
        Me.cboSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSort.Size = New System.Drawing.Size(175, 23)
        Me.cboSort.TabIndex = 61
        Me.cboSort.Text = "Select Sort Option"
        '
        'cboReports
        '
        Me.cboReports.BackColor = System.Drawing.SystemColors.Window
        Me.cboReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReports.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cboReports.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReports.Location = New System.Drawing.Point(16, 38)
        Me.cboReports.Name = "cboReports"
        Me.cboReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReports.Size = New System.Drawing.Size(257, 23)
        Me.cboReports.TabIndex = 56
        Me.cboReports.Text = "Select Report"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Frame1.Controls.Add(Me.optPayerList)
        Me.Frame1.Controls.Add(Me.optTaxList)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(528, 232)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(193, 57)
        Me.Frame1.TabIndex = 48
        Me.Frame1.TabStop = False
        '
        'optPayerList
        '
        Me.optPayerList.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.optPayerList.Checked = True
        Me.optPayerList.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPayerList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPayerList.ForeColor = System.Drawing.Color.Red
        Me.optPayerList.Location = New System.Drawing.Point(16, 15)
        Me.optPayerList.Name = "optPayerList"
        Me.optPayerList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPayerList.Size = New System.Drawing.Size(147, 17)
        Me.optPayerList.TabIndex = 50
        Me.optPayerList.TabStop = True
        Me.optPayerList.Text = "Payer/Payee Reports"
        Me.optPayerList.UseVisualStyleBackColor = False
        '
        'optTaxList
        '
        Me.optTaxList.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.optTaxList.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTaxList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTaxList.ForeColor = System.Drawing.Color.Red
        Me.optTaxList.Location = New System.Drawing.Point(16, 32)
        Me.optTaxList.Name = "optTaxList"
        Me.optTaxList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTaxList.Size = New System.Drawing.Size(167, 17)
        Me.optTaxList.TabIndex = 49
        Me.optTaxList.TabStop = True
        Me.optTaxList.Text = "Summary && Total Reports"
        Me.optTaxList.UseVisualStyleBackColor = False
        '
        'fraTax
        '
        Me.fraTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.fraTax.Controls.Add(Me.Frame2)
        Me.fraTax.Controls.Add(Me.chkTotalForm)
        Me.fraTax.Controls.Add(Me.chk5498ESA)
        Me.fraTax.Controls.Add(Me.chk99H)
        Me.fraTax.Controls.Add(Me.chk99CAP)
        Me.fraTax.Controls.Add(Me.chk5498MSA)
        Me.fraTax.Controls.Add(Me.chk5498)
        Me.fraTax.Controls.Add(Me.chk1098T)
        Me.fraTax.Controls.Add(Me.chk1098E)
        Me.fraTax.Controls.Add(Me.chk1098)
        Me.fraTax.Controls.Add(Me.chk99S)
        Me.fraTax.Controls.Add(Me.chk99R)
        Me.fraTax.Controls.Add(Me.chk99Q)
        Me.fraTax.Controls.Add(Me.chk99PATR)
        Me.fraTax.Controls.Add(Me.chk99OID)
        Me.fraTax.Controls.Add(Me.chk99MSA)
        Me.fraTax.Controls.Add(Me.chk99MISC)
        Me.fraTax.Controls.Add(Me.chk99LTC)
        Me.fraTax.Controls.Add(Me.chk99INT)
        Me.fraTax.Controls.Add(Me.chk99G)
        Me.fraTax.Controls.Add(Me.chk99DIV)
        Me.fraTax.Controls.Add(Me.chk99C)
        Me.fraTax.Controls.Add(Me.chk99B)
        Me.fraTax.Controls.Add(Me.chk99A)
        Me.fraTax.Controls.Add(Me.chkW2G)
        Me.fraTax.Controls.Add(Me.chkW2)
        Me.fraTax.Enabled = False
        Me.fraTax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTax.Location = New System.Drawing.Point(352, 296)
        Me.fraTax.Name = "fraTax"
        Me.fraTax.Padding = New Padding(0)
        Me.fraTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTax.Size = New System.Drawing.Size(369, 258)
        Me.fraTax.TabIndex = 22
        Me.fraTax.TabStop = False
        Me.fraTax.Text = "Select Form to Run Summary Reports"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Frame2.Controls.Add(Me.chkW3)
        Me.Frame2.Controls.Add(Me.chk1096)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.Blue
        Me.Frame2.Location = New System.Drawing.Point(12, 190)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(345, 60)
        Me.Frame2.TabIndex = 51
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Select Tax Form above to Run Total Reports"
        '
        'chkW3
        '
        Me.chkW3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chkW3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkW3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkW3.ForeColor = System.Drawing.Color.Red
        Me.chkW3.Location = New System.Drawing.Point(31, 20)
        Me.chkW3.Name = "chkW3"
        Me.chkW3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkW3.Size = New System.Drawing.Size(17, 21)
        Me.chkW3.TabIndex = 53
        Me.chkW3.UseVisualStyleBackColor = False
        '
        'chk1096
        '
        Me.chk1096.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk1096.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk1096.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1096.ForeColor = System.Drawing.Color.Red
        Me.chk1096.Location = New System.Drawing.Point(194, 20)
        Me.chk1096.Name = "chk1096"
        Me.chk1096.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk1096.Size = New System.Drawing.Size(16, 21)
        Me.chk1096.TabIndex = 52
        Me.chk1096.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(214, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 28)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Totals Report for 1099s/1098s"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(52, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(89, 28)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Totals Report for W-2s"
        '
        'chkTotalForm
        '
        Me.chkTotalForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTotalForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTotalForm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTotalForm.ForeColor = System.Drawing.Color.Red
        Me.chkTotalForm.Location = New System.Drawing.Point(152, 304)
        Me.chkTotalForm.Name = "chkTotalForm"
        Me.chkTotalForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTotalForm.Size = New System.Drawing.Size(196, 13)
        Me.chkTotalForm.TabIndex = 47
        Me.chkTotalForm.Text = "Total of tax forms"
        Me.chkTotalForm.UseVisualStyleBackColor = False
        '
        'chk5498ESA
        '
        Me.chk5498ESA.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk5498ESA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk5498ESA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5498ESA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk5498ESA.Location = New System.Drawing.Point(264, 122)
        Me.chk5498ESA.Name = "chk5498ESA"
        Me.chk5498ESA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk5498ESA.Size = New System.Drawing.Size(89, 14)
        Me.chk5498ESA.TabIndex = 45
        Me.chk5498ESA.TabStop = True
        Me.chk5498ESA.Text = " 5498-ESA"
        Me.chk5498ESA.UseVisualStyleBackColor = False
        '
        'chk99H
        '
        Me.chk99H.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99H.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99H.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99H.Location = New System.Drawing.Point(400, 152)
        Me.chk99H.Name = "chk99H"
        Me.chk99H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99H.Size = New System.Drawing.Size(81, 14)
        Me.chk99H.TabIndex = 31
        Me.chk99H.TabStop = True
        Me.chk99H.Text = " 1099-H"
        Me.chk99H.UseVisualStyleBackColor = False
        '
        'chk99CAP
        '
        Me.chk99CAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99CAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99CAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99CAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99CAP.Location = New System.Drawing.Point(16, 122)
        Me.chk99CAP.Name = "chk99CAP"
        Me.chk99CAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99CAP.Size = New System.Drawing.Size(89, 14)
        Me.chk99CAP.TabIndex = 28
        Me.chk99CAP.TabStop = True
        Me.chk99CAP.Text = " 1099-CAP"
        Me.chk99CAP.UseVisualStyleBackColor = False
        '
        'chk5498MSA
        '
        Me.chk5498MSA.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk5498MSA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk5498MSA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5498MSA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk5498MSA.Location = New System.Drawing.Point(264, 142)
        Me.chk5498MSA.Name = "chk5498MSA"
        Me.chk5498MSA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk5498MSA.Size = New System.Drawing.Size(89, 14)
        Me.chk5498MSA.TabIndex = 46
        Me.chk5498MSA.Text = " 5498-SA"
        Me.chk5498MSA.UseVisualStyleBackColor = False
        '
        'chk5498
        '
        Me.chk5498.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk5498.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk5498.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5498.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk5498.Location = New System.Drawing.Point(264, 102)
        Me.chk5498.Name = "chk5498"
        Me.chk5498.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk5498.Size = New System.Drawing.Size(89, 14)
        Me.chk5498.TabIndex = 44
        Me.chk5498.TabStop = True
        Me.chk5498.Text = " 5498"
        Me.chk5498.UseVisualStyleBackColor = False
        '
        'chk1098T
        '
        Me.chk1098T.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk1098T.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk1098T.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1098T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk1098T.Location = New System.Drawing.Point(264, 82)
        Me.chk1098T.Name = "chk1098T"
        Me.chk1098T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk1098T.Size = New System.Drawing.Size(89, 14)
        Me.chk1098T.TabIndex = 43
        Me.chk1098T.TabStop = True
        Me.chk1098T.Text = " 1098-T"
        Me.chk1098T.UseVisualStyleBackColor = False
        '
        'chk1098E
        '
        Me.chk1098E.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk1098E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk1098E.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1098E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk1098E.Location = New System.Drawing.Point(264, 62)
        Me.chk1098E.Name = "chk1098E"
        Me.chk1098E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk1098E.Size = New System.Drawing.Size(89, 14)
        Me.chk1098E.TabIndex = 42
        Me.chk1098E.TabStop = True
        Me.chk1098E.Text = " 1098-E"
        Me.chk1098E.UseVisualStyleBackColor = False
        '
        'chk1098
        '
        Me.chk1098.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk1098.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk1098.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1098.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk1098.Location = New System.Drawing.Point(264, 42)
        Me.chk1098.Name = "chk1098"
        Me.chk1098.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk1098.Size = New System.Drawing.Size(89, 14)
        Me.chk1098.TabIndex = 41
        Me.chk1098.TabStop = True
        Me.chk1098.Text = " 1098"
        Me.chk1098.UseVisualStyleBackColor = False
        '
        'chk99S
        '
        Me.chk99S.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99S.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99S.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99S.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99S.Location = New System.Drawing.Point(136, 162)
        Me.chk99S.Name = "chk99S"
        Me.chk99S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99S.Size = New System.Drawing.Size(89, 14)
        Me.chk99S.TabIndex = 39
        Me.chk99S.TabStop = True
        Me.chk99S.Text = " 1099-S"
        Me.chk99S.UseVisualStyleBackColor = False
        '
        'chk99R
        '
        Me.chk99R.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99R.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99R.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99R.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99R.Location = New System.Drawing.Point(136, 142)
        Me.chk99R.Name = "chk99R"
        Me.chk99R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99R.Size = New System.Drawing.Size(89, 14)
        Me.chk99R.TabIndex = 38
        Me.chk99R.TabStop = True
        Me.chk99R.Text = " 1099-R"
        Me.chk99R.UseVisualStyleBackColor = False
        '
        'chk99Q
        '
        Me.chk99Q.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99Q.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99Q.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99Q.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99Q.Location = New System.Drawing.Point(136, 122)
        Me.chk99Q.Name = "chk99Q"
        Me.chk99Q.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99Q.Size = New System.Drawing.Size(89, 14)
        Me.chk99Q.TabIndex = 37
        Me.chk99Q.TabStop = True
        Me.chk99Q.Text = " 1099-Q"
        Me.chk99Q.UseVisualStyleBackColor = False
        '
        'chk99PATR
        '
        Me.chk99PATR.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99PATR.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99PATR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99PATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99PATR.Location = New System.Drawing.Point(136, 102)
        Me.chk99PATR.Name = "chk99PATR"
        Me.chk99PATR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99PATR.Size = New System.Drawing.Size(92, 14)
        Me.chk99PATR.TabIndex = 36
        Me.chk99PATR.TabStop = True
        Me.chk99PATR.Text = " 1099-PATR"
        Me.chk99PATR.UseVisualStyleBackColor = False
        '
        'chk99OID
        '
        Me.chk99OID.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99OID.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99OID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99OID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99OID.Location = New System.Drawing.Point(136, 82)
        Me.chk99OID.Name = "chk99OID"
        Me.chk99OID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99OID.Size = New System.Drawing.Size(89, 14)
        Me.chk99OID.TabIndex = 35
        Me.chk99OID.TabStop = True
        Me.chk99OID.Text = " 1099-OID"
        Me.chk99OID.UseVisualStyleBackColor = False
        '
        'chk99MSA
        '
        Me.chk99MSA.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99MSA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99MSA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99MSA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99MSA.Location = New System.Drawing.Point(264, 22)
        Me.chk99MSA.Name = "chk99MSA"
        Me.chk99MSA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99MSA.Size = New System.Drawing.Size(89, 14)
        Me.chk99MSA.TabIndex = 40
        Me.chk99MSA.Text = " 1099-SA"
        Me.chk99MSA.UseVisualStyleBackColor = False
        '
        'chk99MISC
        '
        Me.chk99MISC.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99MISC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99MISC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99MISC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99MISC.Location = New System.Drawing.Point(136, 62)
        Me.chk99MISC.Name = "chk99MISC"
        Me.chk99MISC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99MISC.Size = New System.Drawing.Size(89, 14)
        Me.chk99MISC.TabIndex = 34
        Me.chk99MISC.TabStop = True
        Me.chk99MISC.Text = " 1099-MISC"
        Me.chk99MISC.UseVisualStyleBackColor = False
        '
        'chk99LTC
        '
        Me.chk99LTC.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99LTC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99LTC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99LTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99LTC.Location = New System.Drawing.Point(136, 42)
        Me.chk99LTC.Name = "chk99LTC"
        Me.chk99LTC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99LTC.Size = New System.Drawing.Size(89, 14)
        Me.chk99LTC.TabIndex = 33
        Me.chk99LTC.TabStop = True
        Me.chk99LTC.Text = " 1099-LTC"
        Me.chk99LTC.UseVisualStyleBackColor = False
        '
        'chk99INT
        '
        Me.chk99INT.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99INT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99INT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99INT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99INT.Location = New System.Drawing.Point(136, 22)
        Me.chk99INT.Name = "chk99INT"
        Me.chk99INT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99INT.Size = New System.Drawing.Size(89, 14)
        Me.chk99INT.TabIndex = 32
        Me.chk99INT.TabStop = True
        Me.chk99INT.Text = " 1099-INT"
        Me.chk99INT.UseVisualStyleBackColor = False
        '
        'chk99G
        '
        Me.chk99G.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99G.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99G.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99G.Location = New System.Drawing.Point(16, 162)
        Me.chk99G.Name = "chk99G"
        Me.chk99G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99G.Size = New System.Drawing.Size(89, 14)
        Me.chk99G.TabIndex = 30
        Me.chk99G.TabStop = True
        Me.chk99G.Text = " 1099-G"
        Me.chk99G.UseVisualStyleBackColor = False
        '
        'chk99DIV
        '
        Me.chk99DIV.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99DIV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99DIV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99DIV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99DIV.Location = New System.Drawing.Point(16, 142)
        Me.chk99DIV.Name = "chk99DIV"
        Me.chk99DIV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99DIV.Size = New System.Drawing.Size(89, 14)
        Me.chk99DIV.TabIndex = 29
        Me.chk99DIV.TabStop = True
        Me.chk99DIV.Text = " 1099-DIV"
        Me.chk99DIV.UseVisualStyleBackColor = False
        '
        'chk99C
        '
        Me.chk99C.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99C.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99C.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99C.Location = New System.Drawing.Point(16, 102)
        Me.chk99C.Name = "chk99C"
        Me.chk99C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99C.Size = New System.Drawing.Size(89, 14)
        Me.chk99C.TabIndex = 27
        Me.chk99C.TabStop = True
        Me.chk99C.Text = " 1099-C"
        Me.chk99C.UseVisualStyleBackColor = False
        '
        'chk99B
        '
        Me.chk99B.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99B.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99B.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99B.Location = New System.Drawing.Point(16, 82)
        Me.chk99B.Name = "chk99B"
        Me.chk99B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99B.Size = New System.Drawing.Size(89, 14)
        Me.chk99B.TabIndex = 26
        Me.chk99B.TabStop = True
        Me.chk99B.Text = " 1099-B"
        Me.chk99B.UseVisualStyleBackColor = False
        '
        'chk99A
        '
        Me.chk99A.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chk99A.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk99A.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk99A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk99A.Location = New System.Drawing.Point(16, 62)
        Me.chk99A.Name = "chk99A"
        Me.chk99A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk99A.Size = New System.Drawing.Size(89, 14)
        Me.chk99A.TabIndex = 25
        Me.chk99A.TabStop = True
        Me.chk99A.Text = " 1099-A"
        Me.chk99A.UseVisualStyleBackColor = False
        '
        'chkW2G
        '
        Me.chkW2G.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chkW2G.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkW2G.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkW2G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkW2G.Location = New System.Drawing.Point(16, 42)
        Me.chkW2G.Name = "chkW2G"
        Me.chkW2G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkW2G.Size = New System.Drawing.Size(89, 14)
        Me.chkW2G.TabIndex = 24
        Me.chkW2G.TabStop = True
        Me.chkW2G.Text = " W-2G"
        Me.chkW2G.UseVisualStyleBackColor = False
        '
        'chkW2
        '
        Me.chkW2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.chkW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkW2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkW2.Location = New System.Drawing.Point(16, 22)
        Me.chkW2.Name = "chkW2"
        Me.chkW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkW2.Size = New System.Drawing.Size(89, 14)
        Me.chkW2.TabIndex = 23
        Me.chkW2.TabStop = True
        Me.chkW2.Text = " W-2"
        Me.chkW2.UseVisualStyleBackColor = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.fraCompany.Controls.Add(Me.txtPayer)
        Me.fraCompany.Controls.Add(Me.Label5)
        Me.fraCompany.Controls.Add(Me.Label4)
        Me.fraCompany.Controls.Add(Me.Label3)
        Me.fraCompany.Controls.Add(Me.Label2)
        Me.fraCompany.Controls.Add(Me.Label1)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(528, 176)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.Padding = New Padding(0)
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(209, 49)
        Me.fraCompany.TabIndex = 6
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Companies (Payers)"
        '
        'txtPayer
        '
        Me.txtPayer.AcceptsReturn = True
        Me.txtPayer.BackColor = System.Drawing.Color.White
        Me.txtPayer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayer.Location = New System.Drawing.Point(10, 20)
        Me.txtPayer.MaxLength = 0
        Me.txtPayer.Name = "txtPayer"
        Me.txtPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayer.Size = New System.Drawing.Size(173, 13)
        Me.txtPayer.TabIndex = 2
        Me.txtPayer.Text = "ALL"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 14)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Contact name"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(98, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "/ Fax"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(32, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 14)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Telephone"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Address"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(64, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 14)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Federal ID (or SSN)"
        Me.Label1.Visible = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(720, 24)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 69
        Me.Image1.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(160, 15)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Sort Report by"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(15, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(169, 15)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Select Report to Run"
        '
        'lblTotalNum
        '
        Me.lblTotalNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblTotalNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalNum.Location = New System.Drawing.Point(536, 48)
        Me.lblTotalNum.Name = "lblTotalNum"
        Me.lblTotalNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalNum.Size = New System.Drawing.Size(33, 13)
        Me.lblTotalNum.TabIndex = 21
        Me.lblTotalNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrintedNum
        '
        Me.lblPrintedNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblPrintedNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrintedNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintedNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrintedNum.Location = New System.Drawing.Point(536, 32)
        Me.lblPrintedNum.Name = "lblPrintedNum"
        Me.lblPrintedNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrintedNum.Size = New System.Drawing.Size(33, 13)
        Me.lblPrintedNum.TabIndex = 20
        Me.lblPrintedNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFiledNum
        '
        Me.lblFiledNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblFiledNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFiledNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiledNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFiledNum.Location = New System.Drawing.Point(536, 17)
        Me.lblFiledNum.Name = "lblFiledNum"
        Me.lblFiledNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFiledNum.Size = New System.Drawing.Size(33, 13)
        Me.lblFiledNum.TabIndex = 1
        Me.lblFiledNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Location = New System.Drawing.Point(584, 48)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal.Size = New System.Drawing.Size(121, 13)
        Me.lblTotal.TabIndex = 19
        '
        'lblPrinted
        '
        Me.lblPrinted.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblPrinted.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrinted.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinted.ForeColor = System.Drawing.Color.Red
        Me.lblPrinted.Location = New System.Drawing.Point(584, 32)
        Me.lblPrinted.Name = "lblPrinted"
        Me.lblPrinted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrinted.Size = New System.Drawing.Size(121, 13)
        Me.lblPrinted.TabIndex = 18
        '
        'lblFiled
        '
        Me.lblFiled.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblFiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFiled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiled.ForeColor = System.Drawing.Color.Red
        Me.lblFiled.Location = New System.Drawing.Point(584, 17)
        Me.lblFiled.Name = "lblFiled"
        Me.lblFiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFiled.Size = New System.Drawing.Size(121, 13)
        Me.lblFiled.TabIndex = 17
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Times New Roman", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Blue
        Me.lblMessage.Location = New System.Drawing.Point(536, 80)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(187, 14)
        Me.lblMessage.TabIndex = 16
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(205, 332)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(80, 27)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'pnlPayer
        '
        Me.pnlPayer.Controls.Add(Me.cboPayer)
        Me.pnlPayer.Controls.Add(Me.lbPayer)
        Me.pnlPayer.Location = New System.Drawing.Point(10, 70)
        Me.pnlPayer.Name = "pnlPayer"
        Me.pnlPayer.Size = New System.Drawing.Size(277, 58)
        Me.pnlPayer.TabIndex = 70
        '
        'cboPayer
        '
        Me.cboPayer.BackColor = System.Drawing.Color.White
        Me.cboPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayer.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cboPayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayer.Location = New System.Drawing.Point(10, 29)
        Me.cboPayer.MaxDropDownItems = 15
        Me.cboPayer.Name = "cboPayer"
        Me.cboPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayer.Size = New System.Drawing.Size(257, 23)
        Me.cboPayer.TabIndex = 59
        Me.cboPayer.TabStop = False
        Me.cboPayer.Text = "Select Payer"
        '
        'lbPayer
        '
        Me.lbPayer.BackColor = System.Drawing.Color.Transparent
        Me.lbPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPayer.Location = New System.Drawing.Point(8, 8)
        Me.lbPayer.Name = "lbPayer"
        Me.lbPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayer.Size = New System.Drawing.Size(169, 15)
        Me.lbPayer.TabIndex = 60
        Me.lbPayer.Text = "Select Payer (Company)"
        '
        'pnlRecipient
        '
        Me.pnlRecipient.Controls.Add(Me.cboRecipient)
        Me.pnlRecipient.Controls.Add(Me.lbRecipients)
        Me.pnlRecipient.Location = New System.Drawing.Point(10, 135)
        Me.pnlRecipient.Name = "pnlRecipient"
        Me.pnlRecipient.Size = New System.Drawing.Size(277, 58)
        Me.pnlRecipient.TabIndex = 71
        '
        'cboRecipient
        '
        Me.cboRecipient.BackColor = System.Drawing.Color.White
        Me.cboRecipient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRecipient.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cboRecipient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRecipient.Location = New System.Drawing.Point(10, 29)
        Me.cboRecipient.MaxDropDownItems = 15
        Me.cboRecipient.Name = "cboRecipient"
        Me.cboRecipient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRecipient.Size = New System.Drawing.Size(257, 23)
        Me.cboRecipient.TabIndex = 62
        Me.cboRecipient.TabStop = False
        Me.cboRecipient.Text = "Select Recipient(s)"
        '
        'lbRecipients
        '
        Me.lbRecipients.BackColor = System.Drawing.Color.Transparent
        Me.lbRecipients.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRecipients.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRecipients.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRecipients.Location = New System.Drawing.Point(8, 8)
        Me.lbRecipients.Name = "lbRecipients"
        Me.lbRecipients.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRecipients.Size = New System.Drawing.Size(169, 15)
        Me.lbRecipients.TabIndex = 61
        Me.lbRecipients.Text = "Select Recipient (Payee)"
        '
        'pnlTaxForm
        '
        Me.pnlTaxForm.Controls.Add(Me.cboTaxForms)
        Me.pnlTaxForm.Controls.Add(Me.lbTaxForm)
        Me.pnlTaxForm.Location = New System.Drawing.Point(10, 200)
        Me.pnlTaxForm.Name = "pnlTaxForm"
        Me.pnlTaxForm.Size = New System.Drawing.Size(277, 58)
        Me.pnlTaxForm.TabIndex = 72
        '
        'cboTaxForms
        '
        Me.cboTaxForms.BackColor = System.Drawing.Color.White
        Me.cboTaxForms.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTaxForms.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTaxForms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTaxForms.Location = New System.Drawing.Point(10, 29)
        Me.cboTaxForms.MaxDropDownItems = 15
        Me.cboTaxForms.Name = "cboTaxForms"
        Me.cboTaxForms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTaxForms.Size = New System.Drawing.Size(170, 23)
        Me.cboTaxForms.TabIndex = 67
        Me.cboTaxForms.TabStop = False
        Me.cboTaxForms.Text = "Select Form"
        '
        'lbTaxForm
        '
        Me.lbTaxForm.BackColor = System.Drawing.Color.Transparent
        Me.lbTaxForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTaxForm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTaxForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbTaxForm.Location = New System.Drawing.Point(8, 8)
        Me.lbTaxForm.Name = "lbTaxForm"
        Me.lbTaxForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTaxForm.Size = New System.Drawing.Size(260, 15)
        Me.lbTaxForm.TabIndex = 66
        Me.lbTaxForm.Text = "Select Form to Run Summary or Totals Report"
        '
        'Reports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(299, 371)
        Me.Controls.Add(Me.pnlTaxForm)
        Me.Controls.Add(Me.pnlRecipient)
        Me.Controls.Add(Me.pnlPayer)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.txtPersID)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.txtPayerID)
        Me.Controls.Add(Me.cboSort)
        Me.Controls.Add(Me.cboReports)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraTax)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblTotalNum)
        Me.Controls.Add(Me.lblPrintedNum)
        Me.Controls.Add(Me.lblFiledNum)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblPrinted)
        Me.Controls.Add(Me.lblFiled)
        Me.Controls.Add(Me.lblMessage)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(315, 410)
        Me.MinimizeBox = False
        Me.Name = "Reports"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payers & Recipients Reports"
        Me.Frame1.ResumeLayout(False)
        Me.fraTax.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        Me.fraCompany.PerformLayout()
        CType(Me.Image1, ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPayer.ResumeLayout(False)
        Me.pnlRecipient.ResumeLayout(False)
        Me.pnlTaxForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents pnlPayer As System.Windows.Forms.Panel
    Public WithEvents cboPayer As System.Windows.Forms.ComboBox
    Public WithEvents lbPayer As System.Windows.Forms.Label
    Friend WithEvents pnlRecipient As System.Windows.Forms.Panel
    Public WithEvents cboRecipient As System.Windows.Forms.ComboBox
    Public WithEvents lbRecipients As System.Windows.Forms.Label
    Friend WithEvents pnlTaxForm As System.Windows.Forms.Panel
    Public WithEvents cboTaxForms As System.Windows.Forms.ComboBox
    Public WithEvents lbTaxForm As System.Windows.Forms.Label
End Class
