' Handles the host form's menu commands for e-file account details, payer-list export, deadlines
' and e-filed status, and sets which e-file menu items are enabled. Most paths first check
' CurrMdiHostVm.IsEfileAvailable. Export and menu setup both read the IsUsed column of the first
' row returned from the TaxSoftwareConnection SQLite database, and a value of "True" means an
' e-file account exists. That value decides whether the user gets a login dialog or an
' account-creation dialog, and which menu items are usable. CloseForms runs before the modal
' dialogs are shown.
Imports System.IO
Imports System.Configuration
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.View.Help
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.View.Dialogs

Partial Friend Class MdiHost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NotDownloaded is given the value of None, so both names equal 0 and a comparison against
    ''' either one matches the same status.
    ''' </summary>
    Public Enum UpdaterStatus
        None
        Downloading
        Downloaded
        NotDownloaded = None
    End Enum

#Region "Menu Handlers"

    ''' <summary>
    ''' When e-file is unavailable, the availability text is shown instead. Otherwise account
    ''' details are retrieved only if a file exists at EfileInfoPath.
    ''' </summary>
    Private Sub mnuAboutEfileAcct_Click(sender As Object, e As EventArgs) Handles mnuAboutEfileAcct.Click
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
        Else

            If Not File.Exists(CurrMdiHostVm.EfileInfoPath) Then
                MsgBox("You have not created an E-file account yet.", MsgBoxStyle.Exclamation, "E-file Account Information")
                Exit Sub
            End If
            MsgBox(CurrMdiHostVm.RetrieveEfileAccount(), MsgBoxStyle.Information, "E-file Account Information")
        End If
    End Sub

    Private Sub mnuExportPayerList_Click(sender As Object, e As EventArgs) Handles mnuExportPayerList.Click
        CurrMdiHostVm.CreateExportPayerTable()
        CloseForms()
        ' If an update has been downloaded, this branch only offers the update. The export does
        ' not continue even if the user picks Cancel.
        Dim versionResult = CheckUpdater()
        If versionResult = UpdaterStatus.Downloaded Then
            'Ask user to update
            If MsgBox(GetProductName() & " has new update ready to install. Click " & Chr(34) & "OK" & Chr(34) & " to close the application and install the update. " & vbCrLf &
                    "Note: The application needs to be updated to e-file the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                RunUpdater(GetUpdater())
            End If
        Else
            ' When WillCheckInternetConnection is false, the connectivity test is skipped
            ' entirely.
            If CurrMdiHostVm.WillCheckInternetConnection Then
                If Not CurrMdiHostVm.IsInternetConnected() Then
                    MsgBox("Unable to connect to the Internet." & vbCrLf & "Please check your Internet connection and try again.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Reminder")
                    Exit Sub
                End If
            End If
            Dim connectionStr = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            Dim ds = DbUtils.ExecuteSqLiteDataset(connectionStr, QueryBuilder.GetPreparer)
            CurrMdiHostVm.CreateExportPayerTable()

            ' The check is an exact text match on "True". Any other text, such as "False" or
            ' empty, falls through to account creation. Rows(0) requires the query to return at
            ' least one row.
            If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
                If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("IsUsed").ToString) Then
                    Dim Login As New LoginIn(CurrMdiHostVm, Me, "ExportPayerList")
                    ' The label text is set before ShowDialog so the export prompt is already in
                    ' place when the modal login appears.
                    Login.lblLogin.Text = CurrMdiHostVm.LoginToExport
                    Login.StartPosition = FormStartPosition.CenterScreen
                    Login.ShowDialog()
                    Exit Sub
                End If
            End If
            Dim Account As New CreateAcount(CurrMdiHostVm)
            ' The "getexport" value is assigned before the dialog opens, so it is available while
            ' the dialog runs.
            Account.GetLoginin = "getexport"
            Account.StartPosition = FormStartPosition.CenterParent
            Account.ShowDialog()
            Exit Sub
        End If
    End Sub

    Private Sub mnuDeadlines_Click(sender As Object, e As EventArgs) Handles mnuDeadlines.Click
        CloseForms()
        Dim Form As New View.DeadLines(CurrMdiHostVm)
        Form.ShowDialog()
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' released explicitly here.
        Form.Dispose()

    End Sub

    Private Sub mnuHelp_Click(sender As Object, e As EventArgs) Handles mnuHelp.Click


    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click

    End Sub
    Private Sub mnuW2_Click(sender As Object, e As EventArgs) Handles mnuW2.Click

    End Sub

    Private Sub mnuTaxForm_Click(sender As Object, e As EventArgs) Handles mnuTaxForm.Click

    End Sub

    Private Sub acaMnu1095B_Click(sender As Object, e As EventArgs) Handles acaMnu1095B.Click

    End Sub

    Private Sub mnuEfiledStatus_Click(sender As Object, e As EventArgs) Handles mnuEfiledStatus.Click
        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
        Else

            CloseForms()

            ' The e-filed status login opens centred on the screen, and only after other child
            ' forms have been closed.
            Dim Login As New LoginIn(CurrMdiHostVm, Me, "EfiledStatus")
            Login.StartPosition = FormStartPosition.CenterScreen
            Login.ShowDialog()

        End If

    End Sub

#End Region


    ''' <summary>
    ''' Without e-file, all seven e-file items are disabled. With e-file, an IsUsed value of "True"
    ''' disables account creation and enables the filing items; any other value does the reverse.
    ''' </summary>
    Private Sub CheckEfileAvailable()

        If Not CurrMdiHostVm.IsEfileAvailable Then
            mnuEfileAccount.Enabled = False
            mnuElectronicFiling.Enabled = False
            mnuEfileProgress.Enabled = False
            mnuEfiledStatus.Enabled = False
            mnuEfileSite.Enabled = False
            mnuEfileSettings.Enabled = False
            mnuAboutEfileAcct.Enabled = False
        Else
            Dim connectionStr = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            Dim ds = DbUtils.ExecuteSqLiteDataset(connectionStr, QueryBuilder.GetPreparer)
            If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
                mnuEfileAccount.Enabled = False
                mnuElectronicFiling.Enabled = True
                mnuEfileProgress.Enabled = True
                mnuEfiledStatus.Enabled = True
                mnuEfileSite.Enabled = True
                mnuEfileSettings.Enabled = True
            Else
                mnuEfileAccount.Enabled = True
                mnuElectronicFiling.Enabled = False
                mnuEfileProgress.Enabled = False
                mnuEfiledStatus.Enabled = False
                mnuEfileSite.Enabled = False
                mnuEfileSettings.Enabled = False
            End If
            ' The account-information item stays enabled whenever e-file is available, whatever
            ' IsUsed holds, because its handler reports a missing account itself.
            mnuAboutEfileAcct.Enabled = True
        End If

    End Sub
End Class
