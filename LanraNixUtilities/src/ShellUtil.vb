Imports System.Diagnostics

''' <summary>
''' Opens a document or a web address with the program the desktop keeps for it, as Process.Start
''' does with a file name or address on Windows. Under Mono 6.8 on Linux, Process.Start finds
''' xdg-open but gives up before it starts it, so there xdg-open is started directly.
''' </summary>
Public Module ShellUtil
    Public Sub Open(target As String)
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            Process.Start(target)
        Else
            Process.Start(New ProcessStartInfo("xdg-open", """" & target.Replace("\", "/") & """") With {.UseShellExecute = False})
        End If
    End Sub
End Module
