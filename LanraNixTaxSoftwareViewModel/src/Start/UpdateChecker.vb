Imports System.ComponentModel
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports LanraNix.TaxSoftware.ViewModel

Namespace Global.LanraNix.TaxSoftware.UpdateCheck

    ''' <summary>
    ''' Asks the update service (setting UpdateServiceUrl) for the newest version of the product
    ''' and downloads its installer into BaseVm.UpdateFolderPath. The service answers
    ''' "version?productId=&amp;version=" with two lines, the newest version and its file name
    ''' (name_version_md5.msi), and serves the file under "files/".
    ''' </summary>
    Public Class UpdateChecker

        Private ReadOnly _version As String
        Private ReadOnly _productId As Integer
        Private ReadOnly _serviceUrl As String = ConfigurationManager.AppSettings("UpdateServiceUrl")

        ''' <summary>The newer version's file name, empty when this version is the newest.</summary>
        Public Property NewVersionFile As String = String.Empty

        Public Event DownloadProgressChanged As DownloadProgressChangedEventHandler
        Public Event DownloadFileCompleted As AsyncCompletedEventHandler

        Public Sub New(version As String, productId As Integer)
            _version = version
            _productId = productId
        End Sub

        Public Sub CheckNewVersion()
            NewVersionFile = String.Empty
            Using client As New WebClient
                Dim answer = client.DownloadString(_serviceUrl & "version?productId=" & _productId & "&version=" & Uri.EscapeDataString(_version))
                Dim lines = answer.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
                If lines.Length >= 2 AndAlso New Version(lines(0).Trim().TrimStart("v"c)) > New Version(_version.TrimStart("v"c)) Then
                    NewVersionFile = lines(1).Trim()
                End If
            End Using
        End Sub

        ''' <summary>Checks, then downloads a newer version without waiting; the events report it.</summary>
        Public Sub PerformCheckAsynch()
            CheckNewVersion()
            If NewVersionFile = String.Empty Then Return
            Directory.CreateDirectory(BaseVm.UpdateFolderPath)
            Dim client As New WebClient
            AddHandler client.DownloadProgressChanged, Sub(sender, e) RaiseEvent DownloadProgressChanged(sender, e)
            AddHandler client.DownloadFileCompleted, Sub(sender, e)
                                                         client.Dispose()
                                                         RaiseEvent DownloadFileCompleted(sender, e)
                                                     End Sub
            client.DownloadFileAsync(New Uri(_serviceUrl & "files/" & Uri.EscapeDataString(NewVersionFile)),
                                     Path.Combine(BaseVm.UpdateFolderPath, NewVersionFile))
        End Sub
    End Class

End Namespace
