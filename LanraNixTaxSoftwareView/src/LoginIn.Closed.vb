Partial Class LoginIn

    ''' <summary>
    ''' Under Mono the finalizer of a form left undisposed lays out its controls again after their
    ''' fonts are gone, which ends the program; so a closed login is disposed once its dialog loop
    ''' has ended.
    ''' </summary>
    Private Sub LoginIn_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        BeginInvoke(New MethodInvoker(AddressOf Dispose))
    End Sub

End Class
