#Region "Imports statements"
Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

#End Region 'End region for Imports statemnets

Friend Class BackupRestore

#Region "Class Properties"
    Private Property CurrMdiHostVm As New MdiHostVm
    Private Property Vm As New BackupRestoreVm

#End Region 'End Region for Class Properties

#Region "Event procedures"

    Private Sub cmdBackup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackup.Click
        ' Every ".db" in the name is removed and a 12-digit MMddyyyyHHmm stamp appended, so
        ' "data.db" gives "data_" followed by 12 digits.
        Dim sDbName As String = Replace(Vm.BackupDbName, ".db", "") & "_" & DateTime.Now.ToString("MMddyyyyHHmm")
        Dim dlgSaveFile As New SaveFileDialog
        Dim sErrStr As String = String.Empty

        'Set properties for the backup file save dialog
        dlgSaveFile.InitialDirectory = Vm.BackupPath
        dlgSaveFile.FileName = sDbName
        dlgSaveFile.Filter = Vm.BackupFilter
        ' No overwrite prompt, because an existing file is refused outright below, so earlier
        ' backups are never replaced.
        dlgSaveFile.OverwritePrompt = False

        'Get the file to save too
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            If System.IO.File.Exists(dlgSaveFile.FileName) Then
                MsgBox("Cannot overwrite a previous backup.  Please save it with a different name.", MsgBoxStyle.Exclamation, "Backup Database")
                Exit Sub
            Else
                ' Paths containing an apostrophe are refused before any backup runs.
                If InStr(dlgSaveFile.FileName, "'") <> 0 Then
                    MsgBox("Can not backup to the directory: invalid character in path", MsgBoxStyle.OkOnly, "Backup Database")

                Else
                    Dim SaveLocation As String = dlgSaveFile.FileName

                    'Change the mouse icon to the wait cursor while the save is being done.
                    Me.Cursor = Cursors.WaitCursor

                    ' An empty result shows no message and leaves the dialog open.
                    sErrStr = Vm.BackupDb(SaveLocation)

                    'Change the mouse icon back to the default PC pointer.
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If

        'Let the user know the result of the backup
        Try
            ' Also empty when the save dialog was cancelled.
            If sErrStr <> String.Empty Then
                MsgBox(sErrStr, MsgBoxStyle.Information, "Backup Database")
                ' From the closing prompt (Vm.BExit), the main window goes on closing once this form is closed.
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure while reporting the result just closes the form.
            Me.Close()
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestore.Click
        Dim strQuestion As String
        Dim strTitle As String
        Dim sRestoredDbFullPath As String
        'Confirms restore
        strQuestion = "Restoring the database will reload the database you select from "
        strQuestion = strQuestion & "previously saved backup database file." & vbCrLf & vbCrLf
        strQuestion = strQuestion & "Restore function is for same year software. " & vbCrLf
        strQuestion = strQuestion & "If you are rolling the data from previous year use the Import prior year feature under Utilities."

        strTitle = "Restoring " & Vm.SoftwareName & " Database" 'Title of the message box if user wants to continue

        ' The default button is the second one, labelled Cancel; only a No result stops the
        ' restore.
        StringUtil.RetVar = MyMsg.XMsgBox(strQuestion, strTitle, MyMsg.FlagType.MsgBoxYesNo + MyMsg.FlagType.MsgBoxIcon, MyMsg.DefaultButton.Button2, 0, 0, "OK", "Cancel", "", Nothing, 0)
        If StringUtil.RetVar <> MsgBoxResult.No Then

            'Get file to restore
            sRestoredDbFullPath = OpenFileDialogUtil.OpenFileDialogBackupDb("", "")

            'Restores Db file
            If sRestoredDbFullPath <> String.Empty Then
                ' The same apostrophe rule as for backups.
                If InStr(sRestoredDbFullPath, "'") <> 0 Then
                    MsgBox("Can not restore from the directory: invalid character in path", MsgBoxStyle.OkOnly, "Restore Database")
                Else
                    'Change the mouse icon to the wait cursor while the restore is being done.
                    Me.Cursor = Cursors.WaitCursor
                    ' Only a non-empty result is taken as a finished restore, which closes the
                    ' program.
                    Dim retStr As String = Vm.RestoreDb(sRestoredDbFullPath)

                    'Change the mouse icon back to the default PC pointer.
                    Me.Cursor = Cursors.Default

                    'Lets close the software
                    If retStr <> String.Empty Then
                        MsgBox("Database of " & Vm.SoftwareName & " has been restored." & Chr(13) & Chr(10) & "The software will now close.", MsgBoxStyle.Information, "Restore Database")
                        MdiHost.Dispose()
                        End ' Mono keeps its message loops running once the main window is disposed
                    End If
                End If

            End If
        End If

    End Sub

    Private Sub BackupRestore_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The parts are joined with no separators, so each must carry its own spacing.
        Me.Text = Vm.BackupRestoreTitle & Vm.SoftwareName & Vm.BackupDbName
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        Dim SoftwareName As String = Vm.SoftwareName
        Dim currentHelpFile As String
        ' "ACA" is checked first, so a name containing both goes to the ACA help file; any other
        ' name gets the Tfp file.
        If SoftwareName.Contains("ACA") Then
            currentHelpFile = CurrMdiHostVm.HelpFileAca
        Else
            If SoftwareName.Contains("LaserLink") Then
                currentHelpFile = CurrMdiHostVm.Helpfile
            Else
                currentHelpFile = CurrMdiHostVm.HelpfileTfp
            End If

        End If
        ' The help file is looked up in the executable's folder.
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & currentHelpFile, HelpNavigator.Topic, Vm.BackupHelpTopic)


    End Sub

#End Region 'End Region for event procedures

End Class 'End Class statement Friend partial class BackupRestore
