' Shows a progress window for a program update that the update checker downloads, and keeps it
' open until that download completes. The constructor attaches the checker's progress and
' completion events before starting the asynchronous check. Progress events reveal the form and
' scale the bar. The completion event marks the form finished, which is the only way the closing
' handler lets it close.
Imports System.Net
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel

Public Class Downloading

    Private checker As UpdateChecker
    Public ByUser As Boolean = True
    Dim _finished As Boolean = False
    Public CurrMdiHostVm As New MdiHostVm

    Public Sub New(ByVal version As String, ByVal productId As Integer)
        InitializeComponent()

        checker = New UpdateChecker(version, productId)
        ' Handlers are attached before the check starts so that no early progress or completion
        ' event is missed.
        AddHandler checker.DownloadProgressChanged, AddressOf DownloadProgressChanged
        AddHandler checker.DownloadFileCompleted, AddressOf DownloadFileCompleted
        Try
            checker.PerformCheckAsynch()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Downloading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Program update is currently downloading ..."
    End Sub
    Private Sub DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Me.Show()
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Maximum = 100
        ' An unknown or zero total would divide by zero, so the bar keeps its last value until a
        ' total is reported.
        If e.TotalBytesToReceive > 0 Then
            ' For example, 512 of 2048 bytes received gives 512 / 2048 * 100 = 25.
            Me.ProgressBar1.Value = CInt(e.BytesReceived / e.TotalBytesToReceive * 100)
        End If
        MdiHostVm.BUpdate = True
    End Sub

    Private Sub DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' The form closes only when the completion carries no user state; any other completion
        ' leaves it open.
        If e.UserState Is Nothing Then
            ByUser = False
            _finished = True
            Me.Close()
        End If
    End Sub

    Private Sub Downloading_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Every close attempt, including the user's, is cancelled until the completion handler has
        ' set the finished flag.
        If _finished Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub
End Class
