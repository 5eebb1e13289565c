<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ReportContainer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.ReportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetReports = New LanraNix.TaxSoftware.View.DataSetReports()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.btReport = New System.Windows.Forms.Button()
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportBindingSource
        '
        Me.ReportBindingSource.DataMember = "vwExcelErrors"
        Me.ReportBindingSource.DataSource = Me.DataSetReports
        '
        'DataSetReports
        '
        Me.DataSetReports.DataSetName = "DataSetReports"
        Me.DataSetReports.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ReportViewer1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        ReportDataSource1.Name = "DataSetReports"
        ReportDataSource1.Value = Nothing
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "LanraNix.TaxSoftware.View.info1095B1.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 1)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowCredentialPrompts = False
        Me.ReportViewer1.ShowDocumentMapButton = False
        Me.ReportViewer1.ShowExportButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowParameterPrompts = False
        Me.ReportViewer1.ShowPromptAreaButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(884, 454)
        Me.ReportViewer1.TabIndex = 0
        '
        'btReport
        '
        Me.btReport.AutoSize = True
        Me.btReport.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btReport.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btReport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btReport.Location = New System.Drawing.Point(680, 32)
        Me.btReport.Name = "btReport"
        Me.btReport.Size = New System.Drawing.Size(122, 30)
        Me.btReport.TabIndex = 2
        Me.btReport.TabStop = False
        Me.btReport.Text = "View Payee List"
        Me.btReport.UseVisualStyleBackColor = False
        Me.btReport.Visible = False
        '
        'ReportContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(884, 455)
        Me.Controls.Add(Me.btReport)
        Me.Controls.Add(Me.ReportViewer1)
        Me.MinimizeBox = False
        Me.Name = "ReportContainer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Report Viewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ReportBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportBindingSource As BindingSource
    Friend WithEvents DataSetReports As DataSetReports
    Friend WithEvents btReport As Button
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
