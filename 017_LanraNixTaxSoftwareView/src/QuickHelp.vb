Public Class QuickHelp

    Private Sub QuickHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The QuickHelp Form is located at 0, 0 if we are not 
        ' doing this at MdiHost startup and not in the
        ' VB-Create-Control. Some problem with load sequence.
        MdiParent = MdiHost
        StartPosition = FormStartPosition.Manual
        ' Bottom-left with a 2px margin; e.g. working area bottom 1040 minus height 55 gives top
        ' 985.
        Location = New Point(2, SystemInformation.WorkingArea.Bottom - Me.Size.Height)
    End Sub
End Class
