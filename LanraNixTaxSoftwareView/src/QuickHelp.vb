Public Class QuickHelp

    Private Sub QuickHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The QuickHelp Form is located at 0, 0 if we are not 
        ' doing this at MdiHost startup and not in the
        ' VB-Create-Control. Some problem with load sequence.
        MdiParent = MdiHost
        StartPosition = FormStartPosition.Manual
        ' Bottom-left with a 2px margin; e.g. MDI client area height 1040 minus height 55 gives top
        ' 985.
        Location = New Point(2, MdiClientHeight() - Me.Size.Height)
    End Sub

    Private Function MdiClientHeight() As Integer
        For Each c As Control In MdiParent.Controls
            If TypeOf c Is MdiClient Then Return c.ClientSize.Height
        Next
        Return MdiParent.ClientSize.Height
    End Function
End Class
