Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' The W-2C screen's code: DataList hosts it and calls the members below; the boxes are read from
''' and written to IrsFormW2CVm, whose properties carry the names of the form's columns.
''' </summary>
Partial Public Class IrsFormW2CUc

    ''' <summary>
    ''' Backing field for CurrentMdiHostVm; within this class it is only read and written through
    ''' that property.
    ''' </summary>
    Dim _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Filer id remembered by SetNewViewModel, SetNewViewModelByBtn and SetViewModel, and copied
    ''' into Vm.CurrFilerId by CopyViewToVm just before a save; it stays 0 until one of those three
    ''' has run.
    ''' </summary>
    Dim _payerId As Integer
    ''' <summary>Set by any edit; cleared when a form is loaded, saved or reset.</summary>
    Public BChange As Boolean
    ''' <summary>
    ''' Must be assigned before the control loads, because the Load handler calls IsAmount, which
    ''' reads Vm.MappedColumnType for every tax box.
    ''' </summary>
    Public Vm As IrsFormW2CVm

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Each tax box with the view-model property (and column) it holds. Amount boxes are shown
    ''' with thousands separators.
    ''' </summary>
    Private Function TaxBoxes() As List(Of KeyValuePair(Of TextBox, String))
        ' A new list is built on each call, so Load, FillTaxData, CopyViewToVm and ResetTaxData
        ' each walk the same boxes in the same order.
        Dim boxes As New List(Of KeyValuePair(Of TextBox, String))
        For Each box In New TextBox() {txtWagesReported, txtWagesCorrect, txtFederalTaxReported, txtFederalTaxCorrect,
                txtSSwagesReported, txtSSwagesCorrect, txtSStaxReported, txtSStaxCorrect, txtMedicareWagesReported,
                txtMedicareWagesCorrect, txtMedicareTaxReported, txtMedicareTaxCorrect, txtSStipsReported, txtSStipsCorrect,
                txtAllocatedTipsReported, txtAllocatedTipsCorrect, txtDependentCareReported, txtDependentCareCorrect,
                txtNonqualifiedPlansReported, txtNonqualifiedPlansCorrect, txtReportedCodeA, txtCorrectCodeA, txtReportedCodeB,
                txtCorrectCodeB, txtReportedCodeC, txtCorrectCodeC, txtReportedCodeD, txtCorrectCodeD, txtReportedAmtA,
                txtCorrectAmtA, txtReportedAmtB, txtCorrectAmtB, txtReportedAmtC, txtCorrectAmtC, txtReportedAmtD, txtCorrectAmtD,
                txtOtherLine1Reported, txtOtherAmt1Reported, txtOtherLine1Correct, txtOtherAmt1Correct, txtOtherLine2Reported,
                txtOtherAmt2Reported, txtOtherLine2Correct, txtOtherAmt2Correct, txtOtherLine3Reported, txtOtherAmt3Reported,
                txtOtherLine3Correct, txtOtherAmt3Correct, txtStateCode1Reported, txtStateCode1Correct, txtStateId1Reported,
                txtStateId1Correct, txtAmtStateWages1Reported, txtAmtStateWages1Correct, txtAmtStateTax1Reported,
                txtAmtStateTax1Correct, txtAmtLocalWages1Reported, txtAmtLocalWages1Correct, txtAmtLocalTax1Reported,
                txtAmtLocalTax1Correct, txtLocalityName1Reported, txtLocalityName1Correct, txtStateCode2Reported,
                txtStateCode2Correct, txtStateId2Reported, txtStateId2Correct, txtAmtStateWages2Reported, txtAmtStateWages2Correct,
                txtAmtStateTax2Reported, txtAmtStateTax2Correct, txtAmtLocalWages2Reported, txtAmtLocalWages2Correct,
                txtAmtLocalTax2Reported, txtAmtLocalTax2Correct, txtLocalityName2Reported, txtLocalityName2Correct,
                txtYearCorrected, txtReportedSSN, txtReportedName}
            ' The box's name without "txt" is the property's name.
            boxes.Add(New KeyValuePair(Of TextBox, String)(box, box.Name.Substring(3)))
        Next
        Return boxes
    End Function

    Private Function TaxChecks() As CheckBox()
        ' As with the text boxes, the name without its three-letter prefix is both the view-model
        ' property and the DtTax column, so chkIsRetirementPlanReported maps to
        ' IsRetirementPlanReported in FillTaxData and CopyViewToVm.
        Return {chkIsCorrectedNameOrSSN, chkIsStatutoryEmployeeReported, chkIsStatutoryEmployeeCorrect, chkIsRetirementPlanReported,
                chkIsRetirementPlanCorrect, chkIsThirdPartySickPayReported, chkIsThirdPartySickPayCorrect}
    End Function

    ''' <summary>A box whose column holds an amount.</summary>
    Private Function IsAmount(propertyName As String) As Boolean
        ' Compares Type objects by reference, so only a Decimal column counts as an amount; codes,
        ' names, state ids and the year are handled as plain text.
        Return Vm.MappedColumnType(propertyName) Is GetType(Decimal)
    End Function

    Private Sub IrsFormW2CUc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        ' The dirty flag is cleared before the change handlers are attached, so filling the form
        ' during load doesn't count as an edit.
        BChange = False
        ' Every tax box marks the form dirty on any text change, and only the amount boxes also
        ' get the key filter and the reformat on leaving.
        For Each kv In TaxBoxes()
            AddHandler kv.Key.TextChanged, AddressOf TextBox_TextChanged
            If IsAmount(kv.Value) Then
                AddHandler kv.Key.KeyPress, AddressOf AmtBox_KeyPress
                AddHandler kv.Key.Leave, AddressOf AmtBox_Leave
            End If
        Next
        For Each check In TaxChecks()
            AddHandler check.CheckedChanged, AddressOf CheckBox_CheckedChanged
        Next
    End Sub

    ''' <summary>
    ''' Lets the host ask whether there are unsaved edits before it switches or closes the form.
    ''' </summary>
    Public Function Changes() As Boolean
        Return BChange
    End Function

    ''' <summary>
    ''' The view model deletes first, then the boxes are cleared; clearing raises TextChanged, so
    ''' BChange is reset at the end, and the control is disabled until a Set method enables it
    ''' again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    ''' <summary>
    ''' Saves the form: Nothing when no employee is shown, the validation messages when a box is
    ''' not valid, else what the update reports.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        ' Both boxes are empty only when no employee has been filled in, since FillData writes at
        ' least ", " into the city-state-zip box; text in either box lets the save go on.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            MsgBox("Please select an employee first.", vbOKOnly + vbInformation, "W-2C")
            Return Nothing
        End If
        ' Copying comes first so the validator checks the boxes as they are on screen, not the
        ' values from the last load.
        CopyViewToVm()
        Dim returnValue = New IrsFormValidator().Valid(Vm)
        ' On validation errors the dirty flag stays set, so the host still sees the form as
        ' unsaved.
        If returnValue.Count > 0 Then Return returnValue
        returnValue = Vm.UpdateTaxData()
        BChange = False
        Return returnValue
    End Function

    ''' <summary>
    ''' Starts a new W-2C for a recipient: payer and recipient are loaded and the tax boxes are left
    ''' empty, because FillTaxData is not called.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        ' Filling the boxes has raised TextChanged, so the flag is cleared only after the fill.
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows just the employer, clearing any employee still on screen; Save then refuses with a
    ''' message until an employee is filled in.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        ResetPayerAndRecipientData()
        ResetTaxData()
        FillPayerData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a saved form; trans goes to RetrieveTaxData, and FillData and FillTaxData both read
    ''' the first DtTax row. ResetTaxData runs first so a box whose column the row lacks is empty
    ''' rather than left over from the previous form.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>The employer's boxes from the first DtFiler row.</summary>
    Private Sub FillPayerData()
        ' Created before the empty-table check, so FillData can use Vm.CurrRecipientVm even when
        ' DtFiler has no rows.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm()
        ' With no filer row, the employer boxes keep whatever they held before.
        If BaseIrsFormVm.DtFiler.Rows.Count = 0 Then Return
        If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
        Dim row = BaseIrsFormVm.DtFiler.Rows(0)
        With Vm.CurrRecipientVm.ParentFilerVm
            .Id = CInt(row("FilerId"))
            ' The tax id is stored encrypted and shown decrypted.
            .TaxId = DataEncryption.Decrypt(row("TaxId").ToString())
            .EntityName1 = row("EntityName1").ToString()
            .EntityName2 = row("EntityName2").ToString()
            .EntityAddress.AddressLine1 = row("AddressStreetLine1").ToString()
            .EntityAddress.AddressLine2 = row("AddressStreetLine2").ToString()
            .EntityAddress.City = row("AddressCity").ToString()
            .EntityAddress.StateOrProvince = row("AddressStateOrProvince").ToString()
            .EntityAddress.PostalCode = row("AddressPostalCode").ToString()
            .EntityAddress.CountryCode = row("AddressCountryCode").ToString()
            txtFederalNum.Text = .TaxId
            txtFilerName.Text = .EntityName1
            txtFilerName2.Text = .EntityName2
            txtFilerAddressLine1.Text = .EntityAddress.AddressLine1
            txtFilerAddressLine2.Text = .EntityAddress.AddressLine2
            txtFilerAddressCityStateZip.Text = CityStateZip(.EntityAddress)
        End With
    End Sub

    ''' <summary>The employer from DtFiler and the employee from the first DtTax row.</summary>
    Private Sub FillData()
        FillPayerData()
        ' Without a tax row the employee boxes and Vm.RecipientId are left unchanged.
        If BaseIrsFormVm.DtTax.Rows.Count = 0 Then Return
        Dim row = BaseIrsFormVm.DtTax.Rows(0)
        With Vm.CurrRecipientVm
            .Id = CInt(row("Id"))
            .TaxId = DataEncryption.Decrypt(row("TaxId").ToString())
            .PersonNameFirst = row("PersNameFirst").ToString()
            .PersonNameMiddle = row("PersNameMiddle").ToString()
            .PersonNameLast = row("PersNameLast").ToString()
            .PersonNameSuffix = row("PersNameSuffix").ToString()
            .EntityAddress.AddressLine1 = row("AddressStreetLine1").ToString()
            .EntityAddress.AddressLine2 = row("AddressStreetLine2").ToString()
            .EntityAddress.City = row("AddressCity").ToString()
            .EntityAddress.StateOrProvince = row("AddressStateOrProvince").ToString()
            .EntityAddress.PostalCode = row("AddressPostalCode").ToString()
            .EntityAddress.CountryCode = row("AddressCountryCode").ToString()
            Vm.RecipientId = .Id
            txtCorrectedSSN.Text = .TaxId
            txtRecipientNameFirst.Text = .PersonNameFirst
            txtRecipientNameMiddleInitial.Text = .PersonNameMiddle
            txtRecipientNameLast.Text = .PersonNameLast
            txtRecipientNameSuffix.Text = .PersonNameSuffix
            txtRecipientAddressLine1.Text = .EntityAddress.AddressLine1
            txtRecipientAddressLine2.Text = .EntityAddress.AddressLine2
            txtRecipientAddressCityStateZip.Text = CityStateZip(.EntityAddress)
        End With
    End Sub

    ''' <summary>"City, ST 12345"; a country other than US is named after the postal code.</summary>
    Private Function CityStateZip(address As AddressInfo) As String
        Dim text = address.City & ", " & address.StateOrProvince & " " & address.PostalCode
        ' UCase makes the US test case-insensitive: City "Austin", State "TX", Postal "78701"
        ' gives "Austin, TX 78701" for "us", "US" or an empty code, while any other code appends
        ' ", " and the name Vm.GetCountry returns for it.
        If UCase(address.CountryCode) <> "US" AndAlso address.CountryCode <> "" Then text &= ", " & Vm.GetCountry(address.CountryCode)
        Return text
    End Function

    ''' <summary>The saved form's boxes from the first DtTax row.</summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count = 0 Then Return
        Dim row = BaseIrsFormVm.DtTax.Rows(0)
        ' ClientId is kept as the transaction id of the loaded form.
        Vm.TransId = row("ClientId").ToString()
        For Each kv In TaxBoxes()
            ' A box whose column the row lacks is skipped and stays empty from the earlier
            ' ResetTaxData.
            If Not row.Table.Columns.Contains(kv.Value) Then Continue For
            Dim value = row(kv.Value).ToString().Trim()
            ' Values are trimmed first; an amount such as "1234.5" is shown as "1,234.50", and an
            ' empty amount stays empty.
            kv.Key.Text = If(IsAmount(kv.Value), GetNumEmpty(value), value)
        Next
        For Each check In TaxChecks()
            Dim column = check.Name.Substring(3)
            ' A missing column or a DBNull value leaves the box unchecked; otherwise the stored
            ' value is converted with CBool.
            check.Checked = row.Table.Columns.Contains(column) AndAlso Not IsDBNull(row(column)) AndAlso CBool(row(column))
        Next
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        For Each kv In TaxBoxes()
            ' Each value is set late-bound on the property named by the box; amounts lose their
            ' thousands separators ("1,234.50" becomes "1234.50") but are not trimmed, while text
            ' is trimmed.
            CallByName(Vm, kv.Value, CallType.Let, If(IsAmount(kv.Value), kv.Key.Text.Replace(",", String.Empty), kv.Key.Text.Trim()))
        Next
        For Each check In TaxChecks()
            CallByName(Vm, check.Name.Substring(3), CallType.Let, check.Checked)
        Next
        ' The employee as the form shows them (boxes d, h and i).
        Vm.Corr_SSN = txtCorrectedSSN.Text
        Vm.Corr_FirstName = txtRecipientNameFirst.Text
        Vm.Corr_MI = txtRecipientNameMiddleInitial.Text
        Vm.Corr_LastName = txtRecipientNameLast.Text
        Vm.Corr_Suffix = txtRecipientNameSuffix.Text
        Vm.Address1 = txtRecipientAddressLine1.Text
        Vm.Address2 = txtRecipientAddressLine2.Text
        ' City, state, postal code and country are not parsed back out of the combined box; they
        ' come from what FillData loaded, so edits typed into that box are not copied to the view
        ' model.
        If Vm.CurrRecipientVm IsNot Nothing Then
            Vm.AddressCity = Vm.CurrRecipientVm.EntityAddress.City
            Vm.AddressStateOrProvince = Vm.CurrRecipientVm.EntityAddress.StateOrProvince
            Vm.AddressCountryCode = Vm.CurrRecipientVm.EntityAddress.CountryCode
            Vm.AddressPostalCode = Vm.CurrRecipientVm.EntityAddress.PostalCode
        End If
    End Sub

    Private Sub ResetTaxData()
        For Each kv In TaxBoxes()
            kv.Key.Text = String.Empty
        Next
        For Each check In TaxChecks()
            check.Checked = False
        Next
        ' The transaction id is cleared along with the boxes, so a reset form no longer carries
        ' the id of the form loaded before it.
        Vm.TransId = String.Empty
    End Sub

    Private Sub ResetPayerAndRecipientData()
        ' Only the boxes are cleared; Vm.CurrRecipientVm and its address keep their values.
        For Each box In New TextBox() {txtFederalNum, txtFilerName, txtFilerName2, txtFilerAddressLine1, txtFilerAddressLine2,
                txtFilerAddressCityStateZip, txtCorrectedSSN, txtRecipientNameFirst, txtRecipientNameMiddleInitial,
                txtRecipientNameLast, txtRecipientNameSuffix, txtRecipientAddressLine1, txtRecipientAddressLine2,
                txtRecipientAddressCityStateZip}
            box.Text = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' A stored amount as display text: empty stays empty, else two decimals with thousands
    ''' separators ("1234.5" gives "1,234.50").
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then Return ""
        ' Commas are removed before converting, so text that is already formatted comes out the
        ' same: "1,234.5" gives "1,234.50", and "0.5" gives "0.50" because of the trailing "0.00".
        Return CDec(Replace(dbDataNum, ",", String.Empty)).ToString("#,###,###,##0.00")
    End Function

    Private Sub lblInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The path joins the application folder, Vm.StrFolder and Vm.Fw2Instruction with
        ' backslashes.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" + Vm.Fw2Instruction)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' Shared by every tax box; any text change, including one made by code after Load, marks
        ' the form dirty.
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Same rule for the check boxes: any change, made by the user or by code, sets the flag.
        BChange = True
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        'Allow to input number, backspace key and dot (. key)
        If (Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c) Then
            ' Marking the key handled drops it, so a minus sign, comma or letter never reaches the
            ' box.
            e.Handled = True
        End If
    End Sub

    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim box = DirectCast(sender, TextBox)
        ' Only text IsNumeric accepts is reformatted, e.g. "1234.5" becomes "1,234.50"; any other
        ' text is left as typed for the validator to report.
        If IsNumeric(box.Text) Then box.Text = GetNumEmpty(box.Text)
    End Sub

End Class
