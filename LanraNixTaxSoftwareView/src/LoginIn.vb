' Collects an e-file user's email and password, checks the account with a web service and, once
' the login succeeds, opens the chosen e-file page or forms window. The constructor reads the
' first preparer row from the local SQLite database to fill the product key, the email box, the
' short partner-site name and the forgot-password link. The login button reads the same row again,
' makes the same site choice, asks the service for the account's status and, for a valid user,
' gets a token and calls LoginProcess, which stores the reply in LoginMessage. On success it
' branches on the MenuTitle given to the constructor: the first four named titles open a
' landing-page URL in the browser, and the rest show an EfileForms window. Errors inside a branch
' are appended to efile.log. Enter in the email box moves to the password box, and Enter in the
' password box runs the login.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Configuration
Imports System.IO
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck

Public Class LoginIn
    ''' <summary>
    ''' Read from the preparer row in the constructor, then read again in the login handler before
    ''' the service calls.
    ''' </summary>
    Public ProductKey As String
    Public PartnerSite As String
    ''' <summary>
    ''' Set in the constructor from whichever site is chosen there, and opened when the
    ''' forgot-password link is clicked.
    ''' </summary>
    Public ForgotPasswordLink As String
    ''' <summary>
    ''' Chooses the action after a successful login. "EfileProgress", "EfiledStatus", "EfileSite",
    ''' "EfileSettings" and "ExportPayerList" each have a branch, and any other value, including
    ''' Nothing, opens the plain e-file forms window.
    ''' </summary>
    Public MenuTitle As String
    ''' <summary>
    ''' Holds the reply text from WebApiCall.Login. A reply containing "Error:" is treated as a
    ''' failure, any other non-empty reply as success, and an empty or Nothing value leads to no
    ''' action at all.
    ''' </summary>
    Public LoginMessage As String
    ''' <summary>
    ''' In this form it is used only for the Wait(2000) call made before each landing-page request.
    ''' </summary>
    Public Vm As New EfileFormsVm

    ''' <summary>
    ''' Source of the site lookups, the connectivity check, the version flags and the base URLs used
    ''' below.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Parent form given to each EfileForms window this dialog creates, except in the export
    ''' branch.
    ''' </summary>
    Dim _host As Form
    ''' <summary>
    ''' The muneTitle argument becomes MenuTitle, so the caller decides at construction time what a
    ''' successful login opens.
    ''' </summary>
    Public Sub New(currentMdiHostVm As MdiHostVm, host As Form, muneTitle As String)

        ' This call is required by the designer.
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        _host = host
        ' Runs before any GetEFile1Site lookup below.
        _currMdiHostVm.UpdatePartnerSite()
        Dim ConnectionString = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        ' Only Tables(0).Rows(0) is read, so an empty preparer query result throws here and the
        ' dialog is never built.
        Dim sqLiteDs As DataSet = DbUtils.ExecuteSqLiteDataset(ConnectionString, QueryBuilder.GetPreparer)
        ProductKey = sqLiteDs.Tables(0).Rows(0)("ProductKey").ToString
        Dim partnerSiteFull As String
        If _currMdiHostVm.GetEFile1Site(ProductKey) <> String.Empty Then
            partnerSiteFull = Replace(_currMdiHostVm.GetEFile1Site(ProductKey), "https://", "")
            ForgotPasswordLink = _currMdiHostVm.GetEFile1Site(ProductKey) & "/forgot-password"

        Else
            partnerSiteFull = sqLiteDs.Tables(0).Rows(0)("PartnerSite").ToString
            partnerSiteFull = Replace(partnerSiteFull, "https://", "")
            ForgotPasswordLink = "https://" & partnerSiteFull & "/forgot-password"
        End If

        ' Keeps only the text before the first dot: "name.domain" gives "name", and a value with
        ' no dot is kept whole.
        PartnerSite = Split(partnerSiteFull, ".")(0).ToString
        ' Add any initialization after the InitializeComponent() call.


        txtEmail.Text = sqLiteDs.Tables(0).Rows(0)("PreparerEmail").ToString
        txtEmail.ReadOnly = False
        ' Masks the password with the system's password character.
        txtPassword.UseSystemPasswordChar = True

        MenuTitle = muneTitle

    End Sub


    ''' <summary>
    ''' Checks the input in this order: connectivity, a blank email, a blank password, then the
    ''' email format. A blank password is therefore reported before a badly formed email.
    ''' </summary>
    Private Sub btLogIn_Click(sender As Object, e As EventArgs) Handles btLogIn.Click
        ' The connectivity test runs only when the view model's WillCheckInternetConnection flag
        ' is set. Otherwise the first network failure surfaces later, in the outer Catch.
        If _currMdiHostVm.WillCheckInternetConnection Then
            If Not _currMdiHostVm.IsInternetConnected() Then
                MsgBox("Unable to connect to the Internet." + vbNewLine + "Please check your Internet connection and try again.", vbInformation, "E-file")
                Return
            End If
        End If

        ' Filled by EmailValid. Any entry means the email failed validation, and all entries are
        ' shown together by MessagePresenter.
        Dim badFields = New Dictionary(Of String, String)
        Dim rav As New RecipientAndFilerValidator
        ' Trim makes an email of spaces count as blank, which matches the IsNullOrWhiteSpace test
        ' used for the password.
        If Trim(txtEmail.Text) = "" Then
            MsgBox("Please enter a valid email address.", vbInformation, "Email Required")
            Exit Sub
        Else
            badFields = rav.EmailValid(txtEmail.Text)
        End If


        If String.IsNullOrWhiteSpace(txtPassword.Text) Then
            MsgBox("Please enter a valid password.", vbInformation, "Password")
            Exit Sub
        End If
        If badFields.Count > 0 Then
            Dim err As MessagePresenter = New MessagePresenter(badFields)
            err.ShowDialog()
            Exit Sub
        End If
        ' Log folder for the branch error handlers. File.AppendText creates efile.log if it is
        ' missing, but the folder itself has to exist.
        Dim _appDir As String = AppDomain.CurrentDomain.SetupInformation.ApplicationBase & "E-file"
        ' Get the ConnectionString from the config file
        Dim connectionString = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        ' The preparer row is read again here, so the sites and the product key reflect the
        ' database at the moment of the click, not at construction.
        Dim sqLiteDs As DataSet = DbUtils.ExecuteSqLiteDataset(connectionString, QueryBuilder.GetPreparer)
        Dim apiSite As String
        Dim clientSite As String
        If _currMdiHostVm.GetEFile1Site(sqLiteDs.Tables(0).Rows(0)("ProductKey").ToString) <> String.Empty Then
            apiSite = _currMdiHostVm.GetEFile1Site(sqLiteDs.Tables(0).Rows(0)("ProductKey").ToString)
            clientSite = _currMdiHostVm.BaseUrl_QA_PROD
        Else
            apiSite = "https://" & sqLiteDs.Tables(0).Rows(0)("PartnerSite").ToString
            clientSite = _currMdiHostVm.BaseUrl_PROD
        End If
        ProductKey = sqLiteDs.Tables(0).Rows(0)("ProductKey").ToString
        ' "LSL" is renamed to "LL", or to "LLXL" when CheckXLversion returns True. The change is
        ' made only to the in-memory DataSet row.
        If sqLiteDs.Tables(0).Rows(0)("ProductName").ToString = "LSL" Then
            sqLiteDs.Tables(0).Rows(0)("ProductName") = "LL"
            If _currMdiHostVm.CheckXLversion() Then
                sqLiteDs.Tables(0).Rows(0)("ProductName") = "LLXL"
            End If

        End If

        Dim status As String
        ' Exceptions from VerifyUserAccount, GetToken and the retried login land in the Catch at
        ' the end of this method. The first login call and each branch handle their own
        ' exceptions.
        Try

            status = WebApiCall.VerifyUserAccount(clientSite, apiSite, txtEmail.Text, ProductKey)
            ' A status not listed below matches no Case, so nothing is shown and the dialog stays
            ' open.
            Select Case status
                Case "InValidUser"
                    ' An unknown user is sent to account creation, with the typed email copied
                    ' into its first step.
                    Me.Hide()
                    DialogResult = DialogResult.OK ' Mono keeps a hidden modal dialog's loop running
                    Dim objCreateAcount As New CreateAcount(_currMdiHostVm)
                    objCreateAcount.CreateAccountStep11.txtEmail.Text = txtEmail.Text
                    objCreateAcount.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
                    objCreateAcount.ShowDialog()
                    Exit Sub

                ' The account exists but has no password yet, so the user is told to confirm by
                ' email.
                Case "ValidUserNoPass"
                    MsgBox("We've sent you an email confirmation.  Click the provided link in the email to continue setting up your account.  If you did not receive this email, please try creating your account again.  If you still experience issues, please contact us.", vbInformation, "E-file Account Setup")
                    ' Close ends the dialog, and no further steps run for this status.
                    Close()

                Case "InactivePartnerProductKey"
                    MsgBox("E-file Access is denied.  Your product key is inactive.  Please contact support for assistance.", vbCritical, "E-file")
                    Close()

                Case "ValidUser"
                    ' Client credentials with the "connect_software" scope are exchanged for the
                    ' token used by both the login and the landing-page calls.
                    Dim req As New WebApiCall.AuthorizationRequest
                    req.ClientId = "<client-id>"
                    req.Secret = "<client-secret>"
                    req.Scope = "connect_software"
                    Dim token As String = WebApiCall.GetToken(req, clientSite, apiSite)
                    ' An exception from the first attempt is swallowed. LoginMessage then keeps
                    ' its earlier value, which is Nothing on the first click, so the tests below
                    ' show nothing.
                    Try
                        LoginProcess(clientSite, apiSite, token, txtEmail.Text, txtPassword.Text, ProductKey)
                    Catch
                    End Try

                    ' A "bad request" error reply, matched in any letter case, is retried once
                    ' with the same token before the reply is tested. The retry is not inside the
                    ' inner Try, so its exceptions reach the outer Catch.
                    If Not String.IsNullOrEmpty(LoginMessage) AndAlso LoginMessage.Contains("Error:") AndAlso LoginMessage.ToLower().Contains("bad request") Then
                        LoginProcess(clientSite, apiSite, token, txtEmail.Text, txtPassword.Text, ProductKey)
                    End If

                    ' A failed login leaves the dialog open and copies the reply into txtError, so
                    ' the user can correct the input and press the button again.
                    If Not String.IsNullOrEmpty(LoginMessage) Then
                        If LoginMessage.Contains("Error:") Then
                            MsgBox(LoginMessage, vbCritical, "E-file Log In")
                            txtError.Text = LoginMessage

                        Else ' "VALID!!" 
                            ' Runs before the dialog hides and before any branch opens a page or
                            ' window.
                            _currMdiHostVm.CheckEfileInfoExist()
                            Me.Hide()
                            DialogResult = DialogResult.OK ' Mono keeps a hidden modal dialog's loop running
                            ' Matched against the exact strings given to the constructor.
                            Select Case MenuTitle
                                Case "EfileProgress"
                                    Try
                                        ' Each landing-page branch waits through Vm.Wait(2000)
                                        ' before building its URL.
                                        Vm.Wait(2000)
                                        ' The service path picks the page. Here it is
                                        ' "filings/inprogress".
                                        Dim sService = "filings/inprogress"
                                        ' The shared session token is read before the LandingPage
                                        ' call and stored back after it, so later calls see
                                        ' whatever sToken holds by then.
                                        Dim sToken As String = WebApiCall.SessionToken
                                        Dim url As String = WebApiCall.LandingPage(apiSite, token, sService, sToken)
                                        WebApiCall.SessionToken = sToken
                                        ' ShellUtil.Open opens the URL in the desktop's
                                        ' default browser.
                                        ShellUtil.Open(url)

                                    Catch timeEx As TimeoutException
                                        ' Only this branch and the default branch treat a
                                        ' TimeoutException separately. The other branches log it
                                        ' like any other error.
                                        MsgBox("Your forms are in import queue. Visit " & apiSite & " to check their status.", , "Time Out")

                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        ' Every branch writes the same log block: a blank line, a
                                        ' Begin marker, the time, the message, the stack trace,
                                        ' the exception type, any inner exception and an End
                                        ' marker. The message box is shown after the file is
                                        ' closed.
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "E-filing Error")
                                    End Try
                                ' Same flow as the branch above, but with the "filings/filed"
                                ' page.
                                Case "EfiledStatus"
                                    Try
                                        Vm.Wait(2000)
                                        Dim sService = "filings/filed"
                                        Dim sToken As String = WebApiCall.SessionToken
                                        Dim url As String = WebApiCall.LandingPage(apiSite, token, sService, sToken)
                                        WebApiCall.SessionToken = sToken
                                        ShellUtil.Open(url)
                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "Efiling Error")
                                    End Try
                                ' Opens the "dashboard" page.
                                Case "EfileSite"
                                    Try
                                        Vm.Wait(2000)
                                        Dim sService = "dashboard"
                                        Dim sToken As String = WebApiCall.SessionToken
                                        Dim url As String = WebApiCall.LandingPage(apiSite, token, sService, sToken)
                                        WebApiCall.SessionToken = sToken
                                        ShellUtil.Open(url)
                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "Efiling Error")
                                    End Try
                                ' Opens the "account/user" page.
                                Case "EfileSettings"
                                    Try
                                        Vm.Wait(2000)
                                        Dim sService = "account/user"
                                        Dim sToken As String = WebApiCall.SessionToken
                                        Dim url As String = WebApiCall.LandingPage(apiSite, token, sService, sToken)
                                        WebApiCall.SessionToken = sToken
                                        ShellUtil.Open(url)
                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "Efiling Error")
                                    End Try

                                ' Reuses the e-filing window for exporting: it is relabelled, the
                                ' tax-form list and combo box are hidden, and the payer and
                                ' recipient controls are moved up to fill the space.
                                Case "ExportPayerList"
                                    Try
                                        Dim objEfile = New EfileForms(_currMdiHostVm, _host)
                                        objEfile.Text = "Export Payers & Recipients to E-file Site"
                                        objEfile.lbPayerList.Text = "Select to Export:"
                                        objEfile.labSelectToEfile.Text = "Select Recipients to Export"
                                        objEfile.labSelectEfiled.Text = "Recipients exported"
                                        objEfile.lbTaxFormList.Visible = False
                                        objEfile.cboForm.Visible = False
                                        objEfile.cboForm.Enabled = False
                                        ' Positions and sizes are in pixels and lay out two
                                        ' 243-pixel-wide recipient lists side by side, at x 12 and
                                        ' x 268.
                                        objEfile.lbPayer.Location = New Point(12, 103)
                                        objEfile.cboPayer.Location = New Point(260, 101)
                                        objEfile.cboPayer.Size = New Size(243, 22)
                                        objEfile.cboSort.Location = New Point(12, 129)
                                        objEfile.labSelectToEfile.Location = New Point(12, 160)
                                        objEfile.labSelectEfiled.Location = New Point(268, 160)
                                        objEfile.RecipientsToEfile.Location = New Point(12, 178)
                                        objEfile.RecipientsToEfile.Size = New Size(243, 214)
                                        objEfile.RecipientsEfiled.Location = New Point(268, 178)
                                        objEfile.RecipientsEfiled.Size = New Size(243, 214)
                                        objEfile.btnEfile.Text = "Export"
                                        ' These are set through the EfileForms name, not objEfile,
                                        ' and before Show.
                                        EfileForms.PartnerSite = apiSite
                                        EfileForms.BaseUrl = clientSite


                                        ' For the California W-2 version, payers and recipients
                                        ' are relabelled as companies and employees. The same
                                        ' relabelling is repeated in the default branch and in
                                        ' TestBtn_Click.
                                        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.CaliforniaFormsW2 Then
                                            objEfile.Text = "Export Companies & Employees to E-file Site"
                                            objEfile.MultiplePayer.Text = "Multiple Companies"
                                            objEfile.SinglePayer.Text = "Single Company"
                                            objEfile.lbPayer.Text = "Select Company: "
                                            objEfile.cboPayer.Text = "Select Company"
                                            objEfile.labSelectToEfile.Text = "Select Employees to E-file"
                                            objEfile.labSelectEfiled.Text = "Employees E-filed"
                                            objEfile.labRecipentOrPayers.Text = "Employees"
                                            objEfile.labRecipentsOrPayers.Text = "Employees"
                                        End If

                                        objEfile.MdiParent = MdiHost
                                        objEfile.Show()
                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "Efiling Error")
                                    End Try

                                ' Opens the e-filing window with no relabelling beyond the W-2
                                ' case.
                                Case Else
                                    Try
                                        Dim objEfile = New EfileForms(_currMdiHostVm, _host)
                                        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.CaliforniaFormsW2 Then
                                            objEfile.MultiplePayer.Text = "Multiple Companies"
                                            objEfile.SinglePayer.Text = "Single Company"
                                            objEfile.lbPayer.Text = "Select Company: "
                                            objEfile.cboPayer.Text = "Select Company"
                                            objEfile.labSelectToEfile.Text = "Select Employees to E-file"
                                            objEfile.labSelectEfiled.Text = "Employees E-filed"
                                            objEfile.labRecipentOrPayers.Text = "Employees"
                                            objEfile.labRecipentsOrPayers.Text = "Employees"
                                        End If
                                        ' This branch and the export hand apiSite and
                                        ' clientSite to EfileForms.
                                        EfileForms.PartnerSite = apiSite
                                        EfileForms.BaseUrl = clientSite
                                        ' The window is shown inside the host form passed to the
                                        ' constructor.
                                        objEfile.MdiParent = _host
                                        objEfile.Show()
                                    Catch timeEx As TimeoutException
                                        MsgBox("Your forms are in import queue. Visit " & apiSite & " to check their status.", , "Time Out")

                                    Catch ex As Exception
                                        Dim msg As String = "Unknown Efile Error." & vbNewLine & ex.Message
                                        Using w As StreamWriter = File.AppendText(_appDir + "\efile.log")
                                            w.WriteLine(" ")
                                            w.WriteLine("==========  Begin  ============")
                                            w.WriteLine("Date: " & Now())
                                            w.WriteLine(ex.Message)
                                            w.WriteLine(ex.StackTrace)
                                            w.WriteLine(ex.GetType)
                                            If ex.InnerException IsNot Nothing Then
                                                w.WriteLine(ex.InnerException)
                                            End If

                                            w.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(msg, , "Efiling Error")
                                    End Try


                            End Select

                        End If
                    End If
            End Select


        Catch ex As Exception
            ' Covers failures in the status check, the token request and the retried login. The
            ' dialog stays open so the user can try again.
            MsgBox("Unknown Efile Error." & vbNewLine & ex.Message, vbCritical, "E-file Log In")
        End Try

    End Sub
    ''' <summary>
    ''' Walks the InnerException chain from the outermost exception inward. At each level it writes
    ''' the type and the message and flushes the writer, and it stops at the first level whose
    ''' InnerException is Nothing.
    ''' </summary>
    Private Sub GetInnerExcetionMessage(ByVal innerEx As Exception, ByVal sw As StreamWriter)

        sw.WriteLine(innerEx.GetType)
        sw.WriteLine(innerEx.Message)
        sw.Flush()
        If innerEx.InnerException IsNot Nothing Then
            GetInnerExcetionMessage(innerEx.InnerException, sw)
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbForgetPass.LinkClicked
        ' Opens the site chosen in the constructor, not the one recalculated at login.
        ShellUtil.Open(ForgotPasswordLink)


    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Chr(13) is the Enter key. The login handler is passed Nothing for its event arguments,
        ' which it never reads.
        If e.KeyChar = Chr(13) Then
            btLogIn_Click(sender, Nothing)
        End If
    End Sub

    Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtEmail.KeyPress

        If e.KeyChar = Chr(13) Then
            ' Enter in the email box only moves the focus, so a login always starts from the
            ' password box or the button.
            txtPassword.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Opens the e-filing window with no connectivity check, no account check and no login, and
    ''' without setting EfileForms.PartnerSite or BaseUrl. It then closes this dialog.
    ''' </summary>
    Private Sub TestBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestBtn.Click
        Dim objEfile As EfileForms = New EfileForms(_currMdiHostVm, _host)
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.CaliforniaFormsW2 Then
            objEfile.MultiplePayer.Text = "Multiple Companies"
            objEfile.SinglePayer.Text = "Single Company"
            objEfile.lbPayer.Text = "Select Company: "
            objEfile.cboPayer.Text = "Select Company"
            objEfile.labSelectToEfile.Text = "Select Employees to E-file"
            objEfile.labSelectEfiled.Text = "Employees E-filed"
            objEfile.labRecipentOrPayers.Text = "Employees"
            objEfile.labRecipentsOrPayers.Text = "Employees"
        End If

        objEfile.MdiParent = _host
        objEfile.Show()
        Me.Close()
    End Sub

    Private Sub LoginIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged

    End Sub

    ''' <summary>
    ''' Passes all six arguments in order to WebApiCall.Login and stores the reply in LoginMessage.
    ''' Because the caller passes clientSite first and apiSite second, Login gets the client site
    ''' first.
    ''' </summary>
    Private Sub LoginProcess(ByRef apisite As String, ByRef clientsite As String, ByRef usertoken As String, ByRef email As String, ByRef password As String, ByRef softwarekey As String)
        LoginMessage = WebApiCall.Login(apisite, clientsite, usertoken, email, password, softwarekey)

    End Sub

End Class
