' Shows on-screen tutorial steps in rich text boxes spread over two tab controls: a general
' tutorial and an ACA guide. Label click handlers open web pages through ShellUtil.Open. The
' how-to links pick an ACA or a general page depending on whether BaseVm.SoftwareTitle contains
' "ACA". DisplayAca1 through DisplayAca4 fill the ACA guide boxes with fixed instruction text and
' bold the menu and button names inside it. The click handlers on the message boxes move the caret
' back to the start, and both tab-change handlers hide cmdNext on the page at index 4.
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Windows.Forms

Partial Friend Class TutorialOnScreen
    Inherits Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the msgPrint_N_Click handlers below can attach
    ''' to each box.
    ''' </summary>
    Public WithEvents msgPrint_1 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_2 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_4 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_5 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_6 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_7 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_8 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_9 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_3 As System.Windows.Forms.RichTextBox
    Public WithEvents msgPrint_10 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Its SelectedIndexChanged handler toggles cmdNext, and TabSelection switches its pages from
    ''' outside the form.
    ''' </summary>
    Public WithEvents tabTutorial As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The ACA guide tabs; changing pages here drives the same cmdNext button as tabTutorial.
    ''' </summary>
    Public WithEvents TabACAguide As TabControl
    ''' <summary>
    ''' Filled by DisplayAca1, DisplayAca2 and DisplayAca3; the first digit after "msgACA" matches
    ''' the DisplayAca method that writes the box.
    ''' </summary>
    Public WithEvents msgACA1_1 As RichTextBox
    Public WithEvents msgACA1_2 As RichTextBox
    Public WithEvents msgACA1_3 As RichTextBox
    Public WithEvents msgACA1_4 As RichTextBox
    Public WithEvents msgACA2_1 As RichTextBox
    Public WithEvents msgACA2_2 As RichTextBox
    Public WithEvents msgACA2_3 As RichTextBox
    Public WithEvents msgACA3_1 As RichTextBox
    Public WithEvents msgACA3_2 As RichTextBox
    Public WithEvents msgACA3_3 As RichTextBox
    Public WithEvents msgACA3_4 As RichTextBox
    Public WithEvents msgACA3_5 As RichTextBox

    ''' <summary>
    ''' Goes to the same support page as every lbSupportACA label handler further down.
    ''' </summary>
    Private Sub lblSupportStep4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSupportStep4.Click

        SupportWebSite()

    End Sub

    ''' <summary>
    ''' HowToUse decides between the ACA video page and the general one, so this label opens a
    ''' different page depending on the software title.
    ''' </summary>
    Private Sub lblVideo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblVideo.Click

        HowToUse()

    End Sub

    ''' <summary>
    ''' A click puts the caret at the point clicked; setting SelectionStart to 0 moves it back to
    ''' the first character. Every msgN_N and msgPrint_N click handler below follows this same
    ''' pattern.
    ''' </summary>
    Private Sub msg1_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg1_1.Click

        Me.msg1_1.SelectionStart = 0

    End Sub

    Private Sub msg1_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg1_2.Click

        Me.msg1_2.SelectionStart = 0

    End Sub

    Private Sub msg1_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg1_3.Click

        Me.msg1_3.SelectionStart = 0

    End Sub

    Private Sub msg1_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg1_4.Click

        Me.msg1_4.SelectionStart = 0

    End Sub

    Private Sub msg2_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg2_1.Click

        Me.msg2_1.SelectionStart = 0

    End Sub

    Private Sub msg2_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg2_2.Click

        Me.msg2_2.SelectionStart = 0

    End Sub

    Private Sub msg2_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg2_3.Click

        Me.msg2_3.SelectionStart = 0

    End Sub

    Private Sub msg3_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg3_1.Click

        Me.msg3_1.SelectionStart = 0

    End Sub

    Private Sub msg3_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg3_2.Click

        Me.msg3_2.SelectionStart = 0

    End Sub

    Private Sub msg3_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg3_3.Click

        Me.msg3_3.SelectionStart = 0

    End Sub

    Private Sub msg3_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg3_4.Click

        Me.msg3_4.SelectionStart = 0

    End Sub

    Private Sub msg3_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msg3_5.Click

        Me.msg3_5.SelectionStart = 0

    End Sub

    Private Sub msgPrint_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_1.Click

        Me.msgPrint_1.SelectionStart = 0

    End Sub

    Private Sub msgPrint_10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_10.Click

        Me.msgPrint_10.SelectionStart = 0

    End Sub

    Private Sub msgPrint_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_2.Click

        Me.msgPrint_2.SelectionStart = 0

    End Sub

    Private Sub msgPrint_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_3.Click

        Me.msgPrint_3.SelectionStart = 0

    End Sub

    Private Sub msgPrint_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_4.Click

        Me.msgPrint_4.SelectionStart = 0

    End Sub

    Private Sub msgPrint_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_5.Click

        Me.msgPrint_5.SelectionStart = 0

    End Sub

    Private Sub msgPrint_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_6.Click

        Me.msgPrint_6.SelectionStart = 0

    End Sub

    Private Sub msgPrint_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_7.Click

        Me.msgPrint_7.SelectionStart = 0

    End Sub

    Private Sub msgPrint_8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_8.Click

        Me.msgPrint_8.SelectionStart = 0

    End Sub

    Private Sub msgPrint_9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles msgPrint_9.Click

        Me.msgPrint_9.SelectionStart = 0

    End Sub

    ''' <summary>
    ''' Index 4 is the fifth tab page. cmdNext is hidden only there and shown on every other page,
    ''' so moving from page 4 back to page 3 makes it visible again.
    ''' </summary>
    Private Sub tabTutorial_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabTutorial.SelectedIndexChanged

        Static prior As Integer = Me.tabTutorial.SelectedIndex

        If Me.tabTutorial.SelectedIndex = 4 Then
            cmdNext.Visible = False
        Else
            cmdNext.Visible = True
        End If
        prior = Me.tabTutorial.SelectedIndex

    End Sub

    ''' <summary>
    ''' index is zero-based into TabPages, and a value outside the page range throws from the
    ''' collection indexer. Changing the selected tab raises SelectedIndexChanged, so cmdNext
    ''' visibility follows the new page.
    ''' </summary>
    Public Sub TabSelection(ByVal index As Integer)

        tabTutorial.SelectedTab = tabTutorial.TabPages(index)

    End Sub


    ''' <summary>
    ''' InvokeRequired is true only when this runs on a thread other than the one that created the
    ''' form. e.Cancel is never set, so the form always closes.
    ''' </summary>
    Private Sub frmTutorial_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Me.InvokeRequired Then
            MsgBox("Yep, invoke required.")
        End If

    End Sub

    ''' <summary>
    ''' Every support label on both tab sets routes here, so changing Vm.SupportSite changes all of
    ''' them together.
    ''' </summary>
    Private Sub SupportWebSite()

        ' ShellUtil.Open hands the URL to the desktop's default browser.
        ShellUtil.Open(Vm.SupportSite)

    End Sub

    Private Sub HowToUse()


        ' String.Contains is a case-sensitive ordinal match, so a title containing "ACA" anywhere
        ' selects the ACA page, while "aca" does not. A Nothing title would throw before any page
        ' opens.
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            ShellUtil.Open(Vm.HowToUseAca)

        Else
            ShellUtil.Open(Vm.HowToUseSoftware)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same title test as HowToUse, opening the employee page for ACA titles and the
    ''' recipient page otherwise; lbEmployeeACA reaches it.
    ''' </summary>
    Private Sub HowToCreateForm()

        If BaseVm.SoftwareTitle.Contains("ACA") Then
            ShellUtil.Open(Vm.CreateEmployee)
        Else
            ShellUtil.Open(Vm.CreateRecipient)

        End If

    End Sub

    Private Sub lblVideo_MouseHover(sender As Object, e As EventArgs) Handles lblVideo.MouseHover
        ' Sets the cursor for the whole form, not only the label; MouseLeave below restores the
        ' default.
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub lblVideo_MouseLeave(sender As Object, e As EventArgs) Handles lblVideo.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Several ACA support labels share this target; each handler only forwards to SupportWebSite.
    ''' </summary>
    Private Sub lbSupportACAstep4_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep4.Click
        SupportWebSite()

    End Sub

    Private Sub lbVideoACA_Click(sender As Object, e As EventArgs) Handles lbVideoACA.Click
        HowToUse()

    End Sub

    Private Sub lbSupportACA_Click(sender As Object, e As EventArgs) Handles lbSupportACA.Click
        SupportWebSite()

    End Sub

    Private Sub lbSupportACAstep1_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep1.Click
        SupportWebSite()

    End Sub

    Private Sub lbSupportACAstep2_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep2.Click
        SupportWebSite()

    End Sub

    Private Sub lbSupportACAstep3_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep3.Click
        SupportWebSite()

    End Sub

    Private Sub lbEmployeeACA_Click(sender As Object, e As EventArgs) Handles lbEmployeeACA.Click
        HowToCreateForm()

    End Sub

    ''' <summary>
    ''' Each box gets its text first, because assigning Text discards earlier formatting. Each
    ''' phrase is then found with InStr, which is 1-based and returns 0 when the phrase is absent.
    ''' Subtracting 1 gives the 0-based SelectionStart. If edited text drops a phrase, the start
    ''' becomes -1 and the RichTextBox throws ArgumentOutOfRangeException. The closing
    ''' SelectionStart = 0 and SelectionLength = 0 leave nothing highlighted.
    ''' </summary>
    Private Sub DisplayAca1()
        Dim msg1_1 = "Select Companies & Employees from the menu bar, then select " &
                      "Manage Companies & Employees from the drop-down list."
        Dim msg1_2 = "Click Add New Company."

        Dim msg1_3 As String = "Enter your company information then " &
                                "click Save to save your company " &
                                "information or Save & Add Another to " &
                                "enter a new Company."
        Dim msg1_4 As String = "Once you have created all your companies, " &
                               "select which company for which you need " &
                               "to create "
        msg1_4 = msg1_4 & "employees from the Company list."

        With msgACA1_1
            .Text = msg1_1
            ' Example: "Select " is 7 characters, so InStr returns 8 and the selection starts at
            ' 7. Len of "Companies & Employees" is 21, so characters 7 to 27 become bold.
            .SelectionStart = InStr(.Text, "Companies & Employees") - 1
            .SelectionLength = Len("Companies & Employees")
            ' The bold font is built from the control's base Font, so the bolded words keep the
            ' box's family and size.
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' InStr returns only the first match. The earlier search found "Companies & Employees"
            ' in the first clause, so this longer phrase is needed to reach the occurrence after
            ' "select".
            .SelectionStart = InStr(.Text, "Manage Companies & Employees") - 1
            .SelectionLength = Len("Manage Companies & Employees")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgACA1_2
            .Text = msg1_2
            .SelectionStart = InStr(.Text, "Add New Company") - 1
            .SelectionLength = Len("Add New Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA1_3
            .Text = msg1_3
            ' The first "Save" is the one in "click Save". The later "Save & Add Another" is
            ' bolded separately below.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA1_4
            .Text = msg1_4
            ' Under the default binary comparison the capital C skips "which company" and matches
            ' "Company list". The trailing space is included in the bold run.
            .SelectionStart = InStr(.Text, "Company ") - 1
            .SelectionLength = Len("Company ")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    Private Sub DisplayAca2()

        ' Follows the same set-text, bold-phrase, clear-selection pattern as DisplayAca1 for the
        ' three boxes on the second ACA page.
        Dim msg2_1 = "To enter employees manually, click Add Employees Manually."
        Dim msg2_2 = "Enter your employee information and click Save to save " &
                      "your employee information or "
        msg2_2 = msg2_2 & "Save & Add Another to create another employee for this company."

        Dim msg2_3 = "Once you're finished adding all employees, click Start Filing."

        With msgACA2_1
            .Text = msg2_1
            .SelectionStart = InStr(.Text, "Add Employees Manually") - 1
            .SelectionLength = Len("Add Employees Manually")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With
        With msgACA2_2
            .Text = msg2_2
            ' The first "Save" found is the one after "click". The second search then bolds the
            ' whole "Save & Add Another" phrase later in the sentence.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgACA2_3
            .Text = msg2_3
            .SelectionStart = InStr(.Text, "Start Filing") - 1
            .SelectionLength = Len("Start Filing")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    ''' <summary>
    ''' Fills the five boxes for the third ACA page; each search phrase must appear in its text or
    ''' the SelectionStart assignment throws.
    ''' </summary>
    Private Sub DisplayAca3()
        Dim msg3_1 = "Select Forms from the menu bar, then select the form you " _
            & "are filing."
        Dim msg3_2 = "Select a Company from the drop-down menu to auto-populate the " &
                      "company's information onto the form."

        Dim msg3_3 = "Below the heading Employees (forms not ready to file), click on " &
                       "the name of the employee for which "
        msg3_3 = msg3_3 & "you are creating a form. The employee's information will " &
                          "auto-populate in the form."
        Dim msg3_4 = "Enter data into form and click Save."

        Dim msg3_5 = "Click New to create a new form or X to close the window."

        With msgACA3_1
            .Text = msg3_1
            .SelectionStart = InStr(.Text, "Forms") - 1
            .SelectionLength = Len("Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With
        With msgACA3_2
            .Text = msg3_2
            ' Matches "Company" in "Select a Company"; the lowercase "company's" later in the
            ' sentence does not match under binary comparison.
            .SelectionStart = InStr(.Text, "Company") - 1
            .SelectionLength = Len("Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA3_3
            .Text = msg3_3
            ' The whole parenthesised heading is one search phrase, so the parentheses are bolded
            ' with it.
            .SelectionStart = InStr(.Text, "Employees (forms not ready to file)") - 1
            .SelectionLength = Len("Employees (forms not ready to file)")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA3_4
            .Text = msg3_4
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA3_5
            .Text = msg3_5
            ' "Click New" holds the first capitalised "New"; the lowercase "new form" later does
            ' not match under binary comparison.
            .SelectionStart = InStr(.Text, "New") - 1
            .SelectionLength = Len("New")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' The text contains a single "X", so this bolds exactly one character.
            .SelectionStart = InStr(.Text, "X") - 1
            .SelectionLength = Len("X")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    ''' <summary>
    ''' Strings and boxes do not pair by number here: msg4_4 goes into msgACA4_6, msg4_5 into
    ''' msgACA4_5, and msg4_7 into msgACA4_7.
    ''' </summary>
    Private Sub DisplayAca4()
        Dim msg4_1 = "Select Print Forms from the menu bar."
        Dim msg4_2 = "Select the company for which you want to print forms from " &
                     "the Company drop-down."
        Dim msg4_3 = "Select the form you want to print from the Forms drop-down."

        Dim msg4_4 = "Select the employees from the Employees available to print " &
                     "window, or you can click Select All to choose the entire " &
                     "employee list."
        Dim msg4_5 = "Make adjustments for margins of pre-printed forms, if " &
                     "necessary, and click Save to save the alignment setting " &
                     "for that form."
        Dim msg4_7 = "Click View to preview the form on-screen, or Print to print."

        With msgACA4_1
            .Text = msg4_1
            .SelectionStart = InStr(.Text, "Print Forms") - 1
            .SelectionLength = Len("Print Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With
        With msgACA4_2
            .Text = msg4_2
            ' Under binary comparison the lowercase "company for which" is skipped, so the bold
            ' lands on "Company drop-down".
            .SelectionStart = InStr(.Text, "Company") - 1
            .SelectionLength = Len("Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA4_3
            .Text = msg4_3
            .SelectionStart = InStr(.Text, "Forms") - 1
            .SelectionLength = Len("Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA4_5
            .Text = msg4_5
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA4_6
            .Text = msg4_4
            ' The phrase sits mid-sentence; InStr finds it after "Select the employees from the ",
            ' which begins with lowercase "employees" and so does not match first.
            .SelectionStart = InStr(.Text, "Employees available to print") - 1
            .SelectionLength = Len("Employees available to print")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0

        End With

        With msgACA4_7
            .Text = msg4_7
            ' View and Print are bolded in two passes. Each pass re-selects before setting
            ' SelectionFont, so the first bold run is not undone.
            .SelectionStart = InStr(.Text, "View") - 1
            .SelectionLength = Len("View")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' "preview" is lowercase, so the first match for "Print" is the button name in "or
            ' Print".
            .SelectionStart = InStr(.Text, "Print") - 1
            .SelectionLength = Len("Print")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub


    ''' <summary>
    ''' Mirrors tabTutorial_SelectedIndexChanged; both tab controls toggle the same cmdNext, so its
    ''' visibility follows whichever control changed last.
    ''' </summary>
    Private Sub TabACAguide_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabACAguide.SelectedIndexChanged

        Static priorACA As Integer = Me.TabACAguide.SelectedIndex

        If Me.TabACAguide.SelectedIndex = 4 Then
            cmdNext.Visible = False
        Else
            cmdNext.Visible = True
        End If
        priorACA = Me.TabACAguide.SelectedIndex

    End Sub
End Class
