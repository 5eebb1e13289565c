<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RollOverData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdOpen As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents txtTo As System.Windows.Forms.TextBox
	Public MainCommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents txtCompID As System.Windows.Forms.TextBox
	Public WithEvents txtCompanyTaxID As System.Windows.Forms.TextBox
	Public WithEvents txtCompanyID As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdImport As System.Windows.Forms.Button
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents optAllCompanies As System.Windows.Forms.RadioButton
    Public WithEvents txtPath As System.Windows.Forms.TextBox
    Public WithEvents optSingleCompany As System.Windows.Forms.RadioButton
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents lstCompanies As System.Windows.Forms.ListBox
    Public WithEvents lblDatabase As System.Windows.Forms.Label
    Public WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents picImport_0 As System.Windows.Forms.Panel
    Public WithEvents cmdDone As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblTotalPayees As System.Windows.Forms.Label
    Public WithEvents lblTotalPayers As System.Windows.Forms.Label
    Public WithEvents lblHeader As System.Windows.Forms.Label
    Public WithEvents picImport_1 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.MainCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.txtCompID = New System.Windows.Forms.TextBox()
        Me.txtCompanyTaxID = New System.Windows.Forms.TextBox()
        Me.txtCompanyID = New System.Windows.Forms.TextBox()
        Me.picImport_0 = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.optAllCompanies = New System.Windows.Forms.RadioButton()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.optSingleCompany = New System.Windows.Forms.RadioButton()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.picImport_1 = New System.Windows.Forms.Panel()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotalPayees = New System.Windows.Forms.Label()
        Me.lblTotalPayers = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.dgvPayers = New System.Windows.Forms.DataGridView()
        Me.dgvRecipients = New System.Windows.Forms.DataGridView()
        Me.dgvEfile = New System.Windows.Forms.DataGridView()
        Me.picImport_0.SuspendLayout()
        Me.picImport_1.SuspendLayout()
        CType(Me.dgvPayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOpen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Location = New System.Drawing.Point(264, 536)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(73, 25)
        Me.cmdOpen.TabIndex = 24
        Me.cmdOpen.TabStop = False
        Me.cmdOpen.Text = "Open"
        Me.cmdOpen.UseVisualStyleBackColor = False
        Me.cmdOpen.Visible = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(96, 488)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(137, 20)
        Me.Text1.TabIndex = 6
        Me.Text1.Text = "Text1"
        '
        'txtTo
        '
        Me.txtTo.AcceptsReturn = True
        Me.txtTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo.Location = New System.Drawing.Point(96, 464)
        Me.txtTo.MaxLength = 0
        Me.txtTo.Name = "txtTo"
        Me.txtTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo.Size = New System.Drawing.Size(137, 20)
        Me.txtTo.TabIndex = 5
        '
        'txtCompID
        '
        Me.txtCompID.AcceptsReturn = True
        Me.txtCompID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompID.Location = New System.Drawing.Point(192, 440)
        Me.txtCompID.MaxLength = 0
        Me.txtCompID.Name = "txtCompID"
        Me.txtCompID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompID.Size = New System.Drawing.Size(41, 20)
        Me.txtCompID.TabIndex = 4
        Me.txtCompID.TabStop = False
        '
        'txtCompanyTaxID
        '
        Me.txtCompanyTaxID.AcceptsReturn = True
        Me.txtCompanyTaxID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyTaxID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyTaxID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyTaxID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyTaxID.Location = New System.Drawing.Point(104, 416)
        Me.txtCompanyTaxID.MaxLength = 0
        Me.txtCompanyTaxID.Name = "txtCompanyTaxID"
        Me.txtCompanyTaxID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyTaxID.Size = New System.Drawing.Size(97, 20)
        Me.txtCompanyTaxID.TabIndex = 3
        Me.txtCompanyTaxID.TabStop = False
        '
        'txtCompanyID
        '
        Me.txtCompanyID.AcceptsReturn = True
        Me.txtCompanyID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyID.Location = New System.Drawing.Point(104, 440)
        Me.txtCompanyID.MaxLength = 0
        Me.txtCompanyID.Name = "txtCompanyID"
        Me.txtCompanyID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyID.Size = New System.Drawing.Size(73, 20)
        Me.txtCompanyID.TabIndex = 2
        Me.txtCompanyID.TabStop = False
        '
        'picImport_0
        '
        Me.picImport_0.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picImport_0.Controls.Add(Me.cmdClose)
        Me.picImport_0.Controls.Add(Me.cmdImport)
        Me.picImport_0.Controls.Add(Me.cmdBrowse)
        Me.picImport_0.Controls.Add(Me.optAllCompanies)
        Me.picImport_0.Controls.Add(Me.txtPath)
        Me.picImport_0.Controls.Add(Me.optSingleCompany)
        Me.picImport_0.Controls.Add(Me.lblDatabase)
        Me.picImport_0.Controls.Add(Me.lblMessage)
        Me.picImport_0.Controls.Add(Me.lstCompanies)
        Me.picImport_0.Controls.Add(Me.lstCompany)
        Me.picImport_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picImport_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picImport_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picImport_0.Location = New System.Drawing.Point(1, 1)
        Me.picImport_0.Name = "picImport_0"
        Me.picImport_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picImport_0.Size = New System.Drawing.Size(420, 387)
        Me.picImport_0.TabIndex = 0
        Me.picImport_0.TabStop = True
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
        Me.cmdClose.Location = New System.Drawing.Point(330, 355)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(80, 25)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdImport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImport.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(240, 355)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(80, 25)
        Me.cmdImport.TabIndex = 13
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(344, 46)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(65, 25)
        Me.cmdBrowse.TabIndex = 10
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'optAllCompanies
        '
        Me.optAllCompanies.AutoSize = True
        Me.optAllCompanies.BackColor = System.Drawing.Color.Transparent
        Me.optAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllCompanies.ForeColor = System.Drawing.Color.Black
        Me.optAllCompanies.Location = New System.Drawing.Point(70, 75)
        Me.optAllCompanies.Name = "optAllCompanies"
        Me.optAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllCompanies.Size = New System.Drawing.Size(74, 18)
        Me.optAllCompanies.TabIndex = 8
        Me.optAllCompanies.Text = "All Payers"
        Me.optAllCompanies.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.AcceptsReturn = True
        Me.txtPath.BackColor = System.Drawing.Color.White
        Me.txtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPath.Location = New System.Drawing.Point(8, 48)
        Me.txtPath.MaxLength = 0
        Me.txtPath.Name = "txtPath"
        Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPath.Size = New System.Drawing.Size(330, 20)
        Me.txtPath.TabIndex = 12
        Me.txtPath.TabStop = False
        '
        'optSingleCompany
        '
        Me.optSingleCompany.AutoSize = True
        Me.optSingleCompany.BackColor = System.Drawing.Color.Transparent
        Me.optSingleCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSingleCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSingleCompany.ForeColor = System.Drawing.Color.Black
        Me.optSingleCompany.Location = New System.Drawing.Point(247, 75)
        Me.optSingleCompany.Name = "optSingleCompany"
        Me.optSingleCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSingleCompany.Size = New System.Drawing.Size(85, 18)
        Me.optSingleCompany.TabIndex = 9
        Me.optSingleCompany.Text = "Single Payer"
        Me.optSingleCompany.UseVisualStyleBackColor = False
        '
        'lblDatabase
        '
        Me.lblDatabase.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatabase.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.ForeColor = System.Drawing.Color.Black
        Me.lblDatabase.Location = New System.Drawing.Point(8, 8)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatabase.Size = New System.Drawing.Size(406, 32)
        Me.lblDatabase.TabIndex = 1
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(8, 348)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(230, 34)
        Me.lblMessage.TabIndex = 14
        '
        'lstCompanies
        '
        Me.lstCompanies.BackColor = System.Drawing.Color.White
        Me.lstCompanies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompanies.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompanies.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompanies.ItemHeight = 16
        Me.lstCompanies.Location = New System.Drawing.Point(8, 96)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompanies.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstCompanies.Size = New System.Drawing.Size(401, 242)
        Me.lstCompanies.TabIndex = 7
        Me.lstCompanies.TabStop = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 16
        Me.lstCompany.Location = New System.Drawing.Point(8, 96)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(401, 242)
        Me.lstCompany.TabIndex = 15
        Me.lstCompany.TabStop = False
        Me.lstCompany.UseTabStops = False
        '
        'picImport_1
        '
        Me.picImport_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picImport_1.Controls.Add(Me.cmdDone)
        Me.picImport_1.Controls.Add(Me.Label10)
        Me.picImport_1.Controls.Add(Me.Label2)
        Me.picImport_1.Controls.Add(Me.Label1)
        Me.picImport_1.Controls.Add(Me.lblTotalPayees)
        Me.picImport_1.Controls.Add(Me.lblTotalPayers)
        Me.picImport_1.Controls.Add(Me.lblHeader)
        Me.picImport_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picImport_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picImport_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picImport_1.Location = New System.Drawing.Point(1, 1)
        Me.picImport_1.Name = "picImport_1"
        Me.picImport_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picImport_1.Size = New System.Drawing.Size(420, 235)
        Me.picImport_1.TabIndex = 16
        Me.picImport_1.Visible = False
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdDone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(330, 195)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(70, 25)
        Me.cmdDone.TabIndex = 18
        Me.cmdDone.Text = "OK"
        Me.cmdDone.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(35, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(334, 45)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Click OK to register your software and start filing your forms."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(107, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(111, 18)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Total payees:  "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(107, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(111, 18)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Total payers:  "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalPayees
        '
        Me.lblTotalPayees.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalPayees.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPayees.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPayees.ForeColor = System.Drawing.Color.Black
        Me.lblTotalPayees.Location = New System.Drawing.Point(225, 105)
        Me.lblTotalPayees.Name = "lblTotalPayees"
        Me.lblTotalPayees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPayees.Size = New System.Drawing.Size(65, 18)
        Me.lblTotalPayees.TabIndex = 20
        '
        'lblTotalPayers
        '
        Me.lblTotalPayers.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalPayers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPayers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPayers.ForeColor = System.Drawing.Color.Black
        Me.lblTotalPayers.Location = New System.Drawing.Point(225, 81)
        Me.lblTotalPayers.Name = "lblTotalPayers"
        Me.lblTotalPayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPayers.Size = New System.Drawing.Size(65, 18)
        Me.lblTotalPayers.TabIndex = 19
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Black
        Me.lblHeader.Location = New System.Drawing.Point(16, 12)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader.Size = New System.Drawing.Size(387, 60)
        Me.lblHeader.TabIndex = 17
        '
        'dgvPayers
        '
        Me.dgvPayers.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvPayers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPayers.Location = New System.Drawing.Point(437, 9)
        Me.dgvPayers.Name = "dgvPayers"
        Me.dgvPayers.Size = New System.Drawing.Size(360, 172)
        Me.dgvPayers.TabIndex = 25
        Me.dgvPayers.Visible = False
        '
        'dgvRecipients
        '
        Me.dgvRecipients.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecipients.Location = New System.Drawing.Point(437, 193)
        Me.dgvRecipients.Name = "dgvRecipients"
        Me.dgvRecipients.Size = New System.Drawing.Size(360, 172)
        Me.dgvRecipients.TabIndex = 26
        Me.dgvRecipients.Visible = False
        '
        'dgvEfile
        '
        Me.dgvEfile.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dgvEfile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEfile.Location = New System.Drawing.Point(812, 12)
        Me.dgvEfile.Name = "dgvEfile"
        Me.dgvEfile.Size = New System.Drawing.Size(360, 172)
        Me.dgvEfile.TabIndex = 27
        Me.dgvEfile.Visible = False
        '
        'RollOverData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(421, 391)
        Me.Controls.Add(Me.dgvEfile)
        Me.Controls.Add(Me.dgvRecipients)
        Me.Controls.Add(Me.dgvPayers)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.txtCompID)
        Me.Controls.Add(Me.txtCompanyTaxID)
        Me.Controls.Add(Me.txtCompanyID)
        Me.Controls.Add(Me.picImport_0)
        Me.Controls.Add(Me.picImport_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(437, 430)
        Me.MinimizeBox = False
        Me.Name = "RollOverData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Prior Year Data"
        Me.picImport_0.ResumeLayout(False)
        Me.picImport_0.PerformLayout()
        Me.picImport_1.ResumeLayout(False)
        CType(Me.dgvPayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvPayers As System.Windows.Forms.DataGridView
    Friend WithEvents dgvRecipients As System.Windows.Forms.DataGridView
    Friend WithEvents dgvEfile As System.Windows.Forms.DataGridView
#End Region 
End Class
