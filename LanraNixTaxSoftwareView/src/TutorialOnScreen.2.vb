' Runs an on-screen tutorial form that docks on the right of its MDI host and holds two tabbed
' guides: a general walkthrough and one used when the software title contains "ACA". On Load,
' every guide page's RichTextBox gets its instruction text with key phrases in bold, both tab
' controls go back to their first page, and the guide matching the title is moved to the left edge
' and enabled while the other is shifted right and disabled. The Next button steps only the active
' guide and hides itself on the last page. Closing saves the "do not show" choice through the view
' model as "1" or "0", then closes the form.
Imports LanraNix.TaxSoftware.ViewModel

Partial Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents, so methods in this class can attach to their events
    ''' with Handles clauses.
    ''' </summary>
    Public WithEvents Label110 As Label
    Public WithEvents Label111 As Label
    Public WithEvents Label112 As Label
    Public WithEvents Label113 As Label
    Public WithEvents Label114 As Label
    Public WithEvents tabPageACA4 As TabPage
    Public WithEvents Panel5 As Panel
    Public WithEvents msgACA4_1 As RichTextBox
    Public WithEvents msgACA4_2 As RichTextBox
    Public WithEvents msgACA4_4 As RichTextBox
    Public WithEvents msgACA4_5 As RichTextBox
    Public WithEvents msgACA4_6 As RichTextBox
    Public WithEvents msgACA4_7 As RichTextBox
    Public WithEvents msgACA4_3 As RichTextBox
    Public WithEvents lbSupportACAstep4 As Label
    Public WithEvents Label116 As Label
    Public WithEvents Label117 As Label
    Public WithEvents Label118 As Label
    Public WithEvents Label119 As Label
    Public WithEvents Label120 As Label
    Public WithEvents Label121 As Label
    Public WithEvents Label122 As Label
    Public WithEvents Label123 As Label
    Public WithEvents Label124 As Label
    Public WithEvents Label125 As Label
    Public WithEvents Label126 As Label
    Public WithEvents Label127 As Label

    ''' <summary>
    ''' InitializeComponent must run first so that every control exists before Load fills and styles
    ''' them. Only the host view model is kept.
    ''' </summary>
    Public Sub New(currentMdiHostVm As MdiHostVm, Optional currentFiler As FilerVm = Nothing)
        InitializeComponent()
        Me.CurrMdiHostVm = currentMdiHostVm
    End Sub

    Private Property CurrMdiHostVm As MdiHostVm

    ''' <summary>
    ''' Created once per form instance by the property initializer, so it is ready before Load calls
    ''' CheckTutorial, TutorialHeader and RegisterSite on it.
    ''' </summary>
    Private Property Vm As TutorialOnScreenVm = New TutorialOnScreenVm()


    ''' <summary>
    ''' Marks the opt-out visually: checked means bold red, any other state means regular black.
    ''' Each new Font is built from the control's current font, so only the style changes and the
    ''' family and size stay the same.
    ''' </summary>
    Private Sub chkDoNotShow_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkDoNotShow.CheckStateChanged
        If chkDoNotShow.CheckState = CheckState.Checked Then
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
            chkDoNotShow.ForeColor = Color.Red
        Else
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Regular)
            chkDoNotShow.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cmdClose_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClose.Click
        Try
            ' Only Unchecked maps to "1" (keep showing the tutorial). Checked, and also
            ' Indeterminate, map to "0".
            Dim booShowTutorial As String
            If chkDoNotShow.CheckState = CheckState.Unchecked Then
                booShowTutorial = "1"
            Else
                booShowTutorial = "0"
            End If
            ' A failure here is only reported in a message box. Close below still runs, so the
            ' user is never left stuck in the form.
            Vm.UpdateDisplayTutorial(booShowTutorial)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "OnScreen Tutorial")
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Advances whichever guide the title selects, stopping at index 4. For example, clicking on
    ''' page 3 moves to page 4 and hides Next, so it cannot be pressed again on the final page.
    ''' </summary>
    Private Sub cmdNext_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdNext.Click
        ' This test must match the one in Load, so that Next moves the same tab control that Load
        ' enabled.
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            If TabACAguide.SelectedIndex <> 4 Then
                TabACAguide.SelectedIndex = TabACAguide.SelectedIndex + 1
                If TabACAguide.SelectedIndex = 4 Then
                    cmdNext.Visible = False
                Else
                    cmdNext.Visible = True
                End If
            End If
        Else
            If tabTutorial.SelectedIndex <> 4 Then
                tabTutorial.SelectedIndex = tabTutorial.SelectedIndex + 1
                If tabTutorial.SelectedIndex = 4 Then
                    cmdNext.Visible = False
                Else
                    cmdNext.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both guides are filled every time, whichever one is shown, so switching which guide is
    ''' active needs only the title test below and no change to the fill calls.
    ''' </summary>
    Private Sub frmTutorial_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        MdiParent = MdiHost
        Me.Dock = DockStyle.Right
        DisplayStep1()
        DisplayStep2()
        DisplayStep3()
        DisplayStep4()
        ' Setting the index after filling the pages makes each guide open on its first page.
        ' TabACAguide gets the same reset below.
        tabTutorial.SelectedIndex = 0
        DisplayAca1()
        DisplayAca2()
        DisplayAca3()
        DisplayAca4()
        TabACAguide.SelectedIndex = 0
        ' The caption is the product title followed by the view model's header text.
        Me.Text = BaseVm.SoftwareTitle & Vm.TutorialHeader
        ' The inactive guide is not hidden. It is moved to left 350 and disabled, so the active
        ' guide at left 0 is the only one that can be used.
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            TabACAguide.Left = 0
            TabACAguide.Enabled = True
            tabTutorial.Left = 350
            tabTutorial.Enabled = False
        Else
            tabTutorial.Left = 0
            tabTutorial.Enabled = True
            TabACAguide.Left = 350
            TabACAguide.Enabled = False
        End If
        ' Runs last so the checkbox reflects the stored setting after all other setup.
        CheckShowTutorial()
    End Sub
    Private Sub Label21_Click(eventSender As Object, eventArgs As EventArgs) Handles Label21.Click
        ' ShellUtil.Open opens the web address in the desktop's default browser.
        ShellUtil.Open(Vm.RegisterSite)
        Exit Sub
    End Sub

    Private Sub lblSupportLink_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportLink.Click
        SupportWebSite()
    End Sub

    ''' <summary>
    ''' Syncs the checkbox with the stored setting. The bold red style is applied directly in the
    ''' Checked branch because CheckStateChanged does not fire if the box was already Checked, and
    ''' without this the style would not appear.
    ''' </summary>
    Private Sub CheckShowTutorial()
        If Vm.CheckTutorial Then
            chkDoNotShow.CheckState = CheckState.Unchecked
        Else
            chkDoNotShow.CheckState = CheckState.Checked
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
            chkDoNotShow.ForeColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Each block follows one pattern. It sets Text, selects one phrase and bolds it, then
    ''' collapses the selection to the start so no text shows as highlighted. InStr is 1-based and
    ''' SelectionStart is 0-based, hence the -1. For "Click Add New Payer.", InStr finds "Add New
    ''' Payer" at 7, so SelectionStart is 6. If a phrase is missing, InStr returns 0 and
    ''' SelectionStart becomes -1, which the text box rejects with an exception during Load. Any
    ''' wording change must keep each bolded phrase verbatim in its text.
    ''' </summary>
    Private Sub DisplayStep1()
        Dim Step1Detail1 As String = "Select Payers & Recipients from the menu bar, then select Manage Payers & Recipients from the drop-down list."
        Dim Step1Detail2 As String = "Click Add New Payer."
        Dim Step1Detail3 As String = "Enter your payer/company information then click Save to save your payer information or Save & Add Another to enter a new Payer/Company."
        Dim Step1Detail4 As String = "Once you have created all your payers select which company for" &
            " which you need to create " & "recipients from the Payer/Company list."

        With msg1_1
            .Text = Step1Detail1
            ' InStr matches the first occurrence, which is the menu name after "Select". The
            ' longer "Manage Payers & Recipients" is then searched on its own, so both phrases end
            ' up bold.
            .SelectionStart = InStr(.Text, "Payers & Recipients") - 1
            .SelectionLength = Len("Payers & Recipients")
            ' The bold font is derived from the control's base Font rather than the current
            ' selection font, so bolding does not build on earlier styling.
            .SelectionFont = New Font(msg1_1.Font, FontStyle.Bold)
            .SelectionStart = InStr(.Text, "Manage Payers & Recipients") - 1
            .SelectionLength = Len("Manage Payers & Recipients")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            ' Resetting to position 0 with length 0 leaves the caret at the start and the bold
            ' runs in place.
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_2
            .Text = Step1Detail2
            .SelectionStart = InStr(.Text, "Add New Payer") - 1
            .SelectionLength = Len("Add New Payer")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_3
            .Text = Step1Detail3
            ' "Save" first matches the standalone button name. The second search for "Save & Add
            ' Another" bolds the later phrase in full, so both buttons are emphasized.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_4
            .Text = Step1Detail4
            ' The search phrase includes a trailing space, so the bold run covers "Payer/Company "
            ' before "list", and that trailing space is part of what must be found.
            .SelectionStart = InStr(.Text, "Payer/Company ") - 1
            .SelectionLength = Len("Payer/Company ")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With
    End Sub
    ''' <summary>
    ''' Same phrase-bolding pattern as DisplayStep1, applied to the recipient-entry page.
    ''' </summary>
    Private Sub DisplayStep2()
        Dim Step2Detail1 As String = "To enter recipients manually, click Add Recipients Manually."
        Dim Step2Detail2 As String = "Enter your recipient information and click Save to save your recipient information or " &
            "Save & Add Another to create another recipient for this payer."
        Dim Step2Detail3 As String = "Once you're finished adding all recipients, click Start Filing."

        With msg2_1
            .Text = Step2Detail1
            .SelectionStart = InStr(.Text, "Add Recipients Manually") - 1
            .SelectionLength = Len("Add Recipients Manually")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg2_2
            .Text = Step2Detail2
            ' As in step 1, the short "Save" hits the first button name and the full "Save & Add
            ' Another" is located separately.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg2_3
            .Text = Step2Detail3
            .SelectionStart = InStr(.Text, "Start Filing") - 1
            .SelectionLength = Len("Start Filing")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub
    ''' <summary>
    ''' Some texts are assigned inline rather than through variables. The bolded phrase still has to
    ''' appear verbatim in each one.
    ''' </summary>
    Private Sub DisplayStep3()
        Dim Step3Detail1 As String = "Below the heading Recipients/Payees (forms not ready to file), click on the name of the recipient/payee for which " &
            "you are creating a form. The recipient's information will auto-populate in the form."

        With msg3_1
            .Text = "Select Tax Forms from the menu bar, then select the form you are filing."
            .SelectionStart = InStr(.Text, "Tax Forms") - 1
            .SelectionLength = Len("Tax Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_2
            .Text = "Select a Payer/Company from the drop-down menu to auto-populate the payer's information onto the form."
            .SelectionStart = InStr(.Text, "Payer/Company") - 1
            .SelectionLength = Len("Payer/Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_3
            .Text = Step3Detail1
            ' The whole heading, including the parenthesized part, is bolded as one run of its
            ' full length.
            .SelectionStart = InStr(.Text, "Recipients/Payees (forms not ready to file)") - 1
            .SelectionLength = Len("Recipients/Payees (forms not ready to file)")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_4
            .Text = "Enter data into form and click Save."
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_5
            .Text = "Click New to create a new form or X to close the window."
            ' "New" and "X" each match their first occurrence. Under the default binary Option
            ' Compare these are the capitalized button names, since the sentence has no earlier
            ' capital X or "New".
            .SelectionStart = InStr(.Text, "New") - 1
            .SelectionLength = Len("New")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = InStr(.Text, "X") - 1
            .SelectionLength = Len("X")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub
    ''' <summary>
    ''' Fills the printing page with the same pattern. The last note also colors its form names red.
    ''' </summary>
    Private Sub DisplayStep4()
        With msgPrint_1
            .Text = "Select Print Forms from the menu bar and Print Tax Forms from the drop-down list to open the print screen."
            .SelectionStart = InStr(.Text, "Print Forms") - 1
            .SelectionLength = Len("Print Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            ' The trailing space is part of both the search and the length, as with "Payer/Company
            ' " in step 1.
            .SelectionStart = InStr(.Text, "Print Tax Forms ") - 1
            .SelectionLength = Len("Print Tax Forms ")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_2
            .Text = "Select the payer/company for which you want to print forms from the Payer/Company drop-down."
            .SelectionStart = InStr(.Text, "Payer/Company") - 1
            .SelectionLength = Len("Payer/Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_3
            .Text = "Select the tax form you want to print from the Tax Form drop-down on the right."
            ' With binary comparison, the lowercase "tax form" earlier in the sentence does not
            ' match, so the capitalized drop-down name is the one bolded.
            .SelectionStart = InStr(.Text, "Tax Form") - 1
            .SelectionLength = Len("Tax Form")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_7
            .Text = "Make adjustments for margins (and 2nd form) of pre-printed forms, if necessary, " & "and click Set Alignment to save the alignment setting for that form."
            .SelectionStart = InStr(.Text, "Set Alignment") - 1
            .SelectionLength = Len("Set Alignment")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_8
            .Text = "Select the recipients/payees from the Recipients/Payees without Forms Printed window, " & "or you can click Select All to choose the entire recipient/payee list."
            .SelectionStart = InStr(.Text, "Recipients/Payees without Forms Printed") - 1
            .SelectionLength = Len("Recipients/Payees without Forms Printed")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_9
            .Text = "Click View to preview the form on screen, or Print to print."
            .SelectionStart = InStr(.Text, "View") - 1
            .SelectionLength = Len("View")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            ' "preview" is lowercase, so the first match for "Print" is the button name near the
            ' end of the sentence.
            .SelectionStart = InStr(.Text, "Print") - 1
            .SelectionLength = Len("Print")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msgPrint_10
            .Text = "Note: W-3 and 1096 forms can only be printed after all recipients of the related tax form have been printed, for the selected payer."
            ' The color is set while the same selection is active, so each form name ends up both
            ' bold and red. The selection reset afterwards does not undo either style.
            .SelectionStart = InStr(.Text, "W-3") - 1
            .SelectionLength = Len("W-3")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionColor = Color.Red
            .SelectionStart = InStr(.Text, "1096") - 1
            .SelectionLength = Len("1096")
            .SelectionFont = New Font(.Font, FontStyle.Bold)
            .SelectionColor = Color.Red
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    ''' <summary>
    ''' Delegates to HowToCreateForm. The Exit Sub that follows has no effect on the result.
    ''' </summary>
    Private Sub lblEmployee_Click(eventSender As Object, eventArgs As EventArgs) Handles lblEmployee.Click
        HowToCreateForm()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each step page's support label and the main support link call the same SupportWebSite
    ''' routine, so they all open one destination.
    ''' </summary>
    Private Sub lblSupportStep1_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep1.Click
        SupportWebSite()
    End Sub

    Private Sub lblSupportStep2_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep2.Click
        SupportWebSite()
    End Sub

    Private Sub lblSupportStep3_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep3.Click
        SupportWebSite()
    End Sub

End Class
