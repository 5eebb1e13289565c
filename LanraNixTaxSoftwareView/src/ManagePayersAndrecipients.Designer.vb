<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ManagePayersAndRecipients
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents btnNewPayer As System.Windows.Forms.Button
    Public WithEvents cmdTaxForm As System.Windows.Forms.Button
    Public WithEvents cboCompany As System.Windows.Forms.ComboBox
    Public WithEvents lblZip As System.Windows.Forms.Label
    Public WithEvents lblCountryName As System.Windows.Forms.Label
    Public WithEvents lblPostalCode As System.Windows.Forms.Label
    Public WithEvents lblProvince As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lbPayerList As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnNewPayer = New System.Windows.Forms.Button()
        Me.cmdTaxForm = New System.Windows.Forms.Button()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.lblPostalCode = New System.Windows.Forms.Label()
        Me.lblProvince = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lbPayerList = New System.Windows.Forms.Label()
        Me.dgvFiler = New System.Windows.Forms.DataGridView()
        Me.colFilerId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFilerLocationCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFilerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnReloadData = New System.Windows.Forms.Button()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.txtPayerName = New System.Windows.Forms.TextBox()
        Me.ucFilerDetails = New LanraNix.TaxSoftware.View.FilerUc()
        CType(Me.dgvFiler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.cmdClose.Location = New System.Drawing.Point(565, 426)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(95, 27)
        Me.cmdClose.TabIndex = 40
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'btnNewPayer
        '
        Me.btnNewPayer.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNewPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNewPayer.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnNewPayer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnNewPayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewPayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewPayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNewPayer.Location = New System.Drawing.Point(132, 33)
        Me.btnNewPayer.Name = "btnNewPayer"
        Me.btnNewPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNewPayer.Size = New System.Drawing.Size(110, 25)
        Me.btnNewPayer.TabIndex = 5
        Me.btnNewPayer.Text = "Add New Payer"
        Me.btnNewPayer.UseVisualStyleBackColor = False
        '
        'cmdTaxForm
        '
        Me.cmdTaxForm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTaxForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTaxForm.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdTaxForm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdTaxForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTaxForm.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdTaxForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTaxForm.Location = New System.Drawing.Point(675, 426)
        Me.cmdTaxForm.Name = "cmdTaxForm"
        Me.cmdTaxForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTaxForm.Size = New System.Drawing.Size(95, 27)
        Me.cmdTaxForm.TabIndex = 10
        Me.cmdTaxForm.Text = "Start Filing"
        Me.cmdTaxForm.UseVisualStyleBackColor = False
        '
        'cboCompany
        '
        Me.cboCompany.BackColor = System.Drawing.Color.White
        Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompany.DisplayMember = "EntityName1"
        Me.cboCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompany.Location = New System.Drawing.Point(8, 68)
        Me.cboCompany.MaxDropDownItems = 15
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompany.Size = New System.Drawing.Size(234, 22)
        Me.cboCompany.TabIndex = 2
        Me.cboCompany.TabStop = False
        Me.cboCompany.Text = "Select Payer"
        Me.cboCompany.ValueMember = "Id"
        Me.cboCompany.Visible = False
        '
        'lblZip
        '
        Me.lblZip.BackColor = System.Drawing.SystemColors.Window
        Me.lblZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblZip.Location = New System.Drawing.Point(16, 480)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZip.Size = New System.Drawing.Size(225, 17)
        Me.lblZip.TabIndex = 31
        Me.lblZip.Visible = False
        '
        'lblCountryName
        '
        Me.lblCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.lblCountryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCountryName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountryName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCountryName.Location = New System.Drawing.Point(16, 552)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCountryName.Size = New System.Drawing.Size(225, 17)
        Me.lblCountryName.TabIndex = 30
        Me.lblCountryName.Visible = False
        '
        'lblPostalCode
        '
        Me.lblPostalCode.BackColor = System.Drawing.SystemColors.Window
        Me.lblPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPostalCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostalCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostalCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPostalCode.Location = New System.Drawing.Point(16, 528)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPostalCode.Size = New System.Drawing.Size(225, 17)
        Me.lblPostalCode.TabIndex = 29
        Me.lblPostalCode.Visible = False
        '
        'lblProvince
        '
        Me.lblProvince.BackColor = System.Drawing.SystemColors.Window
        Me.lblProvince.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProvince.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProvince.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvince.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProvince.Location = New System.Drawing.Point(16, 504)
        Me.lblProvince.Name = "lblProvince"
        Me.lblProvince.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProvince.Size = New System.Drawing.Size(225, 17)
        Me.lblProvince.TabIndex = 28
        Me.lblProvince.Visible = False
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.SystemColors.Window
        Me.lblState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblState.Location = New System.Drawing.Point(16, 470)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(225, 17)
        Me.lblState.TabIndex = 27
        Me.lblState.Visible = False
        '
        'lbPayerList
        '
        Me.lbPayerList.AutoSize = True
        Me.lbPayerList.BackColor = System.Drawing.Color.Transparent
        Me.lbPayerList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayerList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayerList.ForeColor = System.Drawing.Color.Blue
        Me.lbPayerList.Location = New System.Drawing.Point(8, 40)
        Me.lbPayerList.Name = "lbPayerList"
        Me.lbPayerList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayerList.Size = New System.Drawing.Size(99, 15)
        Me.lbPayerList.TabIndex = 3
        Me.lbPayerList.Text = "Payer/Company:"
        '
        'dgvFiler
        '
        Me.dgvFiler.AllowUserToAddRows = False
        Me.dgvFiler.AllowUserToDeleteRows = False
        Me.dgvFiler.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFiler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFiler.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFiler.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFiler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFiler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFilerId, Me.colFilerLocationCode, Me.colFilerName})
        Me.dgvFiler.Location = New System.Drawing.Point(8, 63)
        Me.dgvFiler.MultiSelect = False
        Me.dgvFiler.Name = "dgvFiler"
        Me.dgvFiler.ReadOnly = True
        Me.dgvFiler.RowHeadersVisible = False
        Me.dgvFiler.RowHeadersWidth = 10
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFiler.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvFiler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFiler.Size = New System.Drawing.Size(234, 385)
        Me.dgvFiler.TabIndex = 42
        '
        'colFilerId
        '
        Me.colFilerId.DataPropertyName = "Id"
        Me.colFilerId.HeaderText = "Id"
        Me.colFilerId.Name = "colFilerId"
        Me.colFilerId.ReadOnly = True
        Me.colFilerId.Visible = False
        Me.colFilerId.Width = 70
        '
        'colFilerLocationCode
        '
        Me.colFilerLocationCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colFilerLocationCode.DataPropertyName = "OfficeLocationCode"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFilerLocationCode.DefaultCellStyle = DataGridViewCellStyle4
        Me.colFilerLocationCode.HeaderText = "Loc"
        Me.colFilerLocationCode.Name = "colFilerLocationCode"
        Me.colFilerLocationCode.ReadOnly = True
        Me.colFilerLocationCode.Width = 53
        '
        'colFilerName
        '
        Me.colFilerName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFilerName.DataPropertyName = "EntityName1"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFilerName.DefaultCellStyle = DataGridViewCellStyle5
        Me.colFilerName.HeaderText = "Name"
        Me.colFilerName.MinimumWidth = 15
        Me.colFilerName.Name = "colFilerName"
        Me.colFilerName.ReadOnly = True
        '
        'btnReloadData
        '
        Me.btnReloadData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReloadData.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReloadData.ForeColor = System.Drawing.Color.Green
        Me.btnReloadData.Location = New System.Drawing.Point(70, 420)
        Me.btnReloadData.Name = "btnReloadData"
        Me.btnReloadData.Size = New System.Drawing.Size(84, 23)
        Me.btnReloadData.TabIndex = 43
        Me.btnReloadData.TabStop = False
        Me.btnReloadData.Text = "Reload Data"
        Me.btnReloadData.UseVisualStyleBackColor = True
        Me.btnReloadData.Visible = False
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'txtPayerName
        '
        Me.txtPayerName.AcceptsReturn = True
        Me.txtPayerName.BackColor = System.Drawing.Color.White
        Me.txtPayerName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayerName.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.txtPayerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayerName.Location = New System.Drawing.Point(10, 70)
        Me.txtPayerName.MaxLength = 0
        Me.txtPayerName.Name = "txtPayerName"
        Me.txtPayerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayerName.Size = New System.Drawing.Size(215, 15)
        Me.txtPayerName.TabIndex = 45
        Me.txtPayerName.Text = "Select Payer"
        Me.txtPayerName.Visible = False
        '
        'ucFilerDetails
        '
        Me.ucFilerDetails.AutoScroll = True
        Me.ucFilerDetails.AutoSize = True
        Me.ucFilerDetails.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ucFilerDetails.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucFilerDetails.CurrentFilerVm = Nothing
        Me.ucFilerDetails.CurrentMdiHostVm = Nothing
        Me.ucFilerDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucFilerDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ucFilerDetails.Location = New System.Drawing.Point(245, 10)
        Me.ucFilerDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.ucFilerDetails.Name = "ucFilerDetails"
        Me.ucFilerDetails.Size = New System.Drawing.Size(523, 408)
        Me.ucFilerDetails.TabIndex = 44
        '
        'ManagePayersAndRecipients
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(779, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvFiler)
        Me.Controls.Add(Me.txtPayerName)
        Me.Controls.Add(Me.ucFilerDetails)
        Me.Controls.Add(Me.btnReloadData)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.btnNewPayer)
        Me.Controls.Add(Me.cmdTaxForm)
        Me.Controls.Add(Me.cboCompany)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblPostalCode)
        Me.Controls.Add(Me.lblProvince)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lbPayerList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(830, 510)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(790, 500)
        Me.Name = "ManagePayersAndRecipients"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Manage Payers and Recipients"
        Me.MdiParent = MdiHost
        CType(Me.dgvFiler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvFiler As System.Windows.Forms.DataGridView
    Friend WithEvents btnReloadData As Button
    Friend WithEvents FileSystemWatcher1 As IO.FileSystemWatcher
    Friend WithEvents ucFilerDetails As FilerUc
    Public WithEvents txtPayerName As TextBox
    Friend WithEvents colFilerId As DataGridViewTextBoxColumn
    Friend WithEvents colFilerLocationCode As DataGridViewTextBoxColumn
    Friend WithEvents colFilerName As DataGridViewTextBoxColumn
End Class
