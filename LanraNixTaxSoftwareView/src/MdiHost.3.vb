#Region "Imports"

Imports System.IO
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel

#End Region

Partial Friend Class MdiHost
    Inherits Form


#Region "Member Variables"

    Public WithEvents mnuEfiledStatus As ToolStripMenuItem

#End Region

    ''' <summary>
    ''' Every menu and popup item is routed to the one mnuIrsForm_Click, so that handler must tell
    ''' the forms apart by its sender. Each AddHandler adds another subscription, so this must run
    ''' only once or every click would open its form more than once.
    ''' </summary>
    Public Sub AddEventHandlers()

        AddHandler mnu1096.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098E.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098T.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099A.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Cap.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Div.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099G.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Int.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Ltc.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099misc.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099nec.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Oid.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Patr.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Q.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099R.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099S.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Sa.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu3921.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu3922.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu5498.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu5498Esa.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu5498sa.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2g.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW3.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2c.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW3C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1095B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1095C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1094B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1094C.Click, AddressOf mnuIrsForm_Click

        AddHandler popup1098.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1098E.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1098T.Click, AddressOf mnuIrsForm_Click

        AddHandler popup1099A.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099C.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Cap.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Div.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099G.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Int.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Ltc.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Misc.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Nec.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Oid.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Patr.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Q.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099R.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099S.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Sa.Click, AddressOf mnuIrsForm_Click

        AddHandler popup3921.Click, AddressOf mnuIrsForm_Click
        AddHandler popup3922.Click, AddressOf mnuIrsForm_Click

        AddHandler popup5498.Click, AddressOf mnuIrsForm_Click
        AddHandler popup5498Esa.Click, AddressOf mnuIrsForm_Click
        AddHandler popup5498Sa.Click, AddressOf mnuIrsForm_Click

        AddHandler popupW2g.Click, AddressOf mnuIrsForm_Click

        AddHandler popup1096.Click, AddressOf mnuIrsForm_Click

        AddHandler popupW2.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW2c.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW3.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW3c.Click, AddressOf mnuIrsForm_Click

        AddHandler popup1095B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1095C.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1094B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1094C.Click, AddressOf mnuIrsForm_Click

        ' The ACA menu items are wired only when the window title contains "ACA"; otherwise their
        ' clicks reach no handler added here.
        If Text.Contains("ACA") Then
            AddHandler acaMnu1095B.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1095C.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1094B.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1094C.Click, AddressOf mnuIrsForm_Click
        End If
    End Sub

    ''' <summary>
    ''' Returns the first .msi or .exe in the update folder only when it passes the checksum test
    ''' and the update checker offers a new version file whose name yields the same value. A stale
    ''' installer is moved to temp, a corrupt one is deleted, and any exception is swallowed so the
    ''' result stays Nothing.
    ''' </summary>
    Public Function CheckUpdaterOnStart() As FileInfo
        Dim result As FileInfo = Nothing

        Try
            Dim updaterFile As FileInfo = Nothing
            Dim directory = New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim updaterFiles As FileInfo() = directory.GetFiles()
            ' Extensions are lowercased before comparing, so a name ending in ".MSI" or ".Exe"
            ' also counts as an installer.
            Dim files = updaterFiles.Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")

            If files.Count > 0 Then

                ' The folder is listed a second time and the first match of that listing is taken;
                ' which file comes first is whatever GetFiles returns.
                Dim updateFile As FileInfo = directory.GetFiles().Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")(0)

                Dim md5 = GetMd5FromFileName(updateFile.Name)

                ' A name that yields no value is left in the folder untouched, and Nothing is
                ' returned.
                If Not String.IsNullOrEmpty(md5) Then
                    If DataEncryption.CheckMd5(updateFile.FullName, md5) Then
                        Dim updateChecker = New UpdateChecker(GetCurrentVersion(), GetProductId)
                        updateChecker.CheckNewVersion()

                        ' With no newer version on offer, the downloaded installer is moved out of
                        ' the update folder instead of being run.
                        If String.IsNullOrEmpty(updateChecker.NewVersionFile) Then
                            MoveUpdaterToTemp(updateFile)
                        Else
                            ' The file is kept only when the offered file's name yields the same
                            ' value as the local one, which ties the local installer to the
                            ' version currently on offer.
                            If Not String.IsNullOrEmpty(updateChecker.NewVersionFile) AndAlso md5 = GetMd5FromFileName(updateChecker.NewVersionFile) Then
                                updaterFile = updateFile
                            Else
                                MoveUpdaterToTemp(updateFile)
                            End If
                        End If
                    Else
                        ' A file whose content fails the check is deleted here, so the next check
                        ' starts from an empty folder.
                        updateFile.Delete()
                    End If
                End If
            End If

            result = updaterFile

        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Picks the first .msi or .exe in the update folder with no checksum or version test; it
    ''' returns Nothing when there is none or when listing the folder throws.
    ''' </summary>
    Function GetUpdater() As FileInfo
        Dim result As FileInfo = Nothing

        Try
            Dim directory = New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim files As FileInfo() = directory.GetFiles()

            Dim list = files.Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")

            If list.Count > 0 Then
                result = directory.GetFiles().Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")(0)
            Else
                result = Nothing
            End If

        Catch ex As Exception

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reports Downloaded when the first installer passes the checksum test and Downloading when it
    ''' fails, so a file that does not match yet counts as still in progress. None is returned when
    ''' there is no installer, when its name yields no value, or on any exception.
    ''' </summary>
    Function CheckUpdater() As UpdaterStatus
        Dim result As UpdaterStatus = UpdaterStatus.None

        Try
            Dim directory = New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim updaterFiles As FileInfo() = directory.GetFiles()

            Dim files = updaterFiles.Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")
            If files.Count > 0 Then

                Dim updateFile As FileInfo = directory.GetFiles().Where(Function(file) file.Extension.ToLower() = ".msi" OrElse file.Extension.ToLower() = ".exe")(0)

                Dim md5 = GetMd5FromFileName(updateFile.Name)

                If Not String.IsNullOrEmpty(md5) Then
                    If DataEncryption.CheckMd5(updateFile.FullName, md5) Then
                        result = UpdaterStatus.Downloaded
                    Else
                        result = UpdaterStatus.Downloading
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

        Return result
    End Function

    Sub RunUpdater(updateFile As FileInfo)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The database is backed up before the installer starts, and a failed backup skips the
            ' install through the Catch below.
            CurrMdiHostVm.BackupDatabasePriorUpdate()
            Me.Cursor = Cursors.Default
            Dim proc As Process = New Process()
            ' An .exe installer is started directly, while any other file goes through msiexec.
            If updateFile.Extension.ToLower() = ".exe" Then
                proc.StartInfo.FileName = updateFile.FullName
            Else
                proc.StartInfo.FileName = "msiexec"
                ' The path is wrapped in quotes so that a folder name containing spaces reaches
                ' msiexec as one argument.
                proc.StartInfo.Arguments = " /i """ + updateFile.FullName + """"
            End If
            proc.Start()
            Dim currentProcess As Process = Process.GetCurrentProcess()
            ' Kill ends the process at once, so no form closing handlers run and nothing after
            ' this call executes.
            currentProcess.Kill()
        Catch ex As Exception
            ' The cursor is reset here as well, because the failure may have come during the
            ' backup while the wait cursor was showing.
            Me.Cursor = Cursors.Default
            MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
