' Shows a message dialog inside the MDI host, in one of two layouts: an e-file message, or a
' notice about correction forms and test printing. On load, the visible panels decide the layout.
' In the second layout, two saved show/hide flags are read from PopupMessageVm into the check
' boxes, and the correction text is formatted. Checked boxes turn bold red. The correction choice
' is saved only by cmdCorrection, and FormClosing saves the test-print choice only when Load read
' it.
Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class RollOverMsg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only in the non-e-file branch of Load, so closing the e-file layout never overwrites the
    ''' saved test-print setting.
    ''' </summary>
    Private testPrintLoaded As Boolean

    ''' <summary>
    ''' A new Font is built from the current one, so family and size stay the same and only the
    ''' style changes.
    ''' </summary>
    Private Sub chkCorrNotice_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCorrNotice.CheckStateChanged
        If chkCorrNotice.CheckState = CheckState.Checked Then
            chkCorrNotice.Font = New Font(chkCorrNotice.Font, FontStyle.Bold)
            chkCorrNotice.ForeColor = Color.Red
        Else
            chkCorrNotice.Font = New Font(chkCorrNotice.Font, FontStyle.Regular)
            chkCorrNotice.ForeColor = Color.Black
        End If
    End Sub

    Private Sub chkDoNotShow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDoNotShow.CheckStateChanged

        If chkDoNotShow.CheckState = CheckState.Checked Then
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
            chkDoNotShow.ForeColor = Color.Red
        Else
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Regular)
            chkDoNotShow.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing the correction choice. FormClosing still saves the test-print choice
    ''' if it was loaded.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        picTestPrint.Left = 527
        If TaxPrint.cboTaxForm.Text.Contains("1095-B") OrElse TaxPrint.cboTaxForm.Text.Contains("1095-C") Then
            Dim select_LR As Boolean = TaxPrint.optPortrait.Checked Or TaxPrint.optLandscape.Checked
        End If
        Me.Close()
    End Sub
    Private Sub cmdCorrection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrection.Click
        Dim CorrNoticeMsg As String
        ' The stored flag is the inverse of the box, matching Load, where a True from
        ' CheckCorrection leaves the box unchecked.
        If (chkCorrNotice.CheckState = CheckState.Unchecked) Then
            CorrNoticeMsg = "1"
        Else
            CorrNoticeMsg = "0"
        End If
        Dim objPopupMessage As New PopupMessageVm
        objPopupMessage.UpdateCorrectMsg(CorrNoticeMsg)
        Me.picCorrection.Left = 520
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Close still raises FormClosing, which writes the test-print flag.
        Me.Hide()
        Me.Close()

    End Sub

    Private Sub frmRollOverMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Already set by InitializeComponent, as it must be before Show: set first here, it would make
        ' the shown window again, and under Mono leave the first one to a form later disposed.
        Me.MdiParent = MdiHost
        Me.BringToFront()
        ' The e-file layout needs either the picture, or an "ACA" parent title together with the
        ' ACA panel. This relies on MdiParent already being set.
        If Me.picEfileMsg.Visible = True OrElse (Me.MdiParent.Text.Contains("ACA") AndAlso Me.pnlEfileACAmsg.Visible) Then
            Me.Size = New System.Drawing.Size(490, 270)
            Me.cmdOK.Left = 375
            Me.cmdOK.Top = 190
            Me.StartPosition = FormStartPosition.CenterParent
        Else
            Me.Size = New System.Drawing.Size(480, 270)
            Me.cmdOK.Left = 375
            Me.cmdClose.Left = 360
            Me.Top = 0
            Dim objPopupMsg As New PopupMessageVm
            Dim ShowTestPrint As Boolean = objPopupMsg.CheckTestPrint()
            ' Set before the boxes change state, so FormClosing will save whatever the user leaves
            ' in chkDoNotShow.
            testPrintLoaded = True
            If (ShowTestPrint = True) Then
                Me.chkDoNotShow.CheckState = CheckState.Unchecked
            Else
                Me.chkDoNotShow.CheckState = CheckState.Checked
                ' Styling is applied here as well, because no CheckStateChanged event fires if the
                ' box already held Checked.
                chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
                chkDoNotShow.ForeColor = Color.Red
            End If
            Dim ShowCorrNotice As Boolean = objPopupMsg.CheckCorrection()
            If (ShowCorrNotice = True) Then
                Me.chkCorrNotice.CheckState = CheckState.Unchecked
            Else
                Me.chkCorrNotice.CheckState = CheckState.Checked
                chkCorrNotice.Font = New Font(chkCorrNotice.Font, FontStyle.Bold)
                chkCorrNotice.ForeColor = Color.Red
            End If
            ' The correction text is filled only in this layout.
            DisplayMessageCorrection()
        End If
    End Sub
    Private Sub DisplayMessageCorrection()
        Dim msgCorr_1 As String
        msgCorr_1 = "You have selected to file a correction form.  This form type CANNOT be e-filed through the software.  "
        msgCorr_1 += "It must be paper filed or filed directly on the e-file site."
        With Me.msgCorr_1
            .Text = msgCorr_1
            ' InStr is 1-based and SelectionStart is 0-based. "CANNOT" starts at character 62, so
            ' the selection starts at index 61.
            .SelectionStart = (InStr(.Text, "CANNOT") - 1)
            .SelectionLength = Len("CANNOT")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            ' Clearing the selection keeps the bolded word from showing as highlighted.
            .SelectionStart = 0
            .SelectionLength = 0
        End With
        Dim msgCorr_2 As String
        msgCorr_2 = "NOTE:  If you are e-filing your forms and have not yet e-filed this form, you will need to uncheck "
        msgCorr_2 += "the CORRECTED box prior to e-filing."
        With Me.msgCorr_2
            .Text = msgCorr_2
            ' The search string is the whole text, so InStr returns 1 and the selection starts at
            ' 0. The entire note becomes bold red.
            .SelectionStart = (InStr(.Text, msgCorr_2) - 1)
            .SelectionLength = Len(msgCorr_2)
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionColor = Color.Red
            .SelectionStart = 0
            .SelectionLength = 0
        End With
    End Sub
    Private Sub lblWebLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblWeblink.Click
        ShellUtil.Open("https://support.example/entries/82598159-How-to-File-a-Correction-Form-on-the-E-file-Site-from-the-Software")

    End Sub

    ''' <summary>
    ''' Runs on every close path, including cmdOK, cmdClose, cmdCorrection and cmdAcaClose.
    ''' </summary>
    Private Sub RollOverMsg_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.picEfileMsg.Visible Then
            Me.picEfileMsg.Visible = False
        End If
        ' A fixed size is restored on every close, whichever layout Load chose.
        Me.Size = New System.Drawing.Size(460, 258)
        Dim DoNotShowMsg As String
        If (Me.chkDoNotShow.CheckState = CheckState.Unchecked) Then
            ' Same inverted flag as the correction notice: "1" keeps the alignment message, "0"
            ' hides it. The test-print choice is written only when the box was loaded from the
            ' saved setting.
            DoNotShowMsg = "1"
        Else
            DoNotShowMsg = "0"
        End If
        Dim objPopupMsg As New PopupMessageVm
        If testPrintLoaded Then objPopupMsg.UpdateTestPrintMsg(DoNotShowMsg)
    End Sub

    Private Sub cmdAcaClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdAcaClose.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
