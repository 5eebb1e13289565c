Imports System
Imports System.ComponentModel
Imports WinForms = System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class Print1094Cmsg

    Inherits WinForms.Form

    <DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer
    Public ToolTip1 As WinForms.ToolTip
    Public WithEvents lblAuthoritative As WinForms.Label
    Public WithEvents picALE1094C As WinForms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picALE1094C = New System.Windows.Forms.Panel()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.lblAuthoritative = New System.Windows.Forms.Label()
        Me.picALE1094C.SuspendLayout()
        Me.SuspendLayout()
        '
        'picALE1094C
        '
        Me.picALE1094C.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picALE1094C.Controls.Add(Me.cmdUpdate)
        Me.picALE1094C.Controls.Add(Me.cmdPrint)
        Me.picALE1094C.Controls.Add(Me.lblAuthoritative)
        Me.picALE1094C.Cursor = System.Windows.Forms.Cursors.Default
        Me.picALE1094C.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picALE1094C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picALE1094C.Location = New System.Drawing.Point(16, 10)
        Me.picALE1094C.Name = "picALE1094C"
        Me.picALE1094C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picALE1094C.Size = New System.Drawing.Size(361, 184)
        Me.picALE1094C.TabIndex = 3
        Me.picALE1094C.TabStop = True
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdUpdate.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdUpdate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdUpdate.Location = New System.Drawing.Point(210, 155)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(113, 25)
        Me.cmdUpdate.TabIndex = 9
        Me.cmdUpdate.Text = "Update Form"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdPrint.Location = New System.Drawing.Point(38, 155)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(113, 25)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "Continue to Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'lblAuthoritative
        '
        Me.lblAuthoritative.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthoritative.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuthoritative.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthoritative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuthoritative.Location = New System.Drawing.Point(5, 5)
        Me.lblAuthoritative.Name = "lblAuthoritative"
        Me.lblAuthoritative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuthoritative.Size = New System.Drawing.Size(350, 150)
        Me.lblAuthoritative.TabIndex = 7
        Me.lblAuthoritative.Text = "You have selected to print a 1094-C.  Please make"
        '
        'Print1094Cmsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(393, 207)
        Me.Controls.Add(Me.picALE1094C)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Print1094Cmsg"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Authoritative Transmittal Message"
        Me.picALE1094C.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpdate As WinForms.Button
    Friend WithEvents cmdPrint As WinForms.Button
End Class
