' Runs a three-step wizard for creating an e-file account, using the captions of btnPreStep and
' btnNextStep as its only step state. btnNextStep_Click reads the preparer row from the SQLite
' database, picks a site and base URL, and advances: step 1 checks email and password, step 2
' checks names, step 3 calls VerifyUserAccount and possibly GetToken and RegisterNewUser.
' btnPreStep_Click walks the steps back or closes the form. GetLoginin carries which login flow
' follows, and exceptions in the Next handler are appended to a log file.
Imports System.Configuration
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.WebApiCall
Imports LanraNix.Utilities

Public Class CreateAcount
    ''' <summary>
    ''' Compared with "getexport" to choose the final Next caption; set to "getchange" once an
    ''' account is confirmed, and back to "getLoginin" just before the login dialog opens.
    ''' </summary>
    Public GetLoginin As String = "getLoginin"
    ''' <summary>
    ''' Host view model that supplies the e-file site, base URLs, coupon counts and e-file prices
    ''' used below.
    ''' </summary>
    Public ReadOnly CurrMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Records the confirmed account through CreateNewEfileAccount on each success path of step 3.
    ''' </summary>
    Public Vm As New UpdateEfileAccount
    Public Sub New(ByVal currentMdiHostVm As LanraNix.TaxSoftware.ViewModel.MdiHostVm)
        ' This call is required by the designer.
        InitializeComponent()
        CurrMdiHostVm = currentMdiHostVm
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnNextStep_Click(sender As Object, e As EventArgs) Handles btnNextStep.Click
        Dim messageList As New Dictionary(Of String, String)
        ' Only row 0 of the first table is read, so the preparer query must return at least one
        ' row or the indexing throws before the Try below.
        Dim dbProductId As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        Dim dt As DataSet = DbUtils.ExecuteSqLiteDataset(dbProductId, QueryBuilder.GetPreparer)
        Dim EfilePrice As String
        Dim BaeUrl As String
        Dim BaseUrlQaProd As String
        Dim x = String.Empty
        Dim productKey As String = dt.Tables(0).Rows(0).Item("ProductKey").ToString
        If Not String.IsNullOrEmpty(CurrMdiHostVm.GetEFile1Site(dt.Tables(0).Rows(0).Item("ProductKey").ToString)) Then
            BaeUrl = CurrMdiHostVm.GetEFile1Site(dt.Tables(0).Rows(0).Item("ProductKey").ToString)
            BaseUrlQaProd = CurrMdiHostVm.BaseUrl_QA_PROD
        Else
            BaeUrl = "https://" + dt.Tables(0).Rows(0).Item("PartnerSite").ToString
            BaseUrlQaProd = CurrMdiHostVm.BaseUrl_PROD
        End If



        Try
            ' Runs the same preparer query again inside the Try, so failures from here on reach
            ' the logging handler below.
            Dim dbProductId2 As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
            Dim dt2 As DataSet = DbUtils.ExecuteSqLiteDataset(dbProductId2, QueryBuilder.GetPreparer)
            ' Renames the product only in the in-memory row: "LSL" becomes "LL" with CouponLL, or
            ' "LLXL" with CouponLLXL when CheckXLversion is True; other products except "TFP"
            ' leave the coupon x empty.
            If dt2.Tables(0).Rows(0).Item("ProductName").ToString = "LSL" Then
                dt2.Tables(0).Rows(0).Item("ProductName") = "LL"
                x = CurrMdiHostVm.CouponLL
                If CurrMdiHostVm.CheckXLversion = True Then
                    dt2.Tables(0).Rows(0).Item("ProductName") = "LLXL"
                    x = CurrMdiHostVm.CouponLLXL
                End If
            End If
            If dt2.Tables(0).Rows(0).Item("ProductName").ToString = "TFP" Then
                x = CurrMdiHostVm.CouponTFP
            End If
            ' The ACA product uses its own per-form price; every other product, including the
            ' renamed ones, uses EfilePrice.
            If dt2.Tables(0).Rows(0).Item("ProductName").ToString = "ACA" Then
                EfilePrice = CurrMdiHostVm.EfileAcaPrice
            Else
                EfilePrice = CurrMdiHostVm.EfilePrice
            End If
            ' Step 1, identified by the Cancel and Continue captions.
            If btnPreStep.Text = "Cancel" AndAlso btnNextStep.Text = "Continue to Next Step" Then
                If String.IsNullOrWhiteSpace(CreateAccountStep11.txtEmail.Text) Then
                    MsgBox("Please enter a valid E-mail.", MsgBoxStyle.Critical, "E-file Account")
                    Return
                End If
                ' When the passwords differ or are empty, the click ends with no message and the
                ' wizard stays on step 1.
                If CreateAccountStep11.txtPassword.Text = CreateAccountStep11.txtConfirmPass.Text AndAlso Not String.IsNullOrEmpty(CreateAccountStep11.txtPassword.Text) Then
                    Dim validator As New RecipientAndFilerValidator
                    messageList = validator.EmailValid(CreateAccountStep11.txtEmail.Text)

                    ' Merges the password messages into the email messages by key, so a password
                    ' message with the same key replaces the email one.
                    For Each m In validator.PasswordValid(CreateAccountStep11.txtPassword.Text) : messageList(m.Key) = m.Value : Next
                    If messageList.Count > 0 Then
                        Dim presenter As New MessagePresenter(messageList)
                        presenter.ShowDialog()
                        Return
                    Else
                        ' Collapses the form for step 2 and copies the email there, then sets the
                        ' Back caption that marks step 2.
                        CollapseFrame()
                        CreateAccountStep11.Visible = False
                        CreateAccountStep21.Visible = True
                        CreateAccountStep21.txtEmail.Text = CreateAccountStep11.txtEmail.Text

                        ' Formats the label's current text in place, so a {0} in it receives the
                        ' coupon x; once replaced, later passes find no placeholder left.
                        CreateAccountStep31.lblEfileCost.Text = String.Format(CreateAccountStep31.lblEfileCost.Text, x.ToString)

                        btnPreStep.Text = "Back to Previous Step"

                    End If
                End If
            ElseIf btnPreStep.Text = "Back to Previous Step" AndAlso btnNextStep.Text = "Continue to Next Step" Then

                ' Collects every missing-name message, each ending in a line break, so both show
                ' in one box.
                Dim messageError As String = String.Empty

                If String.IsNullOrEmpty(CreateAccountStep21.txtName1.Text.Trim) Then
                    messageError = messageError + ("*First Name is required." + vbCrLf)
                End If
                If String.IsNullOrEmpty(CreateAccountStep21.txtName2.Text.Trim) Then
                    messageError = messageError + ("*Last Name is required." + vbCrLf)
                End If

                ' Copies the step-2 entries into step 3's summary labels, which step 3 later reads
                ' back as the account data.
                If String.IsNullOrEmpty(messageError) Then
                    CollapseFrame()
                    CreateAccountStep21.Visible = False
                    CreateAccountStep31.Visible = True
                    CreateAccountStep31.lbCompany.Text = String.Empty
                    CreateAccountStep31.lbEmail.Text = String.Empty
                    CreateAccountStep31.lbName1.Text = String.Empty
                    CreateAccountStep31.lbName2.Text = String.Empty
                    CreateAccountStep31.lblEfileCost.Visible = False
                    CreateAccountStep31.lbCompany.Text = CreateAccountStep21.txtCompany.Text
                    CreateAccountStep31.lbEmail.Text = CreateAccountStep21.txtEmail.Text
                    CreateAccountStep31.lbName1.Text = CreateAccountStep21.txtName1.Text
                    CreateAccountStep31.lbName2.Text = CreateAccountStep21.txtName2.Text
                    If (dt2.Tables(0).Rows(0).Item("ProductName")).ToString.Contains("ACA") Then
                        CreateAccountStep31.lblEfileCost.Visible = False
                    End If
                    ' The Create Account caption marks step 3.
                    btnNextStep.Text = "Create Account"
                Else
                    MsgBox(messageError, MsgBoxStyle.Information, "Account Information")
                End If
            ElseIf btnPreStep.Text = "Back to Previous Step" AndAlso btnNextStep.Text = "Create Account" Then
                CollapseFrame()

                ' Email and names come from the step-3 summary labels, but the password comes
                ' straight from step 1's text box.
                Dim pEmail As String = CreateAccountStep31.lbEmail.Text.Trim
                Dim pPasswrd As String = CreateAccountStep11.txtPassword.Text.Trim
                Dim pName1 As String = CreateAccountStep31.lbName1.Text.Trim
                Dim pName2 As String = CreateAccountStep31.lbName2.Text.Trim
                Dim pCompany As String = CreateAccountStep31.lbCompany.Text.Trim

                ' Only the InValidUser branch uses this request, to obtain a token.
                Dim authReq As New AuthorizationRequest
                authReq.ClientId = "YOUR_CLIENT_ID"
                authReq.Secret = "YOUR_CLIENT_SECRET"
                authReq.Scope = "connect_software"


                'Call WebApi to verify it

                Dim wsResult = VerifyUserAccount(BaseUrlQaProd, BaeUrl, pEmail, productKey)
                ' Each verification result is matched against exact strings; any value other than
                ' the three handled here shows the no-permission message.
                If wsResult = "ValidUserNoPass" Then
                    Vm.CreateNewEfileAccount(pEmail, BaeUrl, True, BaeUrl & "/forgot-password", True)

                    MsgBox("We've sent you an email confirmation.  Click the provided link in the email to continue setting up your account.  If you did not receive this email, please try creating your account again.  If you still experience issues, please contact us.", MsgBoxStyle.Information, "E-file Account Setup")
                    CreateAccountStep31.Label6.Text = "Account Setup"
                    CreateAccountStep31.lblAccountMsg.Visible = False
                    CreateAccountStep31.lbCreateAcct.Visible = False
                    btnPreStep.Text = "Close"
                    btnNextStep.Visible = False
                    GetLoginin = "getchange"
                ElseIf wsResult = "ValidUser" Then
                    Vm.CreateNewEfileAccount(pEmail, BaeUrl, True, BaeUrl & "/forgot-password", True)
                    CreateAccountStep31.Label6.Text = "Valid E-File Account"
                    CreateAccountStep31.lblAccountMsg.Visible = False
                    CreateAccountStep31.lbCreateAcct.Visible = False
                    btnPreStep.Text = "Close"
                    ' Picks the caption that the Close branch later turns into the matching login
                    ' dialog.
                    If GetLoginin = "getexport" Then
                        btnNextStep.Text = "Upload Payers/Recipients"
                    Else
                        btnNextStep.Text = "E-file My Forms"
                    End If
                    GetLoginin = "getchange"
                ElseIf wsResult = "InValidUser" Then
                    Dim wsToken = GetToken(authReq, BaseUrlQaProd, BaeUrl)
                    ' A token equal to Nothing gets exactly one retry; RegisterNewUser is then
                    ' called with whatever the second attempt returned.
                    If wsToken = Nothing Then
                        wsToken = GetToken(authReq, BaseUrlQaProd, BaeUrl) 'try one more time
                    End If
                    Dim ws_RegisterNewUser_Result = RegisterNewUser(BaseUrlQaProd, BaeUrl, wsToken, pEmail, productKey, pPasswrd, pName1, pName2, pCompany)
                    ' Registration succeeded only when the result is exactly "true".
                    If ws_RegisterNewUser_Result = "true" Then
                        ' With x = "10" and EfilePrice "$1.00", the label reads "Note:  First 10
                        ' filings are free.  After the 10th filing you will be charged $1.00 per
                        ' form for E-file Only." Any exception here is caught, so the success
                        ' message below still shows.
                        Try
                            CreateAccountStep31.lblEfileCost.Text = String.Format("Note:  First {0} filings are free.  After the {0}th filing you will be charged " + EfilePrice + " per form for E-file Only.", x.ToString)

                            CreateAccountStep31.lblEfileCost.Visible = True
                            Vm.CreateNewEfileAccount(pEmail, BaeUrl, True, BaeUrl & "/forgot-password", True)
                        Catch ex As Exception

                        End Try

                        MsgBox("Your account is successfully created.", MsgBoxStyle.Information, "Create E-file Account")
                        CreateAccountStep31.Label6.Text = "Account Successfully Created!"
                        CreateAccountStep31.lblAccountMsg.Visible = False
                        CreateAccountStep31.lbCreateAcct.Visible = False
                        If GetLoginin = "getexport" Then
                            btnNextStep.Text = "Upload Payers/Recipients"
                        Else
                            btnNextStep.Text = "E-file My Forms"
                        End If

                        btnPreStep.Text = "Close"
                        GetLoginin = "getchange"
                    Else
                        CreateAccountStep31.lblEfileCost.Text = String.Empty
                        MsgBox("Sorry, no permission to create the account now.", MsgBoxStyle.Information, "Create E-file Account")
                    End If
                Else
                    CreateAccountStep31.lblEfileCost.Text = String.Empty
                    MsgBox("Sorry, no permission to create the account now.", MsgBoxStyle.Information, "Create E-file Account")
                End If

                ' Checked after the If chain, so for "InactivePartnerProductKey" the no-permission
                ' message above shows first, then this one, and Next is hidden, leaving Close as
                ' the only way out.
                If wsResult = "InactivePartnerProductKey" Then
                    MsgBox("E-file creation denied.  Your product key is inactive.  Please contact support for assistance.", MsgBoxStyle.Critical, "Create E-file Account")
                    CreateAccountStep31.lblEfileCost.Text = String.Empty
                    btnPreStep.Text = "Close"
                    btnNextStep.Visible = False
                End If

            ElseIf btnPreStep.Text = "Close" Then
                ' Reached after account setup, when the Next button carries the follow-up action
                ' chosen in step 3.
                GetLoginin = "getchange"
                Me.Hide()
                DialogResult = DialogResult.OK ' Mono keeps a hidden modal dialog's loop running
                If btnNextStep.Text = "E-file My Forms" Then
                    ' The login dialog opens only if hiding and setting DialogResult have not
                    ' disposed this form.
                    If Not Me.IsDisposed Then
                        GetLoginin = "getLoginin"
                        ' Opens the login dialog for electronic filing, centred on screen, as a
                        ' modal over the same host view model.
                        Dim LoginScreen = New LoginIn(CurrMdiHostVm, MdiHost, "ElectronicFiling") With {.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
                        LoginScreen.ShowDialog()
                    End If
                ElseIf btnNextStep.Text = "Upload Payers/Recipients" Then
                    ' Opens the login dialog for exporting payers, with text explaining why
                    ' logging in is required.
                    Dim LoginScreen = New LoginIn(CurrMdiHostVm, MdiHost, "ExportPayerList") With {.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
                    LoginScreen.lblLogin.Text = "In order to export your payers and recipients you must log in to your e-file account."
                    LoginScreen.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' The log goes to efile.log in the E-file folder under the application base, appended
            ' to, with message, stack trace, type and then every nested inner exception; the user
            ' sees only the message.
            Dim errorMessage = "Unknown Error." & Environment.NewLine.ToString + ex.Message

            Dim logPath As String = AppDomain.CurrentDomain.SetupInformation.ApplicationBase & "E-file"
            Dim sw As New IO.StreamWriter(logPath & "\efile.log", True)
            sw.WriteLine(ex.Message)
            sw.WriteLine(ex.StackTrace)
            sw.WriteLine(ex.GetType)
            sw.Flush()
            If ex.InnerException IsNot Nothing Then
                GetInnerExcetionMessage(ex.InnerException, sw)
            End If
            sw.Close()
            MsgBox(errorMessage, MsgBoxStyle.OkOnly, "Efiling Error")
        End Try
    End Sub

    ''' <summary>
    ''' Recurses down the InnerException chain, writing type then message for each level and
    ''' flushing each one, until an exception has no inner one.
    ''' </summary>
    Private Sub GetInnerExcetionMessage(innerEx As Exception, sw As IO.StreamWriter)
        sw.WriteLine(innerEx.GetType)
        sw.WriteLine(innerEx.Message)
        sw.Flush()
        If innerEx.InnerException IsNot Nothing Then
            GetInnerExcetionMessage(innerEx.InnerException, sw)
        End If
    End Sub

    ''' <summary>
    ''' Back steps one page back from step 2 or step 3, restoring the caption pair the Next handler
    ''' matches; Cancel on step 1 and Close on the final screens close the form.
    ''' </summary>
    Private Sub btnPreStep_Click(sender As Object, e As EventArgs) Handles btnPreStep.Click
        If btnPreStep.Text = "Cancel" AndAlso btnNextStep.Text = "Continue to Next Step" Then
            Me.Close()
        ElseIf btnPreStep.Text = "Back to Previous Step" AndAlso btnNextStep.Text = "Continue to Next Step" Then
            btnPreStep.Text = "Cancel"
            CreateAccountStep11.Visible = True
            CreateAccountStep21.Visible = False
            ' Step 1 is the only step shown in the taller frame.
            ExpandFrame()
        ElseIf btnPreStep.Text = "Back to Previous Step" AndAlso btnNextStep.Text = "Create Account" Then
            btnNextStep.Text = "Continue to Next Step"
            CreateAccountStep21.Visible = True
            CreateAccountStep31.Visible = False
            CollapseFrame()
        ElseIf btnPreStep.Text = "Close" AndAlso btnNextStep.Text = "E-file My Forms" Then
            Me.Close()
        ElseIf btnPreStep.Text = "Close" AndAlso btnNextStep.Visible = False Then
            Me.Close()

        End If
    End Sub

    Private Sub CreateAcount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Shrinks the form to 300 and moves both buttons to 220, keeping the same 80-pixel gap to the
    ''' bottom as ExpandFrame.
    ''' </summary>
    Private Sub CollapseFrame()
        Me.Height = 300
        btnPreStep.Top = 220
        btnNextStep.Top = 220
    End Sub

    ''' <summary>
    ''' Restores the taller 430 layout with the buttons at 350, used only when returning to step 1.
    ''' </summary>
    Private Sub ExpandFrame()
        Me.Height = 430
        btnPreStep.Top = 350
        btnNextStep.Top = 350
    End Sub
End Class
