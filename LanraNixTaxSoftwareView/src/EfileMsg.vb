' Gates the e-file path: for ACA titles, when e-file is unavailable, or when a required Internet
' check fails, it shows a message and leaves the dialog open. Otherwise it hides itself, closes
' every MDI child of MdiHost, reloads the shared MdiHostVm data, and reads the preparer record
' from the SQLite database named by the TaxSoftwareConnection string. A preparer whose IsUsed
' value is "1" gets the login dialog; any other value opens the account-creation dialog. The
' dialog closes once that modal dialog returns.
Imports System.Configuration
Imports System.Data
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel

Public Class EfileMsg

#Region "Local Variables"
    ''' <summary>
    ''' View model handed to the login and account dialogs opened from here; it is public, so
    ''' callers can replace it before showing this form.
    ''' </summary>
    Public CurrMdiHostVm As MdiHostVm = New MdiHostVm()
#End Region

#Region "Event Handlers"
    Private Sub btnEfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEfile.Click
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            Exit Sub
        End If
        If CurrMdiHostVm.IsEfileAvailable = False Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
            Exit Sub
        End If
        ' The connection test runs only when the view model asks for it, because AndAlso skips
        ' IsInternetConnected otherwise.
        If CurrMdiHostVm.WillCheckInternetConnection AndAlso Not CurrMdiHostVm.IsInternetConnected() Then
            MsgBox("Unable to connect to the Internet." & ControlChars.CrLf & "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
            Exit Sub
        End If
        ' Hidden first so it does not sit behind the modal dialogs opened below; it is closed only
        ' after they return.
        Me.Hide()
        For Each childForm As Form In MdiHost.MdiChildren
            childForm.Close()
        Next
        CurrMdiHostVm.GetData()
        Dim CoreConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        Dim PreparerDs As DataSet = DbUtils.ExecuteSqLiteDataset(CoreConnectionString, QueryBuilder.GetPreparer)
        ' Reads only the first row of the first table, so the query must return at least one
        ' preparer row.
        If PreparerDs.Tables(0).Rows(0)("IsUsed").ToString() = "1" Then
            If Not String.IsNullOrEmpty(PreparerDs.Tables(0).Rows(0)("IsUsed").ToString()) Then
                Dim FrmLogin As New LoginIn(CurrMdiHostVm, MdiHost, String.Empty)
                FrmLogin.StartPosition = FormStartPosition.CenterScreen
                FrmLogin.ShowDialog()
            Else
                Dim frmcreateAcount = New CreateAcount(CurrMdiHostVm)
                frmcreateAcount.GetLoginin = "getLoginin"
                frmcreateAcount.StartPosition = FormStartPosition.CenterParent
                frmcreateAcount.ShowDialog()
            End If
        Else
            Dim frmcreateAcount = New CreateAcount(CurrMdiHostVm)
            frmcreateAcount.GetLoginin = "getLoginin"
            frmcreateAcount.StartPosition = FormStartPosition.CenterParent
            frmcreateAcount.ShowDialog()
        End If

        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub EfileMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

End Class
