' Runs the main MDI window's menu commands and its self-update cycle. StartUpdating silently
' removes older updater packages, starts Timer, and then either offers an updater already on disk
' or calls CheckNewVersion, which hooks DownLoadingForm_Closed to a Downloading form. Timer_Tick
' repeats the check and uses the 32-character token embedded in updater file names to tell whether
' a newer package differs from the one on disk. Most menu handlers first call CloseForms to
' dispose the MDI children, then open a modal dialog, often a Reports form preset through the
' shared CurrMdiHostVm. The shared MdiHostVm.BUpdate flag tells CheckForUpdate whether
' StartUpdating already found an update.
Imports System.IO
Imports System.Threading
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.UpdateCheck

Partial Friend Class MdiHost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires every _interval milliseconds once StartUpdating has enabled the timer, so the online
    ''' check repeats for as long as the application runs.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick

        ' When no updater is on disk, a plain online check is started. Otherwise the check below
        ' runs first, so that a download is only started for a package that differs from the one
        ' already held.
        If CheckUpdater() = UpdaterStatus.NotDownloaded Then
            Dim resver = GetCurrentVersion()
            CheckNewVersion(resver)

        Else
            ' Only the file name is needed, because the comparison uses the token embedded in the
            ' name and not the file contents.
            Dim updtaterName As String = GetUpdater().Name

            Dim existedUpdateMd5 = GetMd5FromFileName(updtaterName)
            ' This checker runs synchronously on the UI thread. Its NewVersionFile is read right
            ' after CheckNewVersion returns.
            Dim updateChecker = New UpdateChecker(GetCurrentVersion(), GetProductId())
            updateChecker.CheckNewVersion()
            ' if the old msi and the new msi has the same md5, means no new update available. Even if new version has available.
            If Not String.IsNullOrEmpty(updateChecker.NewVersionFile) Then

                ' Example: the file on disk is "A_1_<32 chars>" and the new file carries a
                ' different 32-character token, so the two results differ and a new download check
                ' starts. When the tokens match, nothing happens until the next tick.
                If Not (existedUpdateMd5 = GetMd5FromFileName(updateChecker.NewVersionFile)) Then
                    Dim resVer = GetCurrentVersion()
                    CheckNewVersion(resVer)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Disposes every MDI child so that each menu command starts from an empty workspace.
    ''' MdiChildren returns an array, so disposing children inside the loop does not disturb the
    ''' iteration.
    ''' </summary>
    Public Sub CloseForms()
        For Each frm As Form In Me.MdiChildren
            frm.Dispose()
        Next
    End Sub

    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        CloseForms()
        Dim registrationForm As New FrmRegistration
        registrationForm.ShowDialog()
    End Sub

    Private Sub mnuBakRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBakRes.Click
        CloseForms()

        ' Counts MDI children whose name contains "datalist" in any letter case. This runs after
        ' CloseForms, so it counts only children that Dispose left in place; the dialog opens only
        ' when that count is zero.
        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Dim frm As New BackupRestore
            frm.ShowDialog()
            ' ShowDialog returns only after the dialog closes, so disposing it here releases the
            ' form as soon as it is finished.
            frm.Dispose()
        End If

    End Sub

    Private Sub mnuBenefit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBenefit.Click
        CloseForms()

        ' Only one RollOverMsg may be open at a time. A second click while one is showing does
        ' nothing beyond closing the MDI children.
        If Application.OpenForms.OfType(Of RollOverMsg)().Count = 0 Then
            Dim benefitFormLocal As New RollOverMsg
            benefitFormLocal.Text = CurrMdiHostVm.BenefitPopup
            ' The two branches differ only in which message control is visible and, outside ACA,
            ' in moving cmdOK to Top 190. Both branches set the same 490 by 270 size.
            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
                benefitFormLocal.pnlEfileACAmsg.Visible = True
                benefitFormLocal.picEfileMsg.Visible = False
                benefitFormLocal.picTestPrint.Visible = False
                benefitFormLocal.Size = New Size(490, 270)

            Else
                benefitFormLocal.picEfileMsg.Visible = True
                benefitFormLocal.pnlEfileACAmsg.Visible = False
                benefitFormLocal.picTestPrint.Visible = False
                benefitFormLocal.cmdOK.Top = 190
                benefitFormLocal.Size = New Size(490, 270)
            End If
            benefitFormLocal.picTestPrint.Visible = False
            benefitFormLocal.picEfileMsg.Left = 2
            benefitFormLocal.pnlEfileACAmsg.Left = 2
            benefitFormLocal.cmdOK.Visible = True
            ' The form is shown modeless, so this handler returns at once. Its position is set
            ' after Show.
            benefitFormLocal.Show()
            ' The form is centred horizontally on the host's width. Example: host width 1001 gives
            ' (1001-490)/2 = 255.5, which CInt rounds to 256 using banker's rounding.
            benefitFormLocal.Left = CInt((Me.Width - benefitFormLocal.Width) / 2)
            benefitFormLocal.Top = 150
        End If
    End Sub

    ''' <summary>
    ''' Used by the Update menu. Every exception in this method is swallowed, so a failure simply
    ''' ends the update attempt without any message.
    ''' </summary>
    Private Sub StartUpdating()
        Try
            ' Each uninstall starts msiexec without waiting for it to finish. A Win32Exception
            ' raised while starting it skips only the uninstalls that remain, and the update check
            ' still runs.
            Try
                UninstallOldUpdater()
                UninstallOldTFPUpdater()
                UninstallOldACAUpdater()
            Catch ex As System.ComponentModel.Win32Exception ' msiexec is Windows-only; the check goes on without it
            End Try
            ' The timer is enabled before its interval is set, so the value from _interval takes
            ' effect once it is assigned. Each later tick runs Timer_Tick.
            Timer.Enabled = True
            Timer.Interval = CInt(_interval)
            ' A non-Nothing result means an updater file is already available. BUpdate is then set
            ' to True, which stops CheckForUpdate from reporting "latest version".
            Dim updateFile = CheckUpdaterOnStart()
            If updateFile IsNot Nothing Then
                MdiHostVm.BUpdate = True

                If MsgBox(GetProductName() & " has new update ready to install. Click " & """" & "OK" & """" & " to close the application and install the update. ", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                    RunUpdater(updateFile)
                End If


            Else
                Dim resVer = GetCurrentVersion()
                CheckNewVersion(resVer)
                ' This sleep blocks the UI thread for 3 seconds. DoEvents then processes the
                ' messages that queued up while it waited.
                Thread.Sleep(3000)
                Application.DoEvents()
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Either reports a missing connection in a modal dialog or creates a Downloading form for the
    ''' current version and product id. The internet test runs only when WillCheckInternetConnection
    ''' is set.
    ''' </summary>
    Private Sub CheckNewVersion(ByRef version As String)

        If CurrMdiHostVm.WillCheckInternetConnection AndAlso Not CurrMdiHostVm.IsInternetConnected() Then
            Dim frm As New NoConnection
            frm.lbCheckInternet.Left = 10
            frm.lbRegister.Visible = False
            frm.cmdClose.Text = CurrMdiHostVm.NoInternetButton
            frm.ShowDialog()
        Else
            Dim downLoadingForm As New Downloading(version, GetProductId())
            ' The Downloading instance is not shown here. DownLoadingForm_Closed runs when its
            ' FormClosed event fires and decides whether to offer the install.
            AddHandler downLoadingForm.FormClosed, AddressOf DownLoadingForm_Closed
        End If
    End Sub

    Private Sub DownLoadingForm_Closed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' The install prompt appears only when the close left a fully downloaded updater. It is
        ' skipped when the form's late-bound ByUser property is True.
        If CheckUpdater() = UpdaterStatus.Downloaded Then
            Dim updateFile = GetUpdater()
            If sender.ByUser = False AndAlso MsgBox(GetProductName() & " has new update ready to install. Click " & """" & "OK" & """" & " to close the application and install the update. " & vbNewLine & "", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                RunUpdater(updateFile)
            End If
        End If
    End Sub

    Private Function GetCurrentVersion() As String
        Dim currentVers = "0.0.0.0"
        Try
            currentVers = Application.ProductVersion
        Catch ex As Exception

        End Try
        Return currentVers
    End Function


    ''' <summary>
    ''' These three methods differ only in the product code passed to msiexec. "/x" uninstalls a
    ''' package and "/q" suppresses all msiexec UI.
    ''' </summary>
    Private Sub UninstallOldUpdater()
        Using myProcess = New Process
            With myProcess.StartInfo
                .FileName = "msiexec"
                .Arguments = " /x {CC195AF7-D864-4814-AE37-98E4473E0BA0} /q"
            End With
            ' Start does not wait for msiexec to exit. The Using block disposes only the Process
            ' object and leaves the running msiexec untouched.
            myProcess.Start()
        End Using
    End Sub

    Private Sub UninstallOldTFPUpdater()
        Using myProcess = New Process
            With myProcess.StartInfo
                .FileName = "msiexec"
                .Arguments = " /x {4662CF35-785D-4577-A834-4263FF084007} /q"
            End With
            myProcess.Start()
        End Using
    End Sub

    Private Sub UninstallOldACAUpdater()
        Using myProcess = New Process
            With myProcess.StartInfo
                .FileName = "msiexec"
                .Arguments = " /x {8CA5E163-C2A0-44F1-BB2A-2824370EDF92} /q"
            End With
            myProcess.Start()
        End Using
    End Sub

    Private Sub mnuVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVideo.Click
        ' The ACA setting opens VideoFileAca. Every other SoftwareVersion opens VideoFile.
        If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
            ShellUtil.Open(CurrMdiHostVm.VideoFileAca)
        Else
            ShellUtil.Open(CurrMdiHostVm.VideoFile)
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        ' BUpdate is reset so that CheckForUpdate below reflects only what this StartUpdating call
        ' found.
        MdiHostVm.BUpdate = False
        StartUpdating()
        CheckForUpdate()
    End Sub

    Private Sub mnuRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRequest.Click
        ShellUtil.Open(CurrMdiHostVm.ExtensionRequest)

    End Sub
    Private Sub CheckForUpdate()
        Dim status = CheckUpdater()
        ' Because status must equal NotDownloaded, the Downloaded and Downloading tests add
        ' nothing. The message therefore appears only when BUpdate is False, no Downloading form
        ' is open and no updater exists.
        If (Not MdiHostVm.BUpdate) AndAlso Not (Application.OpenForms.OfType(Of Downloading)().Any() OrElse (status = UpdaterStatus.Downloaded)) AndAlso (status <> UpdaterStatus.Downloading) AndAlso (status = UpdaterStatus.NotDownloaded) Then
            MsgBox("This is the latest version:  " + Application.ProductVersion + ".", MsgBoxStyle.Information, Text)
        End If

    End Sub
    ''' <summary>
    ''' Returns an empty string when the application settings are empty. Otherwise the name depends
    ''' on SoftwareVersion, and any value other than Laserlink or TFP takes the final branch.
    ''' </summary>
    Private Function GetProductName()
        Dim productName = String.Empty
        If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then

            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Laserlink Then
                productName = "LaserLink for 2020"
            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.TFP Then
                productName = "TFP for 2020"

            Else
                productName = "ACA for 2020"

            End If
        End If

        Return productName
    End Function

    ''' <summary>
    ''' Follows the same selection as GetProductName. It returns 0, the Integer default, when the
    ''' application settings are empty.
    ''' </summary>
    Private Function GetProductId()
        Dim productId As Integer
        If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then

            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Laserlink Then
                productId = CurrMdiHostVm.ProductIdLaserlink

            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.TFP Then
                productId = CurrMdiHostVm.ProductIdTfp
            Else
                productId = CurrMdiHostVm.ProductIdAca
            End If
        End If
        Return productId
    End Function

    Private Sub mnuSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSummary.Click
        CloseForms()

        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Try
                ' Data is loaded before the Reports form is built, so that the form sees current
                ' data. A load error lands in the Catch below as an information box.
                CurrMdiHostVm.GetData()
                Dim rptForm As New Reports(CurrMdiHostVm)
                rptForm.cboReports.Text = (CurrMdiHostVm.ReportSummary)
                ' The change handler is called directly so that the form acts on the report name
                ' preset in cboReports before it is shown.
                rptForm.cboReports_SelectedValueChanged(sender, e)
                rptForm.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
            End Try
        End If
    End Sub

    Private Sub mnuMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMaster.Click
        CloseForms()

        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Try
                CurrMdiHostVm.GetData()
                Dim rptForm As New Reports(CurrMdiHostVm)
                rptForm.cboReports.Text = (CurrMdiHostVm.ReportMaster)
                ' The master report opens without calling the change handler. Its payer, recipient
                ' and tax-form filters are disabled and the tax-form list is emptied.
                rptForm.pnlPayer.Enabled = False
                rptForm.pnlRecipient.Enabled = False
                rptForm.cboTaxForms.Items.Clear()
                rptForm.cboTaxForms.Enabled = False
                rptForm.pnlTaxForm.Enabled = False
                rptForm.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
            End Try
        End If
    End Sub

    Private Sub mnuPayerRecipients_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPayerRecipients.Click
        CloseForms()

        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Try
                CurrMdiHostVm.GetData()
                Dim rptForm As New Reports(CurrMdiHostVm)
                ' Under ACA the window title and the preset report both change. Other settings
                ' keep the default title and preset the payer list.
                If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
                    rptForm.Text = (CurrMdiHostVm.AcaReportTitle)
                    rptForm.cboReports.Text = (CurrMdiHostVm.AcaReportCompanyList)
                Else
                    rptForm.cboReports.Text = (CurrMdiHostVm.ReportPayerList)

                End If

                rptForm.cboReports_SelectedValueChanged(sender, e)
                rptForm.cboSort.Enabled = True
                rptForm.cmdPreview.Enabled = True

                rptForm.cboRecipient.Enabled = False
                rptForm.pnlRecipient.Enabled = False
                rptForm.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
            End Try
        End If
    End Sub

    Private Sub mnuTotals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTotals.Click
        CloseForms()

        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Try
                CurrMdiHostVm.GetData()
                Dim rptForm As New Reports(CurrMdiHostVm)
                rptForm.cboReports.Text = (CurrMdiHostVm.ReportTotals)
                rptForm.cboReports_SelectedValueChanged(sender, e)
                rptForm.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Empties the Temp folder under the program directory but keeps the folder itself. Any error,
    ''' including a missing folder, ends the cleanup silently at that point.
    ''' </summary>
    Private Sub CleanUpTempFolder()
        Try
            Dim tempFolder = My.Application.Info.DirectoryPath & "\" & "Temp"
            Dim di As New IO.DirectoryInfo(tempFolder)
            For Each file As IO.FileInfo In di.GetFiles
                file.Delete()
            Next
            For Each dir As IO.DirectoryInfo In di.GetDirectories
                dir.Delete(True)
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the Temp folder the same way, but without error handling. A missing Temp folder or a
    ''' locked file therefore throws to the caller before the move.
    ''' </summary>
    Private Sub MoveUpdaterToTemp(ByRef updateFile As FileInfo)
        Dim folderName = "Temp"
        Dim tempFolder = My.Application.Info.DirectoryPath & "\" & folderName
        Dim di As New IO.DirectoryInfo(tempFolder)
        For Each file As IO.FileInfo In di.GetFiles
            file.Delete()
        Next
        For Each dir As IO.DirectoryInfo In di.GetDirectories
            dir.Delete(True)
        Next

        ' After MoveTo, the FileInfo points at the new location inside Temp.
        updateFile.MoveTo(tempFolder & "\" & updateFile.Name)
    End Sub

    ''' <summary>
    ''' Returns the third "_"-separated part of the name with ".msi" removed, but only when that
    ''' part is exactly 32 characters long; otherwise it returns an empty string.
    ''' </summary>
    Private Function GetMd5FromFileName(ByRef fileName As String)
        Dim res = String.Empty
        Try

            Dim newName = fileName.Replace(".msi", "")
            ' Example: "Setup_3_<32 chars>.msi" splits into three parts and returns the last one.
            ' A name with only two parts passes the Count test but throws on index 2, and the
            ' Catch turns that into an empty result.
            If newName.Split("_"c).Count > 1 AndAlso newName.Split("_"c)(2).Length = 32 Then
                res = newName.Split("_"c)(2)
            End If
        Catch

        End Try


        Return res
    End Function

    Private Sub mnuEfileAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfileAccount.Click
        ' An unavailable e-file service only shows CurrMdiHostVm.EfileAvailable and leaves the MDI
        ' children open.
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        CloseForms()
        Dim LoginInForm As New CreateAcount(CurrMdiHostVm)
        LoginInForm.StartPosition = FormStartPosition.CenterParent
        LoginInForm.ShowDialog()
        ' Both accepted results unlock the same four e-file menus and disable the account menu.
        ' Any other result leaves the menus unchanged.
        If LoginInForm.GetLoginin = "getLoginin" Then
            Me.mnuEfileAccount.Enabled = False
            Me.mnuElectronicFiling.Enabled = True
            Me.mnuEfileProgress.Enabled = True
            Me.mnuEfileSite.Enabled = True
            Me.mnuEfileSettings.Enabled = True
        ElseIf LoginInForm.GetLoginin = "getchange" Then
            Me.mnuEfileAccount.Enabled = False
            Me.mnuElectronicFiling.Enabled = True
            Me.mnuEfileProgress.Enabled = True
            Me.mnuEfileSite.Enabled = True
            Me.mnuEfileSettings.Enabled = True
        End If
    End Sub
    Private Sub mnuElectronicFiling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuElectronicFiling.Click
        ' Unlike the other e-file commands, this one closes the MDI children before checking
        ' availability.
        CloseForms()
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        ' E-filing is blocked while a downloaded updater waits. The user can install it or cancel,
        ' and cancelling does not open the login.
        If CheckUpdater() = UpdaterStatus.Downloaded Then
            If MsgBox(GetProductName() & " has new update ready to install. Click " & """" & "OK" & """" & " to close the application and install the update. " & vbNewLine & "Note: The application needs to be updated to e-file the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                RunUpdater(GetUpdater())

            End If

        Else
            ' The third argument tells LoginIn which e-file screen to open after login. The
            ' progress, site and settings commands below pass their own values.
            Dim LoginInForm As New LoginIn(CurrMdiHostVm, Me, "ElectronicFiling")
            LoginInForm.StartPosition = FormStartPosition.CenterScreen
            LoginInForm.ShowDialog()
        End If
    End Sub

    Private Sub mnuEfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfile.Click
        ' The message does not end the handler. CheckEfileAvailable runs whether or not the
        ' service is available.
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
        End If
        CheckEfileAvailable()
    End Sub
    Private Sub FTECalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTECalculator.Click
        CloseForms()
        Dim active = (From child As Form In Me.MdiChildren
                      Where child.Name.ToLower.Contains("datalist")
                      Select 1).Count
        If active <= 0 Then
            Dim FTECalculatorForm As New FteCalculator
            FTECalculatorForm.ShowDialog()
            FTECalculatorForm.Dispose()
        End If
    End Sub

    Private Sub picQuickHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picQuickHelp.Click
        ' QuickHelp is a path relative to the program directory; ShellUtil.Open opens it with the
        ' program associated with its file type.
        Dim filePath = My.Application.Info.DirectoryPath & "\" + CurrMdiHostVm.QuickHelp
        ShellUtil.Open(filePath)
        ' The cursor is reset after the open call because the hover handler below sets it to a
        ' hand.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub picQuickHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picQuickHelp.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub picQuickHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picQuickHelp.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuEfileProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfileProgress.Click
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        CloseForms()
        Dim LoginInForm As New LoginIn(CurrMdiHostVm, Me, "EfileProgress")
        LoginInForm.StartPosition = FormStartPosition.CenterScreen
        LoginInForm.ShowDialog()


    End Sub

    Private Sub mnuEfileSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfileSite.Click
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        CloseForms()
        Dim LoginInForm As New LoginIn(CurrMdiHostVm, Me, "EfileSite")
        LoginInForm.StartPosition = FormStartPosition.CenterScreen
        LoginInForm.ShowDialog()

    End Sub

    Private Sub mnuEfileSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEfileSettings.Click
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        CloseForms()
        Dim LoginInForm As New LoginIn(CurrMdiHostVm, Me, "EfileSettings")
        LoginInForm.StartPosition = FormStartPosition.CenterScreen
        LoginInForm.ShowDialog()

    End Sub
    ''' <summary>
    ''' UpgradeVersion receives this window as well as the view model. It is disposed as soon as its
    ''' modal dialog closes.
    ''' </summary>
    Private Sub mnuUpgradeToXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgradeToXL.Click
        CloseForms()
        Dim updateForm = New UpgradeVersion(CurrMdiHostVm, Me)
        updateForm.ShowDialog()
        updateForm.Dispose()
    End Sub
End Class
