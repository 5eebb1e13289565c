' Works out, each time the print window is activated, which IRS form option is checked, records a
' short form code in StrFormLink and shows that form's description in the tax form box, then
' decides which buttons, frames and copy labels can be used. The Load handler binds the payer, tax
' form and alignment lists afresh, reselects the filer and form the window was opened for, and
' fills the sort and filing method choices. It then runs the payer selection logic once. Activated
' reads the payer text and list contents that Load and later user actions leave behind, so button
' states are recomputed every time the window regains focus. Closing disposes helper windows,
' removes temporary PDFs and clears the form code.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "Private Properties"

#End Region

#Region "Private Constants"

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or sets the string form link.
    ''' </summary>
    ''' <value>
    ''' The string form link.
    ''' </value>
    Public Property StrFormLink As String

#End Region

#Region "Private Methods"

    Private Sub frmTaxPrint_Activated(eventSender As Object, eventArgs As EventArgs) Handles Me.Activated

        ' A new PrintTaxForms is made on every activation; in this method it supplies only the
        ' placeholder texts SelectPayer and SelectTaxForm and the copy labels.
        Dim vm As New PrintTaxForms

        'Set Form Link for the help file.
        If optW2.Checked = True Then
            ' Each option is tested separately rather than through ElseIf, so if more than one
            ' were checked the last one tested would decide both values; with optW2 checked, for
            ' example, the code becomes "W2" and the box shows the W2 enum description.
            Me.StrFormLink = "W2"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W2)
        End If
        If optW2C.Checked = True Then
            Me.StrFormLink = "W2C"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W2C)
        End If
        If optW3.Checked = True Then
            Me.StrFormLink = "W3"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W3)
        End If
        If optW3C.Checked = True Then
            Me.StrFormLink = "W3C"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W3C)
        End If
        If optW2G.Checked = True Then
            Me.StrFormLink = "W2G"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.W2G)
        End If

        If opt99A.Checked = True Then
            Me.StrFormLink = "1099A"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099A)
        End If
        If opt99B.Checked = True Then
            Me.StrFormLink = "1099B"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099B)
        End If
        If opt99C.Checked = True Then
            Me.StrFormLink = "1099C"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099C)
        End If
        If opt99CAP.Checked = True Then
            Me.StrFormLink = "1099CAP"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099CAP)
        End If
        If opt99DIV.Checked = True Then
            Me.StrFormLink = "1099DIV"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099DIV)
        End If
        If opt99G.Checked = True Then
            Me.StrFormLink = "1099G"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099G)
        End If
        If opt99INT.Checked = True Then
            Me.StrFormLink = "1099INT"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099INT)
        End If
        If opt99LTC.Checked = True Then
            Me.StrFormLink = "1099LTC"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099LTC)
        End If
        If opt99MISC.Checked = True Then
            Me.StrFormLink = "1099MISC"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099MISC)
        End If
        If opt99NEC.Checked = True Then
            Me.StrFormLink = "1099NEC"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099NEC)
        End If
        If opt99MSA.Checked = True Then
            Me.StrFormLink = "1099MSA"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099MSA)
        End If
        If opt99OID.Checked = True Then
            Me.StrFormLink = "1099OID"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099OID)
        End If
        If opt99PATR.Checked = True Then
            Me.StrFormLink = "1099PATR"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099PATR)
        End If
        If opt99Q.Checked = True Then
            Me.StrFormLink = "1099Q"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099Q)
        End If
        If opt99R.Checked = True Then
            Me.StrFormLink = "1099R"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099R)
        End If
        If opt99S.Checked = True Then
            Me.StrFormLink = "1099S"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1099S)
        End If

        If opt98.Checked = True Then
            Me.StrFormLink = "1098"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1098)
        End If
        If opt98E.Checked = True Then
            Me.StrFormLink = "1098E"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1098E)
        End If
        If opt98T.Checked = True Then
            Me.StrFormLink = "1098T"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A1098T)
        End If
        If opt3921.Checked = True Then
            Me.StrFormLink = "3921"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A3921)
        End If
        If opt3922.Checked = True Then
            Me.StrFormLink = "3922"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A3922)
        End If
        If opt5498.Checked = True Then
            Me.StrFormLink = "5498"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A5498)
        End If
        If opt5498ESA.Checked = True Then
            Me.StrFormLink = "5498ESA"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A5498ESA)
        End If
        If opt5498MSA.Checked = True Then
            Me.StrFormLink = "5498MSA"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.A5498SA)
        End If
        If opt1095B.Checked = True Then
            Me.StrFormLink = "1095B"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1095B)
        End If
        If opt1094B.Checked = True Then
            Me.StrFormLink = "1094B"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1094B)
        End If
        If opt1095C.Checked = True Then
            Me.StrFormLink = "1095C"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1095C)
        End If
        If opt1094C.Checked = True Then
            Me.StrFormLink = "1094C"
            Me.cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1094C)
        End If

        ' Three texts count as no payer chosen: empty, the view model's placeholder and the
        ' literal "Select Company"; in that case preview, view and print are switched off, the
        ' company id is cleared and the frames are disabled.
        If Me.cboPayer.Text = "" Or Me.cboPayer.Text = vm.SelectPayer Or Me.cboPayer.Text = "Select Company" Then
            Me.cmdPreview.Enabled = False
            Me.btCallView.Enabled = False
            Me.cmdPrint.Enabled = False
            Me.txtCompList.Visible = False
            Me.txtCompID.Text = ""

            Dim disable As Boolean = False
            EnableFrames(disable)

        Else
            Me.cmdPreview.Enabled = True
            Me.btCallView.Enabled = True
            Me.cmdPrint.Enabled = True
            Me.txtCompList.Text = cboPayer.Text
            Me.txtCompList.Visible = True
            ' Precondition: whenever the payer text is a real name, the bound box must have a
            ' selected value, whose string form becomes the company id.
            Me.txtCompID.Text = cboPayer.SelectedValue.ToString
            ' Frames are re-enabled only for non-ACA forms; for the 1094 and 1095 forms they keep
            ' whatever state they already had.
            If cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.Form1095B) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.Form1095C) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.Form1094B) AndAlso cboTaxForm.Text <> EnumUtil.GetEnumDescription(IrsFormType.Form1094C) Then
                Dim enabled As Boolean = True
                EnableFrames(enabled)

            End If
        End If

        ' This block and the next run after the payer block and override its button settings: with
        ' items in either list the buttons are enabled even when no payer is chosen, and with both
        ' lists empty they are disabled.
        If Me.lstPayees.Items.Count = 0 AndAlso Me.lstPrinted.Items.Count = 0 Then
            Me.cmdSelectAll.Enabled = False
            Me.cmdUp.Enabled = False
            Me.cmdDown.Enabled = False
            Me.cmdPrint.Enabled = False
            Me.cmdPreview.Enabled = False
            Me.btCallView.Enabled = False
        End If

        'Enable to print after Select Payees from List Box
        If Me.lstPayees.Items.Count <> 0 OrElse Me.lstPrinted.Items.Count <> 0 Then
            Me.cmdSelectAll.Enabled = True
            Me.cmdUp.Enabled = True
            Me.cmdDown.Enabled = True
            Me.cmdPrint.Enabled = True
            Me.cmdPreview.Enabled = True
            Me.btCallView.Enabled = True
        End If

        'Disable print button if 1096 summary does not match the number of employee forms printed 
        If Me.opt1096.CheckState = CheckState.Checked AndAlso Me.fra96Info.Visible = True OrElse (Me.optW3.Checked = True OrElse Me.optW3C.Checked = True) Then
            ' AndAlso binds tighter than OrElse, so the outer test reads as (1096 checked and its
            ' info frame shown) or W3 or W3C selected; printing is then allowed only when the two
            ' boxes hold the same text, compared as strings, so "12" and "12" match but "12" and
            ' "012" do not.
            If Me.txtCount.Text <> Me.txtPrinted.Text Then
                Me.cmdPrint.Enabled = False
            ElseIf Me.txtCount.Text = Me.txtPrinted.Text Then
                Me.cmdPrint.Enabled = True
            End If
        ElseIf Me.opt1096.CheckState = CheckState.Unchecked AndAlso Me.fra96Info.Visible = False OrElse (Me.optW3.Checked = False OrElse Me.optW3C.Checked = False) Then
            ' This branch is taken whenever the first test fails, because by then neither W3
            ' option is checked, so print simply mirrors the preview button.
            Me.cmdPrint.Enabled = Me.cmdPreview.Enabled
        End If

        ' For 1094 forms the 1096 summary option is unchecked and disabled; nothing in this method
        ' enables it again.
        If Me.opt1094B.Checked = True OrElse Me.opt1094C.Checked = True Then
            Me.opt1096.CheckState = CheckState.Unchecked
            Me.opt1096.Enabled = False
        End If

        'disable the Copy choice frame and set the indicators
        If cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1095B) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1095C) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1094B) OrElse cboTaxForm.Text = EnumUtil.GetEnumDescription(IrsFormType.Form1094C) Then
            ' For ACA forms the copy choice frame is locked, copy A is unchecked and the labels
            ' get fixed ACA wording; all other forms take their copy labels from the view model.
            Me.fraFormat.Enabled = False
            Me.chkA.CheckState = CheckState.Unchecked
            Me.chkA.Text = "IRS Copy"
            Me.chkB.Text = "Employee Copy"
            Me.chkC.Text = "Employer Copy"
        Else
            Me.fraFormat.Enabled = True
            Me.chkA.Text = vm.CopyA
            Me.chkB.Text = vm.CopyB
            Me.chkC.Text = vm.CopyC
        End If

        If lblMessage.Visible = True Then
            ' Placed after every other cmdPrint setting in this method, a visible message leaves
            ' printing disabled.
            Me.cmdPrint.Enabled = False
        End If

        DisplayFormAlignment()
        CalculateTwip()

        ' If the company list box has never been filled, it shows the payer placeholder and the
        ' tax form box is reset to its placeholder, replacing the description chosen above.
        If Me.txtCompList.Text = "" Then
            Me.txtCompList.Text = vm.SelectPayer
            Me.txtCompList.Visible = True
            Me.cboTaxForm.Text = vm.SelectTaxForm
        End If

        ResetButton1094()
    End Sub


    Private Sub frmTaxPrint_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' Makes the window an MDI child of MdiHost and, with Top and Left at zero, places it in
        ' the parent's top-left corner.
        Me.MdiParent = MdiHost

        Me.BringToFront()
        'Top left corner of screen
        Me.Top = 0
        Me.Left = 0

        ' Bindings are cleared before the loaders below run, so each list binds again from
        ' scratch. Binding the payers selects the placeholder, which clears _currFilerVm, so the
        ' filer the screen was opened for is kept here.
        Dim openedFiler As FilerVm = _currFilerVm
        cboPayer.DataSource = Nothing
        lstPayees.DataSource = Nothing
        lstPrinted.DataSource = Nothing

        CompanyList()
        GetTaxFormList()
        _vm.FormAlignmentList()
        LineUpDown()
        ColumnLeftRight()
        LineUpDownBottomForm()
        ' Runs only when a form type was passed in and relies on openedFiler being set in that
        ' case; FindString matches by prefix and returns -1 when nothing matches, which clears the
        ' selection, and the Text assignment then shows the name anyway.
        If _formType IsNot Nothing Then
            cboPayer.SelectedIndex = cboPayer.FindString(openedFiler.EntityName1)
            cboPayer.Text = openedFiler.EntityName1
            cboTaxForm.SelectedIndex = cboTaxForm.FindString(_formType)
            cboTaxForm.Text = _formType
        End If

        Me.cboSort.Items.Add(SortingText)
        Me.cboSort.Items.Add("First Name")

        Me.cboSort.Items.Add("Last Name")
        ' The company name sort is left out when the TaxSoftware text contains "ACA".
        If Not _currMdiHostVm.TaxSoftware.Contains("ACA") Then
            Me.cboSort.Items.Add("Company Name")
        End If

        ' The enum descriptions are bound as pairs, so the Value part is displayed and the Key
        ' part is what SelectedValue returns.
        cboMethod.DataSource = EnumUtil.GetListEnumDescriptions(Of FilingMethodType)()
        cboMethod.DisplayMember = "Value"
        cboMethod.ValueMember = "Key"
        _bList1 = True
        _bList2 = False

        ' With no payer text, the analysis label is cleared and preview, print, test print,
        ' alignment and payees are hidden or disabled until a payer is chosen.
        If Trim(cboPayer.Text = "") Then
            lblAnalysis.Text = ""
            Me.cmdPreview.Enabled = False
            Me.btCallView.Enabled = False
            Me.cmdPrint.Enabled = False
            Me.cmdTestPrint.Visible = False
            Me.fraAlign.Visible = False
            Me.fraPayees.Visible = False
        End If

        ' The selection handler is called directly so that payer-dependent setup runs once for
        ' whatever is selected after binding, even if no change event fired.
        cboPayer_SelectedIndexChanged(cboPayer, New EventArgs)
        chkSecondForm.Visible = False

        ' All three alignment boxes start at index 4, so each list must hold at least five entries
        ' or setting SelectedIndex throws.
        cboLineUpDown.SelectedIndex = 4
        cboForm2Alignment.SelectedIndex = 4
        cboLeftRight.SelectedIndex = 4

        ' These displays run after the starting indices are set, so they show those positions.
        Display2NdFormAlign()
        DisplayFormAlignment()

        ' Same no-payer test as in Activated, except that any text containing "Select Company"
        ' counts, not only an exact match; the test print check runs only when a real payer is
        ' chosen.
        If cboPayer.Text = "" Or cboPayer.Text = _vm.SelectPayer Or Me.cboPayer.Text.Contains("Select Company") Then
            Dim disable As Boolean = False
            EnableFrames(disable)
        Else
            Dim enabled As Boolean = True
            EnableFrames(enabled)
            'Display test print checkbox
            CheckDisplayTestPrint()
        End If

    End Sub

    Private Sub frmTaxPrint_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        ' Helper windows are disposed first, then the view model removes its temporary PDFs.
        ClosePopupMessage()
        CloseTutorial()

        _vm.RemoveTempPdf()
        Dim cancel As Boolean
        ' Both branches set cancel to False, so closing is never cancelled here, whatever the
        ' close reason.
        If eventArgs.CloseReason = CloseReason.None Then
            cancel = False
        Else
            cancel = False
        End If
        eventArgs.Cancel = cancel

    End Sub

    Private Sub ClosePopupMessage()
        Dim form1 As Form
        ' Exit For right after Dispose stops the loop, because disposing a form removes it from
        ' Application.OpenForms and enumerating the changed collection further would throw; only
        ' the first form with each name is closed.
        For Each form1 In Application.OpenForms
            If form1.Name.Equals("RollOverMsg") Then
                form1.Dispose()
                Exit For
            End If
        Next
        Dim form2 As Form
        For Each form2 In Application.OpenForms
            If form2.Name.Equals("EfileMsg") Then
                form2.Dispose()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same pattern as ClosePopupMessage, matching the tutorial window by its Name and
    ''' disposing the first match.
    ''' </summary>
    Private Sub CloseTutorial()
        Dim form1 As Form
        For Each form1 In Application.OpenForms
            If form1.Name.Equals("TutorialOnScreen") Then
                form1.Dispose()
                Exit For
            End If
        Next
    End Sub

    Private Sub For_Terminate_Renamed()
        ' An empty payer text is one of the states that the Activated and Load handlers treat as
        ' no payer chosen.
        Me.cboPayer.Text = ""
    End Sub
    Private Sub frmTaxPrint_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        ' After closing, the form code stays empty until Activated or SetLink sets it again.
        Me.StrFormLink = ""
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' The argument is only read, so passing it ByRef leaves the caller's variable unchanged.
    ''' </summary>
    Public Sub SetLink(ByRef strLink As String)
        StrFormLink = strLink
    End Sub

#End Region

End Class
