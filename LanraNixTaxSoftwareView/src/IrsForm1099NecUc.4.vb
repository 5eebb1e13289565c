' Provides a WinForms user control for entering one 1099-NEC record for a payer's recipient:
' flags, amounts, two state rows and the payer and recipient blocks. Load wires shared handlers
' that set BChange on edits, filter keys in amount boxes and reformat amounts on leave.
' FillTaxData copies the first row of BaseIrsFormVm.DtTax into the fields, and the reset routines
' clear them. Clicking payer or recipient fields opens a Filer dialog, then reloads data through
' Vm and reselects rows in the host DataList grids. A non-empty Vm.TransId marks an existing
' transaction and steers which grid and which correction path is used.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.View.WinForms


Partial Public Class IrsForm1099NecUc
    Inherits UserControl

    'Create the IRS Form

#Region "Form events"

    ''' <summary>
    ''' The style passes run first, so the Beige panel color assigned after them is the one that
    ''' remains; BChange starts False before any edit handler is attached.
    ''' </summary>
    Private Sub frm1099NEC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        pnlFilingDirect.BackColor = Color.Beige
        mintCount = 0 'temp variable initialization
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    ''' <summary>
    ''' Clears every tax field, including the corrected flag, account number, client label and
    ''' Vm.TransId, so later clicks treat the form as having no saved transaction. The void box
    ''' stays disabled until FillTaxData loads a row. Unchecking it here raises its CheckedChanged,
    ''' but that handler acts only when Checked, so no delete prompt appears.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtFederalTaxWithheld.Text = String.Empty
        txtNonEmployeeCompensation.Text = String.Empty

        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
        lblClientId.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Clears the same amounts, flags and state rows as ResetTaxData, but keeps chkIsCorrected, the
    ''' account number, the client label and Vm.TransId, so a correction is entered against the same
    ''' transaction.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsFatcaFilingRequirement.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtFederalTaxWithheld.Text = String.Empty
        txtNonEmployeeCompensation.Text = String.Empty

        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
    End Sub

    Private Sub lblInstruction_Click(eventSender As Object, eventArgs As EventArgs) Handles lblInstruction.Click
        ' The path is the application folder plus Vm.StrFolder and Vm.F1099MiscInstruction;
        ' ShellUtil.Open opens it with its associated program.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" & Vm.F1099MiscInstruction)
        ' Restores the default cursor after the instruction document is launched.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Attached only to the six amount boxes in SetEventHandlers, so edits to the account number,
    ''' state codes or state IDs do not set BChange.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Marks the data as changed when a checkbox is toggled.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Attached to the FATCA, second TIN notice and corrected boxes; the void box is not
        ' included.
        BChange = True
    End Sub

    ''' <summary>
    ''' Handles amount fields to accepts only number and decimal
    ''' </summary>
    ''' <param name="sender">The input object</param>
    ''' <param name="e">Key pressed</param>
    ''' <remarks></remarks>
    Private Sub AmtBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Accepts digits, backspace and the period, and swallows every other key. Typing "1a2.5"
        ' leaves "12.5". A minus sign is blocked and repeated periods are not. Only the federal
        ' and nonemployee boxes get this filter, and pasted text never passes through KeyPress.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) _
            AndAlso Not e.KeyChar = "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' On leave, remove thousands separators and format string into amount.
    ''' </summary>
    ''' <param name="sender">The input object</param>
    ''' <param name="e">The input event arguments</param>
    ''' <remarks></remarks>
    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs on leaving any of the six amount boxes. MaxLength of 16 limits later typing and
        ' does not shorten text already present. Commas are stripped before formatting, so
        ' "1,234.5" reaches FormatNumber as "1234.5", and the corrected checkbox chooses the flag
        ' passed to it.
        Dim strData As String
        Dim txtNum As TextBox
        txtNum = CType(sender, TextBox)
        strData = txtNum.Text
        txtNum.MaxLength = 16
        strData = Replace(strData, ",", String.Empty)
        If chkIsCorrected.Checked Then
            txtNum.Text = ValidationList.FormatNumber(strData, True)
        Else
            txtNum.Text = ValidationList.FormatNumber(strData, False)
        End If
    End Sub

#End Region

#Region "Preparation functions"

    ''' <summary>
    ''' Each AddHandler adds one more subscription, so this must run once per control (it is called
    ''' from Load). The state code boxes get StateBox_Leave here in addition to their declared Leave
    ''' handlers, so both run on leave.
    ''' </summary>
    Private Sub SetEventHandlers()
        'Checkbox changes handler
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        'TextBox handler
        AddHandler txtFederalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtNonEmployeeCompensation.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtFederalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtNonEmployeeCompensation.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave
        AddHandler txtFederalTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtNonEmployeeCompensation.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome2.Leave, AddressOf AmtBox_Leave
    End Sub

    ''' <summary>
    ''' Checks for zero or blank values in Number fields
    ''' </summary>
    ''' <param name="dbDataNum">The input number</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNumEmpty(dbDataNum As String) As String
        ' Returns "" for null or empty input. Otherwise it removes commas, converts with CDec and
        ' formats with thousands separators and two decimals, so "1234.5" becomes "1,234.50" and
        ' "0" becomes "0.00". Text that CDec cannot convert throws InvalidCastException.
        Dim numHolder As Decimal

        If String.IsNullOrEmpty(dbDataNum) Then
            Return "" 'field is blank - leave as is
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty) 'Remove comma
            numHolder = CDec(dbDataNum)
        End If
        Return numHolder.ToString("#,###,###,##0.00") '' put coma as thousand separator add decimal point
    End Function

    ''' <summary>
    ''' Translate EFDS data into the front end data field
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillTaxData()
        ' Reads only row 0. With an empty table nothing changes and the fields keep their previous
        ' contents. The void box becomes usable only here. Setting chkIsCorrected in code raises
        ' CheckedChanged but not Click, so the correction reset and message do not run during a
        ' load.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' CBool throws if the column holds DBNull, while amount columns holding DBNull come
            ' back blank because their ToString is empty.
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString.Trim
            chkIsFatcaFilingRequirement.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
            txtFederalTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalIncomeTaxWithheld").ToString())
            txtNonEmployeeCompensation.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtNonECompensation").ToString())

            txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTaxWithheldState01").ToString())
            txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTaxWithheldState02").ToString())

            ' State codes are uppercased so KeyUp and Leave lookups see the stored form; payer
            ' state IDs are only trimmed.
            txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode01").ToString.ToUpper
            txtStateCode2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode02").ToString.ToUpper
            txtStateId1.Text = BaseIrsFormVm.DtTax.Rows(0)("PayerStateCode01").ToString.Trim
            txtStateId2.Text = BaseIrsFormVm.DtTax.Rows(0)("PayerStateCode02").ToString.Trim
            txtStateIncome1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtIncomeState01").ToString())
            txtStateIncome2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtIncomeState02").ToString())

            lblClientId.Text = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            ' CInt on an empty RecipientId string throws, so a row is expected to carry a
            ' recipient id.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            ' TransId is taken from the ClientId column, the same value shown in lblClientId. A
            ' non-empty value is what Recipient_Click and chkIsCorrected_Click treat as an
            ' existing transaction.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Clean the labels on the front end data entry form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetPayerAndRecipientData()
        'Reset payer data to avoid pre-population in win2009.
        txtFilerFederalTaxId.Text = String.Empty
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty

        'Reset recipient data to avoid pre-population in win2009.
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientTaxId.Text = String.Empty
        chkIsSsnRecipient.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears the recipient block and company name only, leaving the payer fields as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        'Reset recipient data to avoid pre-population in win2009.
        txtRecipientTaxId.Text = String.Empty
        chkIsSsnRecipient.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty

        txtCompanyName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Disables the whole control first, then clears everything. BChange is reset last because the
    ''' clears fire the TextChanged and CheckedChanged handlers, which set it True.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
#End Region

#Region "Collecting data"
    ''' <summary>
    ''' First records the current row of the grid that will need reselecting: the ready-for-filing
    ''' grid when TransId is set, otherwise the not-ready grid, using 0 when no cell is current. An
    ''' empty last name and company name selects the new-recipient path; anything else edits the
    ''' current recipient.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientTaxId.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateCountryPostalCode.Click, txtCompanyName.Click
        ' This control must sit on a DataList form; otherwise host is Nothing and the grid
        ' reads below throw.
        Dim host As DataList = TryCast(ParentForm, DataList)
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            If host.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = host.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex()
            End If
        ElseIf host.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
            _fillNum = 0
        Else
            _fillNum = host.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex()
        End If

        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            ' A Nothing recipient view model opens the dialog for a new recipient, with CheckSave
            ' set to "save".
            Dim recFrm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' On any result except Cancel, the host rebuilds its recipient lists and this control
            ' is cleared and disabled.
            If recFrm.ShowDialog() <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If

            ' SaveData is read before Dispose. An empty SaveData reloads the lists and selects the
            ' first not-ready row, with column 0 holding the recipient id and cell (1,0) made
            ' current, then loads and shows that recipient.
            recFrm.CheckSave = "return"
            If recFrm.SaveData.Count = 0 Then
                host.CollectingRecipients()
                If host.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    host.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim recipientId = host.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(host.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    host.dgvRecipFormsNotReadyForFiling.CurrentCell = host.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(recipientId, host.SelectedFiler.Id)
                    FillData()
                End If
            End If
            recFrm.Dispose()
        Else
            '' The Recipient form collects and saves the data in the view model.
            Dim currRecipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recFrm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            recFrm.ShowDialog()
            recFrm.Dispose()
            '' Payer may be updated, load its data.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()
            '' After the grid is built, re-select the current recipient.
            host.CollectingRecipients()
            ' The saved row index must still exist in the rebuilt grid, or Rows(index) throws. On
            ' the ready grid the row's id is read again and its data reloaded and refilled. On the
            ' not-ready grid the row is only selected.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                host.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                host.dgvRecipFormsReadyForFiling.CurrentCell = host.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recipientId = host.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(host.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(recipientId, host.SelectedFiler.Id)
                FillData()
            Else
                host.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerFederalTaxId.Click, txtFilerEntityName2.Click, txtFilerEntityName1.Click
        ' The filer dialog works on a fresh FilerVm for the current recipient's parent payer. Both
        ' combo boxes are bound to enum descriptions (Key as value, Value as display) before
        ' filerFrm.GetData runs.
        Dim filerVM = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filerFrm As New Filer(_currMdiHostVm, filerVM, Nothing, Filer.EntityTypeEnum.FFiler)
        With filerFrm.cboKindOfPayer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
        With filerFrm.cboKindOfEmployer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With

        filerFrm.GetData()
        filerFrm.StartPosition = FormStartPosition.CenterParent
        filerFrm.ShowDialog(Me)
        filerFrm.Dispose()

        ' The test uses the recipient's first name and company name. When both are empty a new
        ' view model is set for the payer; otherwise payer and recipient are reloaded and shown.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Checking void asks for confirmation. Yes deletes the transaction, refreshes the host lists,
    ''' clears the tax fields and disables the host's form control and Save button. No unchecks the
    ''' box, which raises this handler again with Checked False, so the prompt does not repeat.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        'delete transaction question
        If chkIsVoid.Checked() Then
            If MsgBox("Are you sure you want to delete this 1099-NEC transaction?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "1099-NEC") = MsgBoxResult.Yes Then
                Delete()
                Dim host As DataList = TryCast(ParentForm, DataList)
                host.CollectingRecipients()
                ResetTaxData()
                BChange = False
                host.IrsForm1099MiscUc1.Enabled = False
                host.btnSave.Enabled = False
            Else
                chkIsVoid.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub

    ''' <summary>
    ''' On every key release the code is looked up for this payer. A match overwrites the ID box
    ''' even when it already holds a value, unlike the Leave handler.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp
        Dim SCVM As New StateCodeVm

        If SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            txtStateId2.Text = SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the second state row, applied to state row 1.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp
        Dim SCVM As New StateCodeVm

        If SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            txtStateId1.Text = SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim 'Load value
        End If
    End Sub

    ''' <summary>
    ''' Click fires after the box has toggled, so Checked is the new state. Checking clears the
    ''' entries and shows CorrectMessage. Unchecking reloads the stored row when a transaction
    ''' exists, and the last line forces the box off even if the stored row had IsCorrected set.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim correctMsgForm As New CorrectMessage()
            correctMsgForm.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
    End Sub
#Region "CustomizeValidation1099Nec"



    ''' <summary>
    ''' A blank code clears the ID and stops. An unknown code for this payer shows a message, blanks
    ''' the code and opens the StateId dialog for the payer. The final lookup uses the text as it
    ''' now stands and fills the ID only when the ID box is empty, so a typed ID is kept.
    ''' </summary>
    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave
        If txtStateCode1.Text.Trim = "" Then txtStateId1.Text = String.Empty : Exit Sub
        Dim SCVM As New StateCodeVm
        If SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode1.Text = ""
            Dim newStateId As StateId
            newStateId = New StateId(_payerId)
            newStateId.ShowDialog(Me)
            newStateId.Dispose()
        End If
        If SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 AndAlso txtStateId1.Text.Trim = "" Then
            txtStateId1.Text = SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim 'Load value
        End If
    End Sub

    ''' <summary>
    ''' Only warns: with stored ID "123" for the code and "124" typed, the message appears and "124"
    ''' stays. A blank ID never warns. The inner And evaluates both comparisons.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave
        Dim SCVM As New StateCodeVm
        If SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 AndAlso (txtStateId1.Text.Trim <> "" And txtStateId1.Text.Trim <> SCVM.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as state row 1: blank clears the ID, an unknown code opens the StateId dialog, and
    ''' an empty ID box is filled from the stored value.
    ''' </summary>
    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave
        If txtStateCode2.Text.Trim = "" Then txtStateId2.Text = String.Empty : Exit Sub
        Dim SCVM As New StateCodeVm
        If SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode2.Text = ""
            Dim newStateId As StateId
            newStateId = New StateId(_payerId)
            newStateId.ShowDialog(Me)
            newStateId.Dispose()
        End If
        If SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 AndAlso txtStateId2.Text.Trim = "" Then
            txtStateId2.Text = SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim 'Load value
        End If
    End Sub

    ''' <summary>
    ''' Unlike row 1, a blank state code skips the check entirely; otherwise a non-empty ID that
    ''' differs from the stored one only draws a warning.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave
        If txtStateCode2.Text = String.Empty Then Exit Sub
        Dim SCVM As New StateCodeVm
        If SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 AndAlso (txtStateId2.Text.Trim <> "" And txtStateId2.Text.Trim <> SCVM.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        'Account Number - To maximize compatibility with legacy IRS and state systems, the account number should be 
        'limited to 20 characters and include upper and lower case letters, numbers, hyphens, slashes, and spaces. 
        'No other special characters should be included. 
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            ' Empty text is skipped, and non-empty text is replaced by whatever
            ' StringUtil.AlphaNumericOnly returns for it.
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub

    Private Sub txtNonEmployeeCompensation_TextChanged(sender As Object, e As EventArgs) Handles txtNonEmployeeCompensation.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtStateId1_TextChanged(sender As Object, e As EventArgs) Handles txtStateId1.TextChanged

    End Sub
#End Region

#End Region

End Class
