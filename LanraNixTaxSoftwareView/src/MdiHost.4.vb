' Startup, shutdown and a few menu actions of the main window that hosts the other forms. The load
' handler admits only one running copy, using a named mutex plus a file lock. It then brands the
' window from its title and checks the database version before starting a background update
' thread. Next it walks the user through registration, last-year import, menu setup, the tutorial
' and the e-file offer. CurrMdiHostVm.BInitial stays True from the start of loading until the end,
' and while it is set the closing and exit handlers refuse to shut the window. Closing, exit and
' the menu handlers all go on only when no child whose name contains "datalist" is still open.
Imports System.Threading
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Class MdiHost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A new PrinterSettings describes the system default printer, so its name is the default
    ''' printer's name. If reading it throws, the user sees the error and an empty string is
    ''' returned.
    ''' </summary>
    Public Function GetDefaultPrinterName() As String
        Dim printer As New PrinterSettings
        Dim defaultPrinter As String = String.Empty
        Try
            defaultPrinter = printer.PrinterName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Capturing Default Printer")
        End Try

        defaultPrinter = defaultPrinter
        Return defaultPrinter
    End Function
    ''' <summary>
    ''' Mono shares a named mutex only within one process; a lock on a file named like the mutex in
    ''' the temp folder holds across processes and ends with the process. Only a lock held by another
    ''' copy refuses the start.
    ''' </summary>
    Private _instanceLock As IO.FileStream
    Private Function LockInstanceFile(name As String) As Boolean
        Try
            ' The file is shared for reading and writing, so a second copy can still open it. What
            ' refuses that copy is the byte-range lock on the next line, not the open.
            _instanceLock = New IO.FileStream(IO.Path.Combine(IO.Path.GetTempPath(), name & ".lock"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            _instanceLock.Lock(0, 1)
        Catch ex As Exception
            ' If the stream was never created (the temp file could not be opened), the start is
            ' allowed. If it was created, the exception came from Lock, meaning the byte is
            ' already held, and False refuses the start.
            Return _instanceLock Is Nothing
        End Try
        Return True
    End Function
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            CurrMdiHostVm.BInitial = True
            ' The mutex and lock-file name is the executable's file name only, so copies started
            ' from different folders under the same file name also exclude each other.
            Dim thispath As String = System.IO.Path.GetFileName(System.Environment.GetCommandLineArgs(0))

            '****START - make sure only one instance of this application is running
            _objMutex = New Mutex(False, thispath)
            ' WaitOne(0) tests the mutex without blocking. OrElse means the file lock is attempted
            ' only after the mutex was acquired.
            If Not (_objMutex.WaitOne(0, False)) OrElse Not LockInstanceFile(thispath) Then
                _objMutex.Close()
                _objMutex = Nothing
                MsgBox("A copy of application is already running!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
                End
            End If
            '****END - make sure only one instance of this application is running

            FTECalculator.Enabled = False
            FTECalculator.Visible = False
            If CurrMdiHostVm.GetApplicationSettings <> String.Empty Then
                Me.Text = ViewModel.BaseVm.SoftwareTitle

            End If

            CurrMdiHostVm.TaxSoftware = Me.Text

            ' Only an exact match with this one title string switches the icon, the background and
            ' the data menu caption. The two checks below match substrings of the title instead.
            If CurrMdiHostVm.TaxSoftware = "2020 ACA Software by LanraNix" Then
                Me.Icon = My.Resources.ACA_App
                Me.BackgroundImage = My.Resources.ACA_Background
                mnuData.Text = CurrMdiHostVm.AcaMenuDataText

            End If

            If Me.Text.Contains("LaserLink") Then
                Me.Icon = My.Resources.LSL_App
                Me.BackgroundImage = My.Resources.LSL_Background

            ElseIf Me.Text.Contains("TFP") Then
                Me.Icon = My.Resources.TFP_App
                Me.BackgroundImage = My.Resources.TFP_background
            End If
            Me.Cursor = Cursors.WaitCursor
            If Not CurrMdiHostVm.IsExistedVersion() Then
                CurrMdiHostVm.CreateTitleVersionInSetting()
            End If
            Dim version As String = "v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." &
                               My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            If CurrMdiHostVm.IsDifferentVersion(version) Then
                Dim f As New DbUpdate
                f.ShowDialog()

            End If
            Me.Cursor = Cursors.Default
            Dim tmp_thread As System.Threading.Thread
            ' StartUpdating runs on its own thread while the dialogs below keep the UI thread, so
            ' the two run at the same time.
            tmp_thread = New System.Threading.Thread(AddressOf StartUpdating)
            tmp_thread.Start()

            Dim regDetails As String = CurrMdiHostVm.CheckRegistration()
            ' CheckRegistration reports an unregistered copy as the string "False". Only a copy
            ' that was registered before this check is offered the last-year data import.
            If CurrMdiHostVm.BInitial AndAlso regDetails = "False" Then
                Dim frmReg As New FrmRegistration()
                frmReg.ShowDialog()
            End If
            Dim rvm As New ViewModel.RolloverDataVm
            Dim lpt As String
            If CurrMdiHostVm.BInitial And regDetails <> "False" Then
                lpt = rvm.CheckLastYearDataImport()
                ' "NoAction" means nothing to import; any other value is treated as the path to
                ' prefill in the import form.
                If Not lpt = "NoAction" Then
                    Dim frmImportLys As New RollOverData
                    frmImportLys.txtPath.Text = lpt
                    frmImportLys.ShowDialog()
                End If
            End If
            AddEventHandlers()
            CheckEfileAvailable()

            Dim menuBuilder As New MenuBuilder(enums.ApplicationPermissionEnum.none)
            mnuAboutTaxSoftware.Text = "About " & ViewModel.BaseVm.SoftwareTitle

            If CurrMdiHostVm.GetApplicationSettings <> String.Empty Then

                ' The permission stored in the settings picks which menu set is built. Any value
                ' other than the first two falls into the last branch.
                If CurrMdiHostVm.SoftwareVersion = enums.ApplicationPermissionEnum.lsl Then
                    menuBuilder.MenuLsl()
                    menuBuilder.LslMenuList(True)
                    menuBuilder.TfpMenuList(False)
                    menuBuilder.AcaMenuList(False)

                    MainMenuStrip1 = New MenuStrip

                    ' When the XL check passes, the upgrade entry and its divider are hidden and "
                    ' - XL Version" is appended to both the About caption and the window title.
                    If CurrMdiHostVm.CheckXLversion() Then
                        mnuDivider5.Visible = False
                        mnuUpgradeToXL.Visible = False
                        mnuAboutTaxSoftware.Text = "About " & ViewModel.BaseVm.SoftwareTitle & " - XL Version"
                        Me.Text = ViewModel.BaseVm.SoftwareTitle & " - XL Version"

                    End If


                ElseIf CurrMdiHostVm.SoftwareVersion = enums.ApplicationPermissionEnum.tfp Then

                    menuBuilder.TfpMenuList(False)
                    menuBuilder.LslMenuList(True)
                    menuBuilder.AcaMenuList(False)

                    menuBuilder.MenuTfp()

                    MainMenuStrip1 = New MenuStrip
                Else
                    menuBuilder.MenuAca()

                    menuBuilder.AcaMenuList(True)
                    menuBuilder.TfpMenuList(False)
                    menuBuilder.LslMenuList(False)

                    MainMenuStrip1 = New MenuStrip


                    mnuTotals.Visible = False

                End If
            End If

            mnuUserGuide.Text = String.Format("{0} User Guide", ViewModel.BaseVm.SoftwareTitle)

            Dim vmTuto As New ViewModel.TutorialOnScreenVm
            If vmTuto.CheckTutorial() Then
                Dim frmtuto As New TutorialOnScreen
                frmtuto.Show()
                CurrMdiHostVm.BTutorial = False
            End If
            CleanUpTempFolder()

            CheckEfileAvailable()
            CurrMdiHostVm.DefaultPrinter = GetDefaultPrinterName()
            ' The offer to export payers and recipients stands until it is taken or refused.
            If CurrMdiHostVm.IsEfileAvailable AndAlso New ViewModel.OptionToEfileVm().IsOffered() Then
                Using offer As New OptionToEfile With {.CurrMdiHostVm = CurrMdiHostVm}
                    offer.ShowDialog()
                End Using
            End If

            CurrMdiHostVm.BInitial = False
        Catch ex As Exception
            ' Any failure during startup leaves the window open with every top-level menu
            ' disabled. BInitial is cleared so the window can still be closed.
            Dim message As String = ex.Message
            MsgBox("A database related issue is happening, please contact customer support or try to update the software." & vbCrLf & vbCrLf & message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
            CurrMdiHostVm.BInitial = False
            mnuFile.Enabled = False
            mnuData.Enabled = False
            FTECalculator.Enabled = False
            mnuTaxForm.Enabled = False
            mnuPrint.Enabled = False
            mnuEfile.Enabled = False
            mnuReports.Enabled = False
            mnuMaintenance.Enabled = False
            mnuHelp.Enabled = False

            Exit Sub
        End Try

    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.FormClosing
        Dim closeAction As Boolean = False

        ' While loading is still under way, the close is cancelled and the user is told to wait.
        If CurrMdiHostVm.BInitial Then
            MsgBox("Initializing ...  Please wait.", MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
            e.Cancel = True
            closeAction = True
        End If
        If Not closeAction Then
            For Each child As Form In Me.MdiChildren
                child.Close()
            Next

            ' A "datalist" child that is still open after the close requests means that close did
            ' not go through. Saving the data path, cleaning up and the backup prompt are then
            ' skipped.
            If Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count <= 0 Then

                CurrMdiHostVm.SaveDataPathLocation()
                CurrMdiHostVm.CleanUpTempFolder()

                Try

                    CurrMdiHostVm.BExit = False


                    Dim response As MsgBoxResult

                    ' Yes sets BExit and opens the backup dialog. No compacts the database. Any
                    ' other result, or any exception in this block, lets the close go on without
                    ' either step.
                    response = MsgBox("We recommend you back up data after every use." & vbCrLf &
                                    "Would you like to back up your data now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Data Backup")

                    If response = MsgBoxResult.Yes Then

                        CurrMdiHostVm.BExit = True
                        Dim updateWindow As New BackupRestore
                        updateWindow.ShowDialog()
                        updateWindow.Dispose()

                    ElseIf response = MsgBoxResult.No Then
                        CurrMdiHostVm.CompactDb()
                        e.Cancel = False
                    End If

                Catch ex As Exception
                End Try

            End If

        End If

    End Sub
    Private Sub frmMain_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Forces an immediate repaint of the whole form, including the background image set during
        ' loading.
        Me.Refresh()
    End Sub
    Private Sub mnuManageFilersAndRecipients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManageFilersAndRecipients.Click

        CloseForms()
        ' The form is opened only when no "datalist" child is left after CloseForms.
        If Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count <= 0 Then

            Try
                ' An already open instance is shown again instead of opening a second one.
                Dim frm As Form = MdiChildren.FirstOrDefault(Function(f) TypeOf f Is ManagePayersAndRecipients)
                If frm IsNot Nothing Then
                    frm.Show()

                Else
                    Dim ManagePayersAndRecipientsFrm As New ManagePayersAndRecipients(CurrMdiHostVm)
                    ManagePayersAndRecipientsFrm.Show()
                End If
                Dim vmTutorial As New ViewModel.TutorialOnScreenVm
                If vmTutorial.CheckTutorial() Then
                    Dim frmtuto As New TutorialOnScreen
                    frmtuto.Show()
                    ' Opens the tutorial on the second page of both of its tab controls.
                    frmtuto.tabTutorial.SelectedIndex = 1
                    frmtuto.TabACAguide.SelectedIndex = 1

                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Payer/Recipient")
            End Try
        End If
    End Sub

    Private Sub mnuAboutTaxSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutTaxSoftware.Click
        CloseForms()

        If Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count <= 0 Then
            Dim NewForm As New AboutSoftware
            NewForm.ShowDialog()
            ' The dialog is modal, so it is disposed only after the user closes it.
            NewForm.Dispose()
        End If
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        If Not CurrMdiHostVm.BInitial Then
            ' Child forms are closed first, so that any child which stays open blocks the exit.
            ' Me.Close then raises FormClosing, which closes children and checks "datalist" again
            ' before saving.
            For Each child As Form In Me.MdiChildren
                child.Close()
            Next

            If Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count <= 0 Then
                Me.Close()
            End If
        Else
            MsgBox("Initializing ...  Please wait.", MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
        End If

    End Sub

End Class
