' Lets the user pick a payer company and a tax form, then loads summary or recipient data into the
' print view models that back the screen. The constructor builds one print view model per form
' type, all sharing the host view model, and chooses ACA or standard labels. CopyVmToView fills
' the payer combo; choosing a payer runs cboPayer_SelectedIndexChanged, which stores the payer id
' in txtCompID, refreshes the chosen tax form and then lets SetupTaxPrintUi load W-3, 1096 or W-3C
' data. Many later calls parse txtCompID.Text with CInt, so it must hold a numeric id once a real
' payer is chosen. Most combo KeyPress handlers discard every keystroke.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    Public WithEvents opt2 As RadioButton
    Public WithEvents opt1 As RadioButton
    Public WithEvents optB2 As RadioButton
    Public WithEvents optC As RadioButton
    Public WithEvents optB As RadioButton
    Public WithEvents optA As RadioButton
    Public WithEvents optD As RadioButton
    Public WithEvents btCallView As Button
    Public WithEvents opt99NEC As RadioButton

#Region "Private Properties"

    ''' <summary>
    ''' Host view model supplying TaxSoftware, Filers and GetFilers; the constructor passes the same
    ''' instance to every print view model.
    ''' </summary>
    Private WithEvents _currMdiHostVm As MdiHostVm
    Private WithEvents _currFilerVm As FilerVm
    ''' <summary>
    ''' One print view model per supported form, each declared WithEvents so Handles clauses can
    ''' attach to its events.
    ''' </summary>
    Private WithEvents _vm1098 As PrintTax1098
    Private WithEvents _vm1098E As PrintTax1098E
    Private WithEvents _vm1098T As PrintTax1098T
    Private WithEvents _vm1099A As PrintTax1099A
    Private WithEvents _vm1099B As PrintTax1099B
    Private WithEvents _vm1099C As PrintTax1099C
    Private WithEvents _vm1099Cap As PrintTax1099Cap
    Private WithEvents _vm1099Div As PrintTax1099Div
    Private WithEvents _vm1099G As PrintTax1099G
    Private WithEvents _vm1099Int As PrintTax1099Int
    Private WithEvents _vm1099Ltc As PrintTax1099Ltc
    Private WithEvents _vm1099Misc As PrintTax1099Misc
    Private WithEvents _vm1099Nec As PrintTax1099Nec
    Private WithEvents _vm1099OId As PrintTax1099Oid
    Private WithEvents _vm1099Patr As PrintTax1099Patr
    Private WithEvents _vm1099Q As PrintTax1099Q
    Private WithEvents _vm1099R As PrintTax1099R
    Private WithEvents _vm1099S As PrintTax1099S
    Private WithEvents _vm1099Sa As PrintTax1099Sa
    Private WithEvents _vmW2G As PrintTaxW2G
    Private WithEvents _vm3921 As PrintTax3921
    Private WithEvents _vm3922 As PrintTax3922
    Private WithEvents _vm5498 As PrintTax5498
    Private WithEvents _vm5498Esa As PrintTax5498Esa
    Private WithEvents _vm5498Sa As PrintTax5498Sa
    Private WithEvents _vmw2 As PrintTaxW2
    Private WithEvents _vmw3 As PrintTaxW3
    Private WithEvents _vmw3C As PrintTaxW3C
    Private WithEvents _vmw2C As PrintTaxW2C
    Private WithEvents _vm1096 As PrintTax1096

    Private WithEvents _vm1095B As PrintTax1095B
    Private WithEvents _vm1095C As PrintTax1095C
    Private WithEvents _vm1094B As PrintTax1094B
    Private WithEvents _vm1094C As PrintTax1094C
    Private WithEvents _vmMiscEfile As EfileTax1099Misc

    ''' <summary>
    ''' Supplies the prompt texts (SelectPayer, SelectTaxForm, SelectSortOption,
    ''' SelectAllRecipients) that the handlers compare against or display.
    ''' </summary>
    Private WithEvents _vm As PrintTaxForms
    Private WithEvents _testPrint As PopupMessageVm

#End Region

    ''' <summary>
    ''' currentFiler and formType are optional and only stored; currentMdiHostVm is required because
    ''' it is dereferenced below.
    ''' </summary>
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, Optional currentFiler As FilerVm = Nothing, Optional formType As String = Nothing)

        ' Initialize the form's design elements (buttons, input fields, etc.).
        InitializeComponent()

        _currMdiHostVm = currentMdiHostVm
        _currFilerVm = currentFiler
        _formType = formType

        ' Every view model is created up front, so the handlers below can call any of them without
        ' checking for Nothing.
        _vm1098 = New PrintTax1098(currentMdiHostVm)
        _vm1098E = New PrintTax1098E(currentMdiHostVm)
        _vm1098T = New PrintTax1098T(currentMdiHostVm)
        _vm1099A = New PrintTax1099A(currentMdiHostVm)
        _vm1099B = New PrintTax1099B(currentMdiHostVm)
        _vm1099C = New PrintTax1099C(currentMdiHostVm)
        _vm1099Cap = New PrintTax1099Cap(currentMdiHostVm)
        _vm1099Div = New PrintTax1099Div(currentMdiHostVm)
        _vm1099G = New PrintTax1099G(currentMdiHostVm)
        _vm1099Int = New PrintTax1099Int(currentMdiHostVm)
        _vm1099Ltc = New PrintTax1099Ltc(currentMdiHostVm)
        _vm1099Misc = New PrintTax1099Misc(currentMdiHostVm)
        _vm1099Nec = New PrintTax1099Nec(currentMdiHostVm)
        _vm1099OId = New PrintTax1099Oid(currentMdiHostVm)
        _vm1099Patr = New PrintTax1099Patr(currentMdiHostVm)
        _vm1099Q = New PrintTax1099Q(currentMdiHostVm)
        _vm1099R = New PrintTax1099R(currentMdiHostVm)
        _vm1099S = New PrintTax1099S(currentMdiHostVm)
        _vm1099Sa = New PrintTax1099Sa(currentMdiHostVm)
        _vmW2G = New PrintTaxW2G(currentMdiHostVm)
        _vm3921 = New PrintTax3921(currentMdiHostVm)
        _vm3922 = New PrintTax3922(currentMdiHostVm)
        _vm5498 = New PrintTax5498(currentMdiHostVm)
        _vm5498Esa = New PrintTax5498Esa(currentMdiHostVm)
        _vm5498Sa = New PrintTax5498Sa(currentMdiHostVm)
        _vmw2 = New PrintTaxW2(currentMdiHostVm)
        _vmw3 = New PrintTaxW3(currentMdiHostVm)
        _vmw3C = New PrintTaxW3C(currentMdiHostVm)
        _vmw2C = New PrintTaxW2C(currentMdiHostVm)
        _vm1096 = New PrintTax1096(currentMdiHostVm)
        _vm1095B = New PrintTax1095B(currentMdiHostVm)
        _vm1095C = New PrintTax1095C(currentMdiHostVm)
        _vm1094B = New PrintTax1094B(currentMdiHostVm)
        _vm1094C = New PrintTax1094C(currentMdiHostVm)
        _vmMiscEfile = New EfileTax1099Misc(currentMdiHostVm)
        _vm = New PrintTaxForms
        _testPrint = New PopupMessageVm

        'Form Setup  LabelPrintTfp
        If (_currMdiHostVm.TaxSoftware.Contains("ACA")) Then
            LabelPrintAca()
            CopySelectionForAca(True)
        Else
            LabelPrintTfp()
            CopySelectionForAca(False)
            If opt1095B.Checked Or opt1095C.Checked Or opt1094B.Checked Or opt1094C.Checked Then
                LabelPrintAca()
                CopySelectionForAca(True)
            End If
        End If



    End Sub

#Region "copy Data from ViewModel to View"
    Public Sub CopyVmToView()
        ' If you are in 2020 and enter 2021 then you have filers but there are none for 2021 -- return the ones in _currMdiHostVm.Filers
        If _currMdiHostVm.Filers.Count = 0 OrElse BaseVm.BRollover Then
            _currMdiHostVm.GetFilers()

        End If
        txtSearch.Text = String.Empty
        ' A new FilerVm is added first as a placeholder at index 0, ahead of the real filers.
        Dim filers As New BindingList(Of FilerVm)
        filers.Add(New FilerVm)
        For Each filer As FilerVm In _currMdiHostVm.Filers
            filers.Add(filer)

        Next
        ' Assigning DataSource can raise SelectedIndexChanged, so cboPayer_SelectedIndexChanged
        ' may run before DisplayMember and ValueMember are set.
        cboPayer.DataSource = filers
        cboPayer.DisplayMember = "EntityName1"
        cboPayer.ValueMember = "Id"

    End Sub
#End Region

#Region " SetViewModel "

    Public Sub SetViewModel1096(ByRef formType As String, ByRef filerId As String, ByRef isCorrected As Boolean, Optional ByVal notEfileFiling As Integer = 2)
        isCorrected = False
        If chkCorrected.CheckState = System.Windows.Forms.CheckState.Checked Then isCorrected = True
        ' isCorrected is overwritten from chkCorrected before this call, so the retrieval follows
        ' the checkbox; the company id comes from txtCompID.Text and the filing method from
        ' GetFillingMethod.
        _vm1096.RetrieveTaxData(_taxFormTable, CInt(txtCompID.Text), isCorrected, GetFillingMethod())
    End Sub

    Public Sub SetViewModelW3(ByRef filer As Integer, ByRef notEfileFiling As Integer)

        ' Order matters: totals are loaded first, then the per-state rows, then FillTaxDataW3
        ' displays them and LoadStatesW3 fills cboState, whose item count SetupTaxPrintUi checks
        ' afterwards.
        _vmw3.RetrieveTaxData(CInt(txtCompID.Text), notEfileFiling)

        ' LoadTaxStates on form
        'Retrieve Data for all States on Form
        _vmw3.RetrieveTaxStates(CInt(txtCompID.Text), notEfileFiling)
        FillTaxDataW3()

        ' Load State Box
        LoadStatesW3()
    End Sub

    Public Sub SetViewModelW3C(ByRef filer As Integer, ByRef notEfileFiling As Integer)

        ' Loads the correction years for the payer before LoadW3CYear fills the year selector from
        ' them.
        _vmw3C.RetrieveYearData(CInt(txtCompID.Text), notEfileFiling)

        ' Load State Box
        LoadW3CYear()
    End Sub

#End Region

#Region " Control Arrays--Event Procedures "

    Private Sub cboForm2Alignment_KeyPress(
                                                  eventSender As System.Object,
                                                  eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboForm2Alignment.KeyPress

        ' KeyAscii is always 0, so every key is replaced by Chr(0) and marked handled; the combo
        ' can only be changed from its list.
        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cboLeftRight_KeyPress(
                                                 eventSender As System.Object,
                                                 eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboLeftRight.KeyPress

        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cboLineUpDown_KeyPress(
                                                  eventSender As System.Object,
                                                  eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboLineUpDown.KeyPress

        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' A new method forces the Preprinted option and reruns the payer handler so the screen is
    ''' rebuilt for the current payer.
    ''' </summary>
    Private Sub cboMethod_SelectedIndexChanged(
                                                          eventSender As System.Object,
                                                          eventArgs As System.EventArgs) Handles cboMethod.SelectedIndexChanged

        optPreprinted.Checked = True
        cboPayer_SelectedIndexChanged(cboPayer, New EventArgs)
    End Sub

    Private Sub cboMethod_KeyPress(
                                              eventSender As System.Object,
                                              eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboMethod.KeyPress

        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cboPayer_SelectedIndexChanged(
                                                         eventSender As System.Object,
                                                         eventArgs As System.EventArgs) Handles cboPayer.SelectedIndexChanged
        Dim vm As New PrintTaxForms

        ' Empty text, the SelectPayer prompt or any text containing "Select Company" all count as
        ' no payer: the lists are unbound and cleared, action buttons disabled and labels
        ' restored, choosing ACA by the window title rather than by TaxSoftware.
        If cboPayer.Text = "" Or cboPayer.Text = vm.SelectPayer Or cboPayer.Text.Contains("Select Company") Then
            txtCompList.Text = vm.SelectPayer
            cboTaxForm.Text = vm.SelectTaxForm
            ' DataSource is cleared before Items.Clear because a bound ListBox does not allow its
            ' Items to be modified.
            lstPayees.DataSource = Nothing
            lstPrinted.DataSource = Nothing
            lstPayees.Items.Clear()
            lstPrinted.Items.Clear()
            cmdPreview.Enabled = False
            btCallView.Enabled = False
            cmdPrint.Enabled = False
            cmdUp.Enabled = False
            cmdDown.Enabled = False
            cmdSelectAll.Enabled = False
            txtSearch.Enabled = False
            lblMessage.Text = String.Empty
            If (Me.Text.Contains("ACA")) Then
                LabelPrintAca()
                CopySelectionForAca(True)
            Else
                LabelPrintTfp()
                CopySelectionForAca(False)
            End If
            Exit Sub
        End If

        If cboPayer.Text <> "" Then
            cboPayer_Leave(eventSender, eventArgs)
        End If
        ' SelectedValue is the filer Id set as ValueMember; later CInt(txtCompID.Text) calls
        ' depend on this value.
        txtCompID.Text = CType(cboPayer.SelectedValue, String)

        ' 29933 04/29/16 Refresh the Selected form to display the data from Selected Company ID if the cbotaxform not changed
        cboTaxForm_SelectedValueChanged(cboTaxForm, Nothing)

        ' W-2C needs the year frame; years are retrieved for this company with a second argument
        ' of 0 and then listed by YearListW2C.
        If optW2C.Checked Then
            fraYearW2C.Visible = True

            _vmw2C.RetrieveTaxYear(CInt(txtCompID.Text), 0)

            YearListW2C()

        Else

            fraYearW2C.Visible = False

        End If


        ' If the sort combo still shows its prompt, it is replaced by SortingText.
        If cboSort.Text = vm.SelectSortOption Then
            cboSort.Text = Me.SortingText
        End If

        ' The listboxes, 1094 button, alignment, twip values and print setup are rebuilt only once
        ' a real tax form is chosen.
        If cboTaxForm.Text <> vm.SelectTaxForm Then
            ResetListboxes()
            ResetButton1094()
            DisplayFormAlignment()
            CalculateTwip()
            SetupTaxPrintUi()
        End If

    End Sub

    ''' <summary>
    ''' The blocks run in sequence and later ones can override button states set by earlier ones, so
    ''' reordering them changes which buttons end up enabled.
    ''' </summary>
    Private Sub SetupTaxPrintUi()
        ' W-3 data loads only when the 1096 option is off; the state combo is shown only with more
        ' than one entry, so a single entry hides it.
        If optW3.Checked = True Then
            If Me.opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                ResetTaxDatatransmittal()
                SetViewModelW3(txtCompID.Text, GetFillingMethod())
                If cboState.Items.Count > 1 Then
                    cboState.Visible = True
                    lblState.Visible = True
                Else
                    cboState.Visible = False
                    lblState.Visible = False
                End If
                Fra1096Expand()

                fraPayees.Visible = False
                If lstPrinted.Items.Count = 0 Then cmdPrint.Enabled = False
            End If
        End If

        ' Both branches pass the checkbox state, but SetViewModel1096 re-reads chkCorrected
        ' itself.
        If opt1096.CheckState = System.Windows.Forms.CheckState.Checked Then
            Fra1096Standard()
            ResetTaxDatatransmittal()
            If Me.chkCorrected.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                SetViewModel1096(_taxFormTable, txtCompID.Text, False, GetFillingMethod())
            ElseIf Me.chkCorrected.CheckState = System.Windows.Forms.CheckState.Checked Then
                SetViewModel1096(_taxFormTable, txtCompID.Text, True, GetFillingMethod())
            End If
            FillTaxData1096()
            fraPayees.Visible = False

        End If

        ' W-3C shows the year frame and hides the payee list; any other selection hides the year
        ' frame.
        If (optW3C.Checked = True) AndAlso Me.opt1096.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ResetTaxDataTransmittal3C()
            SetViewModelW3C(txtCompID.Text, GetFillingMethod())
            fraYear.Visible = True
            fraPayees.Visible = False
        Else
            fraYear.Visible = False
        End If

        ' For W-2, W-3, W-2C and W-3C, any listed recipient with a visible payee list forces
        ' preprinted paper over laser.
        If (lstPayees.Items.Count > 0 OrElse lstPrinted.Items.Count > 0) And (optW2.Checked OrElse optW3.Checked Or optW2C.Checked OrElse optW3C.Checked) And lstPayees.Visible Then
            optPreprinted.Checked = True
            optLaser.Checked = False
        End If

        ' For a 1096 or W-3 the summary is printed, so Preview, View and Print are enabled only
        ' when no payees are listed; for example 0 payees enables all three, 3 payees disables
        ' them, and Up and Down stay off either way.
        If opt1096.CheckState = System.Windows.Forms.CheckState.Checked OrElse optW3.Checked = True Then
            If lstPayees.Items.Count > 0 Then
                cmdPreview.Enabled = False
                btCallView.Enabled = False
                cmdPrint.Enabled = False
            Else
                If lstPayees.Items.Count = 0 Then

                    cmdPreview.Enabled = True
                    btCallView.Enabled = True
                    cmdPrint.Enabled = True

                End If
            End If
            cmdUp.Enabled = False
            cmdDown.Enabled = False
            cmdSelectAll.Enabled = True
        End If


        ' Runs after the block above, so a W-3 with both lists empty and no correction ends with
        ' Preview, View and Print disabled again.
        If cboTaxForm.Text <> Utilities.EnumUtil.GetEnumDescription(IrsFormType._1096) Then
            If chkCorrected.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If lstPayees.Items.Count = 0 And lstPrinted.Items.Count = 0 Then
                    cmdPreview.Enabled = False
                    btCallView.Enabled = False
                    cmdPrint.Enabled = False
                    cmdUp.Enabled = False
                    cmdDown.Enabled = False
                    cmdSelectAll.Enabled = False

                End If

            End If
        End If


        ' Shows the chosen payer name in txtCompList, as the Leave handler does.
        If cboPayer.Text <> "" Then
            txtCompList.Text = cboPayer.Text
            txtCompList.Visible = True
        End If


    End Sub
    Private Sub cboPayer_KeyPress(
                                             eventSender As System.Object,
                                             eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPayer.KeyPress

        ' Unlike the other combos, the typed character passes through unchanged; only a NUL
        ' character is marked handled.
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        ' Hides the txtCompList display while the user types so the combo text is visible.
        txtCompList.Visible = False

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cboPayer_Leave(
                                          ByVal eventSender As System.Object,
                                          ByVal eventArgs As System.EventArgs) Handles cboPayer.Leave
        If cboPayer.Text <> "" Then
            ' must not change any data to avoid inadvertent changes in DB
            ' code below is needed for add employee screen to assign this value

            txtCompList.Text = cboPayer.Text
            txtCompList.Visible = True
            ' Clears the selection highlight left in the combo text.
            cboPayer.SelectionLength = 0


        End If


    End Sub

    Private Sub cboSort_SelectedIndexChanged(
                                                        eventSender As System.Object,
                                                        eventArgs As System.EventArgs) Handles cboSort.SelectedIndexChanged

        ' A non-empty sort rebuilds the recipient list and totals and resets the select-all
        ' caption, since any earlier selection no longer applies.
        If cboSort.Text <> "" Then
            CollectingRecipients()
            DisplayPrintTotalBox()
            Me.cmdSelectAll.Text = _vm.SelectAllRecipients
        End If


    End Sub

    Private Sub cboSort_KeyPress(
                                            eventSender As System.Object,
                                            eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSort.KeyPress

        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cboState_SelectedIndexChanged(
                                                         eventSender As System.Object,
                                                         eventArgs As System.EventArgs) Handles cboState.SelectedIndexChanged

        ' Recipients are collected before the state id and tax data are refreshed for the new
        ' state.
        CollectingRecipients()

        'Add this when more than one state available in the combo box
        'State Id on Text Box for the selected State from the combo box
        For Each row As DataRow In PrintTaxW3.DtTaxStates.Rows
            If Not cboState.SelectedValue Is Nothing Then
                If row("Id").ToString = cboState.SelectedValue.ToString Then
                    txtStateId.Text = row("StateId").ToString
                End If
            End If
        Next
        ' "X" reloads the company totals; a two-letter code reloads states and that state's data;
        ' any other text keeps the data already loaded, which FillTaxDataW3 then shows.
        If cboState.Text <> "X" Then

            ' This to get the State Id from Data Base
            If cboState.Text.Length = 2 Then

                ' Retrieve Data for all States on Form
                _vmw3.RetrieveTaxStates(CInt(txtCompID.Text), GetFillingMethod())

                _vmw3.RetrieveTaxDataByState(CInt(txtCompID.Text), cboState.Text, txtStateId.Text, GetFillingMethod)

            End If
        Else
            _vmw3.RetrieveTaxData(CInt(txtCompID.Text), GetFillingMethod())

        End If
        ' Display Data for the selected State
        FillTaxDataW3()

    End Sub
    Private Sub cboState3c_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboState3C.SelectedIndexChanged
        ' _changeflag gates the handler so label updates and recipient collection run only while
        ' it is set.
        If _changeflag Then
            For Each row As DataRow In PrintTaxW3C.DtTaxStates.Rows
                ' Compares the row Id with SelectedValue as Objects, and fills both the corrected
                ' and the reported state code and id labels from the matching row.
                If row("Id") = cboState3C.SelectedValue Then
                    lblStateCorrect.Text = row("StateCodeCorrect").ToString
                    lblStateIdCorrect.Text = row("StateIdCorrect").ToString
                    lblStateReported.Text = row("StateCode").ToString
                    lblStateIdReported.Text = row("StateId").ToString
                End If
            Next
            CollectingRecipients()
        End If

    End Sub
    Private Sub cboState_KeyPress(
                                             eventSender As System.Object,
                                             eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboState.KeyPress

        ' Same key suppression as the other combos: every keystroke is dropped.
        Dim KeyAscii As Integer = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

#End Region


End Class
