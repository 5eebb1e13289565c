Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Dialog telling the user that correction forms cannot be e-filed here, with a link to filing
''' instructions.
''' </summary>
Public Class CorrectionFormNotice
    Private ReadOnly _currMdiHostVm As MdiHostVm

    Public Sub New(ByVal currentMdiHostVm As MdiHostVm)
        ' This call is required by the designer.
        InitializeComponent()

        _currMdiHostVm = currentMdiHostVm
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' ShellUtil.Open hands the address to the desktop's default browser.
        ShellUtil.Open("https://support.example/hc/en-us/articles/210239426")
    End Sub

    Private Sub CorrectionFormNotice_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
