<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RollOverMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents cmdCorrection As System.Windows.Forms.Button
    Public WithEvents chkCorrNotice As System.Windows.Forms.CheckBox
    Public WithEvents msgCorr_1 As System.Windows.Forms.RichTextBox
    Public WithEvents msgCorr_2 As System.Windows.Forms.RichTextBox
    Public WithEvents lblWeblink As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents picCorrection As System.Windows.Forms.Panel
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents chkDoNotShow As System.Windows.Forms.CheckBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents picTestPrint As System.Windows.Forms.Panel
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents picEfileMsg As System.Windows.Forms.Panel
    Public WithEvents lblWinVista As System.Windows.Forms.Label
    Public WithEvents lblWinXP As System.Windows.Forms.Label
    Public WithEvents lblWin7 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picCorrection = New System.Windows.Forms.Panel()
        Me.cmdCorrection = New System.Windows.Forms.Button()
        Me.chkCorrNotice = New System.Windows.Forms.CheckBox()
        Me.msgCorr_1 = New System.Windows.Forms.RichTextBox()
        Me.msgCorr_2 = New System.Windows.Forms.RichTextBox()
        Me.lblWeblink = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.picTestPrint = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkDoNotShow = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picEfileMsg = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblWinVista = New System.Windows.Forms.Label()
        Me.lblWinXP = New System.Windows.Forms.Label()
        Me.lblWin7 = New System.Windows.Forms.Label()
        Me.pnlEfileACAmsg = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmdAcaClose = New System.Windows.Forms.Button()
        Me.picCorrection.SuspendLayout()
        Me.picTestPrint.SuspendLayout()
        Me.picEfileMsg.SuspendLayout()
        Me.pnlEfileACAmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'picCorrection
        '
        Me.picCorrection.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picCorrection.Controls.Add(Me.cmdCorrection)
        Me.picCorrection.Controls.Add(Me.chkCorrNotice)
        Me.picCorrection.Controls.Add(Me.msgCorr_1)
        Me.picCorrection.Controls.Add(Me.msgCorr_2)
        Me.picCorrection.Controls.Add(Me.lblWeblink)
        Me.picCorrection.Controls.Add(Me.Label12)
        Me.picCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCorrection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCorrection.Location = New System.Drawing.Point(2, 2)
        Me.picCorrection.Name = "picCorrection"
        Me.picCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCorrection.Size = New System.Drawing.Size(449, 254)
        Me.picCorrection.TabIndex = 23
        Me.picCorrection.Visible = False
        '
        'cmdCorrection
        '
        Me.cmdCorrection.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorrection.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdCorrection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdCorrection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCorrection.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorrection.Location = New System.Drawing.Point(300, 214)
        Me.cmdCorrection.Name = "cmdCorrection"
        Me.cmdCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorrection.Size = New System.Drawing.Size(76, 25)
        Me.cmdCorrection.TabIndex = 31
        Me.cmdCorrection.TabStop = False
        Me.cmdCorrection.Text = "OK"
        Me.cmdCorrection.UseVisualStyleBackColor = False
        '
        'chkCorrNotice
        '
        Me.chkCorrNotice.BackColor = System.Drawing.Color.Transparent
        Me.chkCorrNotice.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCorrNotice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCorrNotice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCorrNotice.Location = New System.Drawing.Point(30, 220)
        Me.chkCorrNotice.Name = "chkCorrNotice"
        Me.chkCorrNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCorrNotice.Size = New System.Drawing.Size(254, 17)
        Me.chkCorrNotice.TabIndex = 24
        Me.chkCorrNotice.Text = "Do not show this message again."
        Me.chkCorrNotice.UseVisualStyleBackColor = False
        '
        'msgCorr_1
        '
        Me.msgCorr_1.BackColor = System.Drawing.SystemColors.Control
        Me.msgCorr_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgCorr_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgCorr_1.Location = New System.Drawing.Point(27, 32)
        Me.msgCorr_1.Name = "msgCorr_1"
        Me.msgCorr_1.ReadOnly = True
        Me.msgCorr_1.Size = New System.Drawing.Size(334, 47)
        Me.msgCorr_1.TabIndex = 25
        Me.msgCorr_1.TabStop = False
        Me.msgCorr_1.Text = ""
        '
        'msgCorr_2
        '
        Me.msgCorr_2.BackColor = System.Drawing.SystemColors.Control
        Me.msgCorr_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgCorr_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgCorr_2.Location = New System.Drawing.Point(27, 128)
        Me.msgCorr_2.Name = "msgCorr_2"
        Me.msgCorr_2.ReadOnly = True
        Me.msgCorr_2.Size = New System.Drawing.Size(334, 69)
        Me.msgCorr_2.TabIndex = 26
        Me.msgCorr_2.TabStop = False
        Me.msgCorr_2.Text = ""
        '
        'lblWeblink
        '
        Me.lblWeblink.BackColor = System.Drawing.Color.Transparent
        Me.lblWeblink.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeblink.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeblink.ForeColor = System.Drawing.Color.Blue
        Me.lblWeblink.Location = New System.Drawing.Point(27, 82)
        Me.lblWeblink.Name = "lblWeblink"
        Me.lblWeblink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeblink.Size = New System.Drawing.Size(60, 17)
        Me.lblWeblink.TabIndex = 27
        Me.lblWeblink.Text = "Click here"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(27, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(334, 33)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "                    for instructions  for filing correction forms directly o" & _
    "n the e-file site."
        '
        'picTestPrint
        '
        Me.picTestPrint.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picTestPrint.Controls.Add(Me.cmdClose)
        Me.picTestPrint.Controls.Add(Me.chkDoNotShow)
        Me.picTestPrint.Controls.Add(Me.Label4)
        Me.picTestPrint.Controls.Add(Me.Label1)
        Me.picTestPrint.Controls.Add(Me.Label3)
        Me.picTestPrint.Controls.Add(Me.Label2)
        Me.picTestPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTestPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTestPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTestPrint.Location = New System.Drawing.Point(2, 2)
        Me.picTestPrint.Name = "picTestPrint"
        Me.picTestPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTestPrint.Size = New System.Drawing.Size(450, 214)
        Me.picTestPrint.TabIndex = 0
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
        Me.cmdClose.Location = New System.Drawing.Point(352, 183)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(77, 26)
        Me.cmdClose.TabIndex = 30
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "OK"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDoNotShow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoNotShow.Location = New System.Drawing.Point(24, 188)
        Me.chkDoNotShow.Name = "chkDoNotShow"
        Me.chkDoNotShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDoNotShow.Size = New System.Drawing.Size(267, 20)
        Me.chkDoNotShow.TabIndex = 10
        Me.chkDoNotShow.Text = "Do not show this message again."
        Me.chkDoNotShow.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(387, 33)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "3.  Print your form and check the alignment by holding the printed form up to the" & _
    " light against a pre-printed form."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(400, 34)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "To avoid wasting forms, you should verify that your forms and printer are aligne" & _
    "d properly by following these steps:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(400, 33)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "2.  Adjust the form alignment settings accordingly and make sure to click Save A" & _
    "lignment each time you test a setting."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(400, 34)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "1.  Verify that your printer is loaded with BLANK paper before proceeding with th" & _
    "e alignment test."
        '
        'picEfileMsg
        '
        Me.picEfileMsg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picEfileMsg.Controls.Add(Me.cmdOK)
        Me.picEfileMsg.Controls.Add(Me.Label17)
        Me.picEfileMsg.Controls.Add(Me.Label16)
        Me.picEfileMsg.Controls.Add(Me.Label15)
        Me.picEfileMsg.Controls.Add(Me.Label14)
        Me.picEfileMsg.Controls.Add(Me.Label13)
        Me.picEfileMsg.Controls.Add(Me.Label11)
        Me.picEfileMsg.Controls.Add(Me.Label10)
        Me.picEfileMsg.Controls.Add(Me.Label9)
        Me.picEfileMsg.Controls.Add(Me.Label8)
        Me.picEfileMsg.Controls.Add(Me.Label7)
        Me.picEfileMsg.Controls.Add(Me.Label6)
        Me.picEfileMsg.Controls.Add(Me.Label5)
        Me.picEfileMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.picEfileMsg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picEfileMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picEfileMsg.Location = New System.Drawing.Point(2, 2)
        Me.picEfileMsg.Name = "picEfileMsg"
        Me.picEfileMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picEfileMsg.Size = New System.Drawing.Size(510, 222)
        Me.picEfileMsg.TabIndex = 11
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(370, 185)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.TabIndex = 30
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(4, 190)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(509, 15)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Note:  E-file service for the 2020 Tax Season will be available in the software i" & _
    "n Jan. 2021."
        Me.Label17.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(35, 156)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(17, 22)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "*"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(35, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(17, 22)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "*"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(35, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(17, 22)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "*"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(35, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 22)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(55, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(390, 30)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "You'll receive notification when your files have been sent to the IRS/SSA and whe" & _
    "n they have been accepted"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(55, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(238, 14)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Eliminates the need to file Form 1096 / W-3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(23, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(134, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Why should you e-file?"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(15, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(214, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Here are a few reasons why to e-file:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(23, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(439, 15)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "E-file is the electronic delivery of your 1099s and W-2s to the IRS and/or SSA."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(55, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(258, 14)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "You can monitor the status of your filings 24/7"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(55, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(358, 14)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Eliminates the general confusion associated with paper returns"
        '
        'lblWinVista
        '
        Me.lblWinVista.BackColor = System.Drawing.Color.Transparent
        Me.lblWinVista.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWinVista.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWinVista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWinVista.Location = New System.Drawing.Point(16, 160)
        Me.lblWinVista.Name = "lblWinVista"
        Me.lblWinVista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWinVista.Size = New System.Drawing.Size(425, 60)
        Me.lblWinVista.TabIndex = 6
        Me.lblWinVista.Text = "Would you like to import payer(s) and recipient(s) from last year?"
        Me.lblWinVista.Visible = False
        '
        'lblWinXP
        '
        Me.lblWinXP.BackColor = System.Drawing.Color.Transparent
        Me.lblWinXP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWinXP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWinXP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWinXP.Location = New System.Drawing.Point(16, 88)
        Me.lblWinXP.Name = "lblWinXP"
        Me.lblWinXP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWinXP.Size = New System.Drawing.Size(425, 60)
        Me.lblWinXP.TabIndex = 5
        Me.lblWinXP.Text = "Would you like to import payer(s) and recipient(s) from last year?"
        Me.lblWinXP.Visible = False
        '
        'lblWin7
        '
        Me.lblWin7.BackColor = System.Drawing.Color.Transparent
        Me.lblWin7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWin7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWin7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWin7.Location = New System.Drawing.Point(16, 15)
        Me.lblWin7.Name = "lblWin7"
        Me.lblWin7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWin7.Size = New System.Drawing.Size(425, 60)
        Me.lblWin7.TabIndex = 4
        Me.lblWin7.Text = "Would you like to import payer(s) and recipient(s) from last year?"
        Me.lblWin7.Visible = False
        '
        'pnlEfileACAmsg
        '
        Me.pnlEfileACAmsg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlEfileACAmsg.Controls.Add(Me.cmdAcaClose)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label19)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label20)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label21)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label23)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label25)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label26)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label27)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label28)
        Me.pnlEfileACAmsg.Controls.Add(Me.Label29)
        Me.pnlEfileACAmsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlEfileACAmsg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlEfileACAmsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlEfileACAmsg.Location = New System.Drawing.Point(2, 2)
        Me.pnlEfileACAmsg.Name = "pnlEfileACAmsg"
        Me.pnlEfileACAmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlEfileACAmsg.Size = New System.Drawing.Size(450, 222)
        Me.pnlEfileACAmsg.TabIndex = 24
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(40, 157)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "*"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(40, 135)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "*"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(40, 98)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "*"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(60, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(387, 33)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "You'll receive notification when your files have been sent to the IRS/SSA and whe" & _
    "n they have been accepted"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(40, 76)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(374, 17)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Why should you e-file?"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(14, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(400, 20)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "Here are a few reasons why to e-file:"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(27, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(390, 30)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "E-file is the electronic delivery of your ACA forms and transmittals to the IRS."
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(60, 135)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(374, 17)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "You can monitor the status of your filings 24/7"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(60, 157)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(374, 17)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Eliminates the general confusion associated with paper returns"
        '
        'cmdAcaClose
        '
        Me.cmdAcaClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAcaClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdAcaClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAcaClose.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdAcaClose.Location = New System.Drawing.Point(360, 190)
        Me.cmdAcaClose.Name = "cmdAcaClose"
        Me.cmdAcaClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdAcaClose.TabIndex = 23
        Me.cmdAcaClose.TabStop = False
        Me.cmdAcaClose.Text = "OK"
        Me.cmdAcaClose.UseVisualStyleBackColor = False
        '
        'RollOverMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(464, 231)
        Me.Controls.Add(Me.pnlEfileACAmsg)
        Me.Controls.Add(Me.lblWinXP)
        Me.Controls.Add(Me.lblWinVista)
        Me.Controls.Add(Me.lblWin7)
        Me.Controls.Add(Me.picTestPrint)
        Me.Controls.Add(Me.picEfileMsg)
        Me.Controls.Add(Me.picCorrection)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(540, 305)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 270)
        Me.Name = "RollOverMsg"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.MdiParent = MdiHost
        Me.picCorrection.ResumeLayout(False)
        Me.picTestPrint.ResumeLayout(False)
        Me.picEfileMsg.ResumeLayout(False)
        Me.picEfileMsg.PerformLayout()
        Me.pnlEfileACAmsg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlEfileACAmsg As System.Windows.Forms.Panel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAcaClose As System.Windows.Forms.Button
End Class
