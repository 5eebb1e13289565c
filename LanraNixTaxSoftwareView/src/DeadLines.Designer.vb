<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeadLines
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeadLines))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.dgvDeadLines = New System.Windows.Forms.DataGridView()
        Me.gbNote = New System.Windows.Forms.Panel()
        Me.lbIRA = New System.Windows.Forms.Label()
        Me.lbTFP2 = New System.Windows.Forms.Label()
        Me.gbDueDate = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFormType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRecipientCopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPaperFiling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colElectronicFiling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSoftwareVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvDeadLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNote.SuspendLayout()
        Me.gbDueDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(215, 492)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(95, 25)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "OK"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'dgvDeadLines
        '
        Me.dgvDeadLines.AllowUserToAddRows = False
        Me.dgvDeadLines.AllowUserToDeleteRows = False
        Me.dgvDeadLines.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDeadLines.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDeadLines.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDeadLines.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colFormType, Me.colRecipientCopy, Me.colPaperFiling, Me.colElectronicFiling, Me.colSoftwareVersion})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDeadLines.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDeadLines.Location = New System.Drawing.Point(5, 4)
        Me.dgvDeadLines.MultiSelect = False
        Me.dgvDeadLines.Name = "dgvDeadLines"
        Me.dgvDeadLines.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDeadLines.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDeadLines.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDeadLines.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDeadLines.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDeadLines.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDeadLines.Size = New System.Drawing.Size(515, 340)
        Me.dgvDeadLines.TabIndex = 38
        Me.dgvDeadLines.TabStop = False
        '
        'gbNote
        '
        Me.gbNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbNote.Controls.Add(Me.lbIRA)
        Me.gbNote.Controls.Add(Me.lbTFP2)
        Me.gbNote.Location = New System.Drawing.Point(5, 395)
        Me.gbNote.Name = "gbNote"
        Me.gbNote.Size = New System.Drawing.Size(510, 90)
        Me.gbNote.TabIndex = 159
        '
        'lbIRA
        '
        Me.lbIRA.BackColor = System.Drawing.Color.Transparent
        Me.lbIRA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbIRA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIRA.ForeColor = System.Drawing.Color.Black
        Me.lbIRA.Location = New System.Drawing.Point(5, 40)
        Me.lbIRA.Name = "lbIRA"
        Me.lbIRA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbIRA.Size = New System.Drawing.Size(500, 45)
        Me.lbIRA.TabIndex = 163
        Me.lbIRA.Text = resources.GetString("lbIRA.Text")
        '
        'lbTFP2
        '
        Me.lbTFP2.BackColor = System.Drawing.Color.Transparent
        Me.lbTFP2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTFP2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTFP2.ForeColor = System.Drawing.Color.Black
        Me.lbTFP2.Location = New System.Drawing.Point(5, 5)
        Me.lbTFP2.Name = "lbTFP2"
        Me.lbTFP2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTFP2.Size = New System.Drawing.Size(500, 30)
        Me.lbTFP2.TabIndex = 162
        Me.lbTFP2.Text = "*  Form 1099-MISC (if reported payment is in box 8 or 10), and 1099-S must be furn" & _
    "ished to recipients by February 16. "
        '
        'gbDueDate
        '
        Me.gbDueDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbDueDate.Controls.Add(Me.Label11)
        Me.gbDueDate.Controls.Add(Me.Label2)
        Me.gbDueDate.Location = New System.Drawing.Point(5, 350)
        Me.gbDueDate.Name = "gbDueDate"
        Me.gbDueDate.Size = New System.Drawing.Size(510, 42)
        Me.gbDueDate.TabIndex = 160
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(38, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(460, 28)
        Me.Label11.TabIndex = 156
        Me.Label11.Text = "If the regular due date falls on a Saturday, Sunday or legal holiday, the due dat" & _
    "e is the next business day.  A business day is any day that is not a Saturday, S" & _
    "unday, or legal holiday. "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(2, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 155
        Me.Label2.Text = "Note: "
        '
        'colId
        '
        Me.colId.DataPropertyName = "Id"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colId.DefaultCellStyle = DataGridViewCellStyle5
        Me.colId.HeaderText = "Id"
        Me.colId.Name = "colId"
        Me.colId.ReadOnly = True
        Me.colId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colId.Visible = False
        Me.colId.Width = 50
        '
        'colFormType
        '
        Me.colFormType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colFormType.DataPropertyName = "FormType"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFormType.DefaultCellStyle = DataGridViewCellStyle6
        Me.colFormType.HeaderText = "Form Type"
        Me.colFormType.MinimumWidth = 95
        Me.colFormType.Name = "colFormType"
        Me.colFormType.ReadOnly = True
        Me.colFormType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFormType.Width = 95
        '
        'colRecipientCopy
        '
        Me.colRecipientCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRecipientCopy.DataPropertyName = "RecipientCopy"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRecipientCopy.DefaultCellStyle = DataGridViewCellStyle7
        Me.colRecipientCopy.HeaderText = "Filing to Recipient Due Date"
        Me.colRecipientCopy.MinimumWidth = 135
        Me.colRecipientCopy.Name = "colRecipientCopy"
        Me.colRecipientCopy.ReadOnly = True
        Me.colRecipientCopy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRecipientCopy.Width = 135
        '
        'colPaperFiling
        '
        Me.colPaperFiling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colPaperFiling.DataPropertyName = "PaperFiling"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPaperFiling.DefaultCellStyle = DataGridViewCellStyle8
        Me.colPaperFiling.HeaderText = "Paper Filing to IRS/SSA Due Date"
        Me.colPaperFiling.MinimumWidth = 135
        Me.colPaperFiling.Name = "colPaperFiling"
        Me.colPaperFiling.ReadOnly = True
        Me.colPaperFiling.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPaperFiling.Width = 135
        '
        'colElectronicFiling
        '
        Me.colElectronicFiling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colElectronicFiling.DataPropertyName = "ElectronicFiling"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colElectronicFiling.DefaultCellStyle = DataGridViewCellStyle9
        Me.colElectronicFiling.HeaderText = "Electronic Filing to IRS/SSA Due Date"
        Me.colElectronicFiling.MinimumWidth = 135
        Me.colElectronicFiling.Name = "colElectronicFiling"
        Me.colElectronicFiling.ReadOnly = True
        Me.colElectronicFiling.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colElectronicFiling.Width = 151
        '
        'colSoftwareVersion
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSoftwareVersion.DefaultCellStyle = DataGridViewCellStyle10
        Me.colSoftwareVersion.HeaderText = "SoftwareVersion"
        Me.colSoftwareVersion.Name = "colSoftwareVersion"
        Me.colSoftwareVersion.ReadOnly = True
        Me.colSoftwareVersion.Visible = False
        '
        'DeadLines
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(524, 526)
        Me.Controls.Add(Me.gbDueDate)
        Me.Controls.Add(Me.gbNote)
        Me.Controls.Add(Me.dgvDeadLines)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(540, 565)
        Me.MinimizeBox = False
        Me.Name = "DeadLines"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Important Filing Deadlines"
        CType(Me.dgvDeadLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNote.ResumeLayout(False)
        Me.gbDueDate.ResumeLayout(False)
        Me.gbDueDate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents dgvDeadLines As System.Windows.Forms.DataGridView
    Friend WithEvents gbNote As Panel
    Public WithEvents lbIRA As Label
    Public WithEvents lbTFP2 As Label
    Friend WithEvents gbDueDate As Panel
    Public WithEvents Label11 As Label
    Public WithEvents Label2 As Label
    Friend WithEvents colId As DataGridViewTextBoxColumn
    Friend WithEvents colFormType As DataGridViewTextBoxColumn
    Friend WithEvents colRecipientCopy As DataGridViewTextBoxColumn
    Friend WithEvents colPaperFiling As DataGridViewTextBoxColumn
    Friend WithEvents colElectronicFiling As DataGridViewTextBoxColumn
    Friend WithEvents colSoftwareVersion As DataGridViewTextBoxColumn
End Class
