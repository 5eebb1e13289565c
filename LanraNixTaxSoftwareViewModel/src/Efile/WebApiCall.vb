Imports System.Collections.Specialized
Imports System.Net
Imports System.Text

''' <summary>
''' The calls to the e-file web service. Each call posts its values as a form to the service's base
''' URL (BaseUrl_PROD / BaseUrl_QA_PROD) and gets plain text back; a reply holding "Error:" is a
''' refusal. The partner site goes along so the service knows whose site the user signs in to.
''' </summary>
Public NotInheritable Class WebApiCall

    ''' <summary>The client token of the last GetToken or RefreshToken.</summary>
    Public Shared Property Token As String
    Public Shared Property RefreshTokenValue As String
    ''' <summary>The user's session, set by Login and handed to the landing pages and the upload.</summary>
    Public Shared Property SessionToken As String

    Public Class AuthorizationRequest
        Public Property ClientId As String
        Public Property Secret As String
        Public Property Scope As String
    End Class

    ''' <summary>A refresh request; the empty one takes the refresh token of the last GetToken.</summary>
    Public Class TokenRequestBody
        Public Property GrantType As String = "refresh_token"
        Public Property RefreshToken As String
    End Class

    Private Shared Function Post(baseUrl As String, service As String, values As NameValueCollection) As String
        Using client As New WebClient
            Dim reply = client.UploadValues(baseUrl.TrimEnd("/"c) & "/api/" & service, "POST", values)
            If client.ResponseHeaders("X-Session-Token") IsNot Nothing Then SessionToken = client.ResponseHeaders("X-Session-Token")
            Return Encoding.UTF8.GetString(reply)
        End Using
    End Function

    ''' <summary>ValidUser, ValidUserNoPass, InValidUser or InactivePartnerProductKey.</summary>
    Public Shared Function VerifyUserAccount(baseUrl As String, partnerSite As String, email As String, productKey As String) As String
        Return Post(baseUrl, "verify", New NameValueCollection From {{"site", partnerSite}, {"email", email}, {"productKey", productKey}})
    End Function

    ''' <summary>The client token, or Nothing when the service gives none.</summary>
    Public Shared Function GetToken(request As AuthorizationRequest, baseUrl As String, partnerSite As String) As String
        Return ReadTokens(Post(baseUrl, "token", New NameValueCollection From {{"site", partnerSite}, {"grant_type", "client_credentials"},
                               {"client_id", request.ClientId}, {"client_secret", request.Secret}, {"scope", request.Scope}}))
    End Function

    Public Shared Function RefreshToken(body As TokenRequestBody, baseUrl As String, partnerSite As String) As String
        Return ReadTokens(Post(baseUrl, "token", New NameValueCollection From {{"site", partnerSite}, {"grant_type", body.GrantType},
                               {"refresh_token", If(body.RefreshToken, RefreshTokenValue)}}))
    End Function

    ''' <summary>The reply holds the access token and the refresh token on two lines.</summary>
    Private Shared Function ReadTokens(reply As String) As String
        If reply.Contains("Error:") Then Return Nothing
        Dim lines = reply.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Token = lines(0)
        If lines.Length > 1 Then RefreshTokenValue = lines(1)
        Return Token
    End Function

    ''' <summary>"true" when the account was created.</summary>
    Public Shared Function RegisterNewUser(baseUrl As String, partnerSite As String, userToken As String, email As String, productKey As String,
                                           password As String, firstName As String, lastName As String, company As String) As String
        Return Post(baseUrl, "register", New NameValueCollection From {{"site", partnerSite}, {"token", userToken}, {"email", email},
                    {"productKey", productKey}, {"password", password}, {"firstName", firstName}, {"lastName", lastName}, {"company", company}})
    End Function

    ''' <summary>"VALID!!" and a new SessionToken, or the service's "Error:" message.</summary>
    Public Shared Function Login(baseUrl As String, partnerSite As String, userToken As String, email As String, password As String, softwareKey As String) As String
        Return Post(baseUrl, "login", New NameValueCollection From {{"site", partnerSite}, {"token", userToken}, {"email", email},
                    {"password", password}, {"productKey", softwareKey}})
    End Function

    ''' <summary>
    ''' The address of the partner site's page for service (dashboard, filings/inprogress, ...)
    ''' opened with the user's session; sessionToken comes back as the session the page uses.
    ''' </summary>
    Public Shared Function LandingPage(partnerSite As String, userToken As String, service As String, ByRef sessionToken As String) As String
        Dim url = Post(partnerSite, "landing", New NameValueCollection From {{"token", userToken}, {"service", service}, {"session", sessionToken}})
        If url.Contains("Error:") Then Throw New WebException(url)
        sessionToken = url.Substring(url.IndexOf("session=") + "session=".Length)
        Return url
    End Function

    ''' <summary>Sends an e-file workbook of formType; the reply is "Accepted: n" or an "Error:" message.</summary>
    Public Shared Function UploadFile(baseUrl As String, partnerSite As String, filePath As String, formType As String) As String
        Using client As New WebClient
            client.QueryString = New NameValueCollection From {{"site", partnerSite}, {"token", Token}, {"session", SessionToken}, {"formType", formType}}
            Return Encoding.UTF8.GetString(client.UploadData(baseUrl.TrimEnd("/"c) & "/api/upload", "POST", IO.File.ReadAllBytes(filePath)))
        End Using
    End Function
End Class
