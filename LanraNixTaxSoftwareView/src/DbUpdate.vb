''' <summary>
''' Runs the view model's database update on a background thread, copies its progress events onto
''' the progress bar, and closes the form when the update ends. Closing is refused until the
''' completion callback sets the finished flag. Cross-thread UI calls are marshalled with Invoke.
''' </summary>
Public Class DbUpdate
    Private _update As ViewModel.DbUpdateVm
    Private _finished As Boolean = False

    Private Sub DbUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _update = New ViewModel.DbUpdateVm
        AddHandler _update.ValueChanged, AddressOf ProgressBar_ValueChanged

        Dim f As New Action(AddressOf _update.Update)
        ' Update runs on a thread-pool thread. Passing f as the state lets the callback reach
        ' EndInvoke, which rethrows any exception from Update.
        f.BeginInvoke(AddressOf AsyncCallback, f)
    End Sub

    Private Function AsyncCallback(ar As IAsyncResult) As AsyncCallback
        CType(ar.AsyncState, Action).EndInvoke(ar)
        Dim f As New MethodInvoker(
            Sub()
                ' This is set before Close so that the FormClosing handler allows this close.
                _finished = True
                Close()
            End Sub)

        If InvokeRequired Then
            Invoke(f)
        Else
            f.Invoke()
        End If
    End Function

    Private Sub ProgressBar_ValueChanged(sender As Object, e As ViewModel.DbUpdateVm.ValueEventArgs)
        ' The assignment throws if e.Value lies outside the bar's Minimum to Maximum range.
        Dim f As New MethodInvoker(Sub() ProgressBar1.Value = e.Value)

        If InvokeRequired Then
            ProgressBar1.Invoke(f)
        Else
            f.Invoke()
        End If
    End Sub


    Private Sub DbUpdate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _finished Then
            e.Cancel = False
        Else
            ' Until the update finishes, every close is cancelled, including one the user starts.
            e.Cancel = True
        End If
    End Sub
End Class
