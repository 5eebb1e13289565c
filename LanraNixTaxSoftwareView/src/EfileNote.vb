''' <summary>The note shown beside E-file My Forms: what happens to the forms sent.</summary>
Public Class EfileNote
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "E-file Note"
        Size = New Size(300, 260)
        ' FixedToolWindow gives a small title bar, no resizing and no taskbar button.
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ' The label fills the window and wraps the three paragraphs, which the doubled line breaks
        ' separate.
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8), .Text =
            "Before you e-file, check each form: once sent, the forms are marked E-filed and move to the list on the right." & vbCrLf & vbCrLf &
            "Sent forms are submitted from the e-file site: use E-File > Submit Forms In Progress to finish them, and Check Status to follow them." & vbCrLf & vbCrLf &
            "Reset only forms that were not sent, or duplicate filings may occur."})
    End Sub
End Class
