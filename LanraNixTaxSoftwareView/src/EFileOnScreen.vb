''' <summary>The on-screen e-file instructions beside E-file My Forms: tabACA for ACA forms, TabControl1 for the others.</summary>
Public Class EFileOnScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two tab controls sit side by side at x=2 and x=350, each 340 pixels wide.
    ''' </summary>
    Friend WithEvents TabControl1 As New TabControl With {.Location = New Point(2, 2), .Size = New Size(340, 560)}
    Friend WithEvents tabACA As New TabControl With {.Location = New Point(350, 2), .Size = New Size(340, 560)}

    Public Sub New()
        Size = New Size(360, 600)
        ' Each AddPage call appends a page, so the order of these calls is the order of the tabs.
        AddPage(TabControl1, "Step 1", "Choose Single Payer or Multiple Payers, then the form you would like to e-file.")
        AddPage(TabControl1, "Step 2", "Choose the payer and select the recipients to e-file on the left. Select All takes every one.")
        AddPage(TabControl1, "Step 3", "Click E-File. The forms are sent to your e-file account and move to the E-filed list.")
        AddPage(TabControl1, "Step 4", "Log in to the e-file site (Submit Forms In Progress) to review and submit the forms.")
        AddPage(tabACA, "Step 1", "Choose Single Payer or Multiple Payers, then 1095-C.")
        AddPage(tabACA, "Step 2", "Select the employees to e-file. A 1094-C is made for each payer e-filed.")
        AddPage(tabACA, "Step 3", "Click E-File, then complete and submit the 1094-C on the e-file site.")
        Controls.AddRange({TabControl1, tabACA})
    End Sub

    ''' <summary>
    ''' Builds one page holding a label that fills it with 8 pixels of padding, so the instructions
    ''' wrap inside the page. It touches no instance state.
    ''' </summary>
    Private Shared Sub AddPage(tabs As TabControl, title As String, instructions As String)
        Dim page As New TabPage(title)
        page.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8), .Text = instructions})
        tabs.TabPages.Add(page)
    End Sub
End Class
