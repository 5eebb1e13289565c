' Shows an about dialog that fills the title, tax year, assembly version, product key and partner
' site on load. Logo and title branding come from the host view model's permission, but only when
' application settings are present. The email, partner site and website labels open through
' ShellUtil and show a hand cursor while hovered. Releasing the right mouse button on the logo
' opens an upgrade dialog when the web config exists, then closes this form.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Friend Class AboutSoftware
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each form creates its own host view model, used for settings, the permission level and the
    ''' web config check.
    ''' </summary>
    Private Property CurrMdiHostVm As New MdiHostVm

    Private Property Vm As New AboutThisSoftwareVm(ApplicationPermissionEnum.None)
    Private Sub frmAboutSoftware_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'get title
        Me.Text = Vm.About & Vm.SoftwareName

        'get current year
        Me.lblTaxYear.Text = BaseVm.SoftwareTaxYear
        ' Branding changes only when settings are non-empty and the permission is EFileProd,
        ' ZeroForm or ACA. Otherwise the title and logo are left unchanged.
        If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then
            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.EFileProd Then 'LSL
                lblTitle.Text = Vm.SoftwareName
                PicLogo.Image = My.Resources.LSL_App.ToBitmap
            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ZeroForm Then 'TFP
                lblTitle.Text = Vm.SoftwareName
                PicLogo.Image = My.Resources.TFP_App.ToBitmap()

            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
                lblTitle.Text = Vm.AcaTitle
                PicLogo.Image = My.Resources.ACA_App.ToBitmap()
                ' ACA hides the phone row, so the email and website rows move up to fixed tops of
                ' 125 and 145 to close the gap.
                lbPhoneLabel.Visible = False
                lbPhoneNumber.Visible = False
                Label6.Top = 125
                lblEmail.Top = 125
                Label8.Top = 145
                lblWebsite.Top = 145

            End If
        End If
        Dim str As String

        str = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        lblVersion.Text = str
        ' The product key string carries the key and the partner site separated by "|". It is
        ' fetched and split once per label, and a value with no "|" raises an index error on the
        ' next line.
        lbProductKey.Text = Vm.GetSoftwareProductKey().Split("|")(0).ToString
        lbPartnerSite.Text = Vm.GetSoftwareProductKey().Split("|")(1).ToString
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub PicLogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicLogo.MouseUp
        If CurrMdiHostVm.IsWebConfigExist() Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' The upgrade dialog receives this form's host view model and this form. It runs
                ' modally and is disposed when it returns, and then this form closes.
                Dim frmUpgrade = New UpgradeVersion(CurrMdiHostVm, Me) With {.Text = Vm.KeyUpdate}
                frmUpgrade.lbXLkey.Text = Vm.KeyEntry
                frmUpgrade.ShowDialog()
                frmUpgrade.Dispose()
                Me.Close()
            End If
        End If
    End Sub
    Private Sub lblEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.Click
        ' The mailto: prefix makes the shell hand the label's address to the default mail client.
        ShellUtil.Open("Mailto:" & lblEmail.Text)
    End Sub
    Private Sub lbPartnerSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPartnerSite.Click
        ShellUtil.Open("https://" & lbPartnerSite.Text)
    End Sub
    Private Sub lblEmail_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub lblEmail_MouseLeave(sender As Object, e As EventArgs) Handles lblEmail.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lbPartnerSite_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPartnerSite.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub lbPartnerSite_MouseLeave(sender As Object, e As EventArgs) Handles lbPartnerSite.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lblWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebsite.Click
        ShellUtil.Open(lblWebsite.Text)
    End Sub
    Private Sub lblWebsite_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebsite.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub lblWebsite_MouseLeave(sender As Object, e As EventArgs) Handles lblWebsite.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click

    End Sub

End Class
