' Shows the preparer's stored email and current product key, and lets the user enter a new key
' that is checked and saved through UpgradeVersionVm. The form's title chooses between two flows.
' If it contains "New Product Key", the key is checked against the product family of the running
' software, saved, and the form is disposed. Otherwise the key is checked as an LSL key (or
' matched against the host's test key). On success it is saved, the form expands to show the
' confirmation area and OK button, and the host's menus and title change. OK then closes the form,
' resets the e-file menus and opens registration modally.
Imports System.Configuration
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Public Class UpgradeVersion
    Public Email As String

    Private ReadOnly _vm  As New UpgradeVersionVm
    Private ReadOnly _currMdiHostVm As New MdiHostVm
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, ByVal host As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Display the Email Address and Product Key of the user
        Dim efilerhsConnString As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        Dim DbDataSet As DataSet = DbUtils.ExecuteSqLiteDataset(efilerhsConnString, QueryBuilder.GetPreparer)
        ' Add any initialization after the InitializeComponent() call.
        _currMdiHostVm = currentMdiHostVm
        ' Expects the preparer query to return at least one row; the first row supplies both the
        ' email and the key shown.
        txtEmail.Text = DbDataSet.Tables(0).Rows(0).Item("PreparerEmail").ToString()
        lbCurrentKey.Text = DbDataSet.Tables(0).Rows(0).Item("ProductKey").ToString()
        txtProductKey.Text = ""
        ' The form starts compressed, so the confirmation frame and OK stay hidden until a key is
        ' accepted.
        CompressForm()
    End Sub
    Private Sub CompressForm()
        fraApply.Visible = False
        btnOK.Visible = False
        picRegister.Size = New Size(377, 230)
        Me.Size = New Size(395, 270)
    End Sub
    Private Sub ExpandForm()
        fraApply.Visible = True
        btnOK.Visible = True
        fraApply.Size = New Size(345, 60)
        btnOK.Location = New Size(282, 262)
        ' Compared with CompressForm, this adds 65 pixels of height to both the picture (230 to
        ' 295) and the form (270 to 335), making room for fraApply and btnOK.
        picRegister.Size = New Size(377, 295)
        Me.Size = New Size(395, 335)
    End Sub
    ''' <summary>
    ''' Leaves only the e-file account menu enabled and hides the upgrade entry and its divider.
    ''' </summary>
    Private Sub ResetEfileMenu()
        MdiHost.mnuEfileAccount.Enabled = True
        MdiHost.mnuElectronicFiling.Enabled = False
        MdiHost.mnuEfileProgress.Enabled = False
        MdiHost.mnuEfileSite.Enabled = False
        MdiHost.mnuEfileSettings.Enabled = False
        MdiHost.mnuDivider5.Visible = False
        MdiHost.mnuUpgradeToXL.Visible = False
    End Sub
    ''' <summary>
    ''' Upper-cases each typed character and lets through only letters, digits and backspace (code
    ''' 8). For example, "a" becomes "A", while "-" is turned into code 0 and marked handled so it
    ''' never reaches the box.
    ''' </summary>
    Private Sub txtProductKey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProductKey.KeyPress
        Dim Ascii As Integer = Asc(e.KeyChar)
        txtProductKey.MaxLength = 12
        Ascii = Asc(UCase(Chr(Ascii)))
        Dim myAscii As String = Chr(Ascii)
        If Ascii <> 8 Then
            If Not ((myAscii >= "0" And myAscii <= "9") Or (myAscii >= "A" And myAscii <= "Z") Or (myAscii >= "a" And myAscii <= "z")) Then
                Ascii = 0
            End If
            ' Runs for every non-backspace key, including rejected ones.
            BtnApply.Enabled = True
        End If

        e.KeyChar = Chr(Ascii)
        If Ascii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtProductKey_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductKey.Leave
        ' Typing is capped at 12 characters; on leaving, the cap rises to 14 and the text is
        ' replaced by StringUtil.FormatProductKey's result.
        txtProductKey.MaxLength = 14
        txtProductKey.Text = StringUtil.FormatProductKey(txtProductKey.Text.ToString())
        If Len(txtProductKey.Text) > 0 Then
            BtnApply.Enabled = True
        End If
    End Sub

    Private Sub BtnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnApply.Click
        Dim ValidateProductKeyMsg = "You have entered an invalid Product Key." & vbCrLf
        ValidateProductKeyMsg &= "Please check your Product Key and re-enter."
        Dim pk As String
        Dim email As String
        Dim software As String
        Dim efileId As String = String.Empty
        Dim productKeyAfterValidate As String
        Dim validateSucceed As Boolean
        Dim lclValidationErrors As New Dictionary(Of String, String)
        pk = Trim(Me.txtProductKey.Text)
        email = Trim(Me.txtEmail.Text)
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            software = "ACA"
        ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Tfp Then
            software = "TFP"
        Else
            software = "LSL"
        End If


        ' A blank email skips validation, so the empty dictionary lets the flow continue.
        If Trim(email) <> String.Empty Then
            lclValidationErrors = New RecipientAndFilerValidator().EmailValid(email)
        End If
        If lclValidationErrors.Count > 0 Then
            Dim errMsgPresenter As New MessagePresenter(lclValidationErrors)
            errMsgPresenter.ShowDialog()
            Exit Sub
        Else
            ' The window title selects the change-key flow, which never reaches the upgrade steps
            ' below.
            If Me.Text.Contains("New Product Key") Then 'test to open form if it needs to change the product key. 
                If pk.Trim.Length = 0 Then
                    MsgBox("Please enter a new product key.", MsgBoxStyle.Exclamation, "Product Key")
                    Exit Sub
                End If
                validateSucceed = True
                If software = "ACA" Then
                    ' Each validator returns an empty string on failure; otherwise it returns
                    ' "efileId,software", which is split further down.
                    productKeyAfterValidate = _vm.ValidateAcaProductKey(pk, software)
                    If productKeyAfterValidate = String.Empty Then
                        validateSucceed = False
                    End If
                ElseIf software = "TFP" Then
                    productKeyAfterValidate = _vm.ValidateTfpProductKey(pk)
                    If productKeyAfterValidate = String.Empty Then
                        validateSucceed = False
                    End If
                Else
                    productKeyAfterValidate = _vm.ValidateLslProductKey(pk)
                    If productKeyAfterValidate = String.Empty Then
                        validateSucceed = False
                    End If
                End If

                If Not validateSucceed Then
                    MsgBox("This product key is invalid.", MsgBoxStyle.Exclamation, "Wrong Product Key")
                Else
                    ' For example, "abc,ACA" gives efileId "abc" and software "ACA", overriding
                    ' the value picked from SoftwareVersion.
                    efileId = productKeyAfterValidate.Split(CChar(","))(0)
                    software = productKeyAfterValidate.Split(CChar(","))(1)
                    ' The success message appears only when UpdateProductKey returns an empty
                    ' string.
                    If _vm.UpdateProductKey(pk, software, efileId, email) = String.Empty Then
                        MsgBox("Product key is changed.", MsgBoxStyle.Information, "Product Key")
                    End If
                End If
                ' The form is disposed whether or not the key was valid.
                MyBase.Dispose()
                Exit Sub
            End If
            ' The upgrade flow always starts from LSL, whatever the running software is.
            software = "LSL"
            ' Keys containing "TEST" skip view-model validation: they must equal the host's test
            ' key exactly and get a fixed efile id.
            If pk.Contains("TEST") Then
                If pk = _currMdiHostVm.LlxlTestKey Then
                    efileId = "demo.filing.example"
                    validateSucceed = True
                Else
                    validateSucceed = False
                End If
            Else
                productKeyAfterValidate = _vm.ValidateLslProductKey(pk)
                If productKeyAfterValidate = String.Empty Then
                    validateSucceed = False
                Else
                    validateSucceed = True
                    efileId = productKeyAfterValidate.Split(CChar(","))(0)
                    software = productKeyAfterValidate.Split(CChar(","))(1)
                End If

            End If
            If validateSucceed Then
                ' Unlike the change-key flow, the result of UpdateProductKey is not checked here.
                _vm.UpdateProductKey(pk, software, efileId, email)
                Me.fraApply.Visible = True
                btnOK.Enabled = True
                BtnApply.Visible = False
                ExpandForm()
                ' Removing the control box leaves OK as the way out after a successful upgrade.
                Me.ControlBox = False
                MdiHost.mnuDivider5.Visible = False
                MdiHost.mnuUpgradeToXL.Visible = False
                MdiHost.mnuAboutTaxSoftware.Text = "About " & BaseVm.SoftwareTitle & " - XL Version"
                MdiHost.Text = BaseVm.SoftwareTitle & " - XL Version"
            Else
                MsgBox(ValidateProductKeyMsg, MsgBoxStyle.Exclamation, "LaserLink XL Product Key")
                Me.txtProductKey.Text = "" 'clear the text box
                Me.txtProductKey.Focus()
                ' Apply stays disabled until the next keystroke or leaving the key box re-enables
                ' it.
                BtnApply.Enabled = False
            End If
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The menus are reset and registration is shown after this dialog is closed.
        Me.Close()
        ResetEfileMenu()
        Dim f As New FrmRegistration
        ' The registration form is shown modally, so this handler returns only after it closes.
        f.ShowDialog()
    End Sub
    Private Sub UpgradeVersion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
