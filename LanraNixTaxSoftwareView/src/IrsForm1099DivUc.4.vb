' Loads a dividend tax record into the form's controls and manages editing around it. FillTaxData
' copies the first row of BaseIrsFormVm.DtTax into text boxes and check boxes. SetEventHandlers
' routes later edits through the shared TextChanged, CheckedChanged and Leave handlers, and the
' KeyPress filters limit what can be typed into the amount and country boxes. Clicking a payer or
' recipient field opens a Filer dialog. The view model then reloads payer and recipient data,
' FillData refreshes the form, and the rows of the parent DataList's recipient grids are
' re-selected so the form and the list stay in step.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

#Region "Property"

#End Region

#Region "Accessors"

#End Region

#Region "Method"
    ''' <summary>
    ''' Reads only row 0 of DtTax. With no rows nothing is touched, so the controls keep whatever
    ''' they held before and chkIsVoid keeps its prior enabled state.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            chkIsVoid.Enabled = True


            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString

            ' The stored flag is used directly as the condition: a value that converts to True
            ' checks the box, otherwise it is unchecked.
            chkIsCorrected.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected"), CheckState.Checked, CheckState.Unchecked)
            ' TransId comes from the ClientId column, and Recipient_Click later uses an empty
            ' TransId to decide which recipient grid's row to remember.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            ' The void handler is detached while the stored state is applied, so loading a record
            ' does not run chkIsVoid_CheckedChanged as if the user had toggled it. It is
            ' reattached right after.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsVoid"), CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            '===============================ROW No 1=============================
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString.Trim()
            '===============================ROW No 2=============================

            '===============================ROW No 3=============================
            txtAmtTotalDividends.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTotalDividends").ToString())
            ' Amount columns are passed as text through GetNumEmpty, while identifier and
            ' free-text columns are only trimmed.
            txtAmtQualifiedDividends.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtQualifiedDividends").ToString())
            '================================================================
            txtAmtTotalCapital.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTotalCapital").ToString())
            txtAmtSec1250Gain.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSec1250Gain").ToString())
            '===============================ROW No 5=============================
            txtAmtSec1202Gain.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSec1202Gain").ToString())
            txtAmtCollectibles.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCollectibles").ToString())
            '===============================Row No 6=============================
            txtAmtForeignTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtForeignTax").ToString())
            txtAmtNonDividend.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtNonDividend").ToString())
            '===============================Row No 7=============================
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
            txtSection199A.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSection199A").ToString())
            '===============================Row No 8=============================
            txtAmtExpenses.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtExpenses").ToString())
            txtAmtForeignTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtForeignTax").ToString())
            txtCountryPossession.Text = BaseIrsFormVm.DtTax.Rows(0)("CountryPossession").ToString.Trim()

            '===============================Row No 9=============================
            txtAmtCashLiquidation.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCashLiquidation").ToString())
            txtAmtNonCashLiquidation.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtNonCashLiquidation").ToString())
            '===============================Row No 10=============================
            txtAmtExemptInterest.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtExemptInterest").ToString())
            txtAmtBondInterest.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtBondInterest").ToString())

            '===============================Row No 14 15 16=========================
            txtState1.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State1").ToString.ToUpper())
            ' State codes are shown upper-cased, which matches what StateBox_Leave enforces when
            ' the user leaves these boxes.
            txtState2.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State2").ToString.ToUpper())
            txtStateIDNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString.Trim()
            txtStateIDNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString.Trim()
            txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
            txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())
            '==================================BOTTOM=============================
            chkIsFatcaFilingRequirement.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA"), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted"), CheckState.Checked, CheckState.Unchecked)

        End If


    End Sub

    ''' <summary>
    ''' AddHandler adds a new subscription on every call, so this must run once per control
    ''' instance; calling it again would make every handler fire twice per event. Text and check
    ''' changes go to the shared TextBox_TextChanged and CheckBox_CheckedChanged handlers.
    ''' </summary>
    Private Sub SetEventHandlers()
        'CheckBoxe
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged

        'Text change
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCountryPossession.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged

        'Changes on each row to show up on child datagridview
        AddHandler txtAmtTotalDividends.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtQualifiedDividends.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtTotalCapital.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSec1250Gain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSec1202Gain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtCollectibles.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtForeignTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonDividend.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection199A.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtExpenses.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtForeignTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCountryPossession.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtCashLiquidation.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonCashLiquidation.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtExemptInterest.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtBondInterest.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        ' Only the two state code boxes are upper-cased on Leave.
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        ' Leaving any amount box, including the two state withholding boxes, goes to AmtBox_Leave.
        AddHandler txtAmtTotalDividends.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtQualifiedDividends.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtTotalCapital.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSec1250Gain.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSec1202Gain.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtCollectibles.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtForeignTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonDividend.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection199A.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtExpenses.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtForeignTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtCashLiquidation.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonCashLiquidation.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtExemptInterest.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtBondInterest.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave

    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Upper-cases the box the user leaves. When lower-case letters were typed, the text changes,
    ''' so this assignment also raises TextChanged and reaches TextBox_TextChanged for the state
    ''' boxes. Example: 'ny' becomes 'NY'.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtThis As TextBox = DirectCast(sender, TextBox)
        Dim temp = txtThis.Text
        txtThis.Text = UCase(temp)
    End Sub
    ''' <summary>
    ''' Keeps the listed amount boxes numeric by swallowing any key that is not a digit, backspace
    ''' or period; setting Handled stops the character from being inserted. Example: typing '1',
    ''' '2', '.', '5' gives '12.5', while '$' or ',' is dropped. Pasted text does not pass through
    ''' KeyPress.
    ''' </summary>
    Private Sub IrsForm1099intUC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmtForeignTax.KeyPress, txtAmtNonCashLiquidation.KeyPress, txtAmtCashLiquidation.KeyPress, txtAmtExpenses.KeyPress, txtAmtFederalTax.KeyPress, txtAmtQualifiedDividends.KeyPress, txtAmtBondInterest.KeyPress, txtAmtExemptInterest.KeyPress, txtAmtTotalDividends.KeyPress, txtAmtTotalCapital.KeyPress, txtAmtSec1202Gain.KeyPress, txtAmtSec1250Gain.KeyPress, txtAmtCollectibles.KeyPress, Me.KeyPress
        If (Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar() <> ControlChars.Back AndAlso e.KeyChar <> "."c) Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Lets the country box take only letters, backspace, spaces and apostrophes, so digits and
    ''' punctuation such as '-' are swallowed.
    ''' </summary>
    Private Sub IrsForm1099intUC_KeyPressletter(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCountryPossession.KeyPress, Me.KeyPress
        If (Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar() <> ControlChars.Back AndAlso e.KeyChar <> " "c AndAlso e.KeyChar <> "'"c) Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the recipient dialog from any recipient field. With the last name and city/state/zip
    ''' both empty it creates a new recipient; otherwise it edits the current one. It then reloads
    ''' and refills the form and re-selects the matching row in the parent DataList.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtCompanyName.Click, txtFederalNum.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click
        ' Everything below dereferences datashow, so this control must be hosted in a DataList.
        Dim datashow As DataList = TryCast(ParentForm, DataList)

        ' An empty TransId, as set from ClientId in FillTaxData, takes the position from the
        ' not-ready grid, falling back to row 0 when that grid has no current cell. Otherwise the
        ' ready grid's current row is remembered. Both indices are captured before the dialog
        ' because CollectingRecipients runs afterward.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If datashow.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = datashow.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If

        Else
            _readyFillNum = datashow.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' Both fields empty is treated as no recipient on the form, so a blank Filer dialog in
        ' save mode is shown to create one.
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text)) Then
            Dim rp As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }
            ' Any result other than Cancel refreshes the recipient lists, clears the payer and
            ' recipient fields and disables this control until SetNewViewModelByBtn enables it
            ' again.
            If (rp.ShowDialog() <> DialogResult.Cancel) Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            rp.CheckSave = "return"

            ' When the dialog's SaveData is empty, the form falls back to the first not-ready
            ' recipient: row 0 is selected, its first cell supplies the recipient id, and that
            ' recipient is loaded and shown.
            If rp.SaveData.Count = 0 Then

                datashow.CollectingRecipients()

                If datashow.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    datashow.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True

                    Dim tempRecipientId = datashow.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = datashow.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value

                    ' The current cell is set in column 1 of row 0 so that the grid's current
                    ' position moves to the same row as the selection.
                    datashow.dgvRecipFormsNotReadyForFiling.CurrentCell = datashow.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(tempRecipientId, datashow.SelectedFiler.Id)
                    FillData()
                    rp.Dispose()
                    ' Return skips the Dispose call below, which is why the dialog is disposed
                    ' just before it.
                    Return
                End If

            End If
            rp.Dispose()

        Else
            ' On the editing path the dialog is built around a RecipientVm for the current
            ' RecipientId. After it closes, the payer and recipient data are both re-read so that
            ' changes made in the dialog appear on the form.
            Dim objRecipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim fRecipient = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, objRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            fRecipient.ShowDialog()
            fRecipient.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()
            ' After the lists are recollected, the row remembered before the dialog is
            ' re-selected. Example: with TransId set and the user on ready row 2, _readyFillNum is
            ' 2, so row 2 is selected again and the id in its first cell is reloaded into the
            ' form.
            datashow.CollectingRecipients()


            If Not String.IsNullOrEmpty(Vm.TransId) Then

                datashow.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                datashow.dgvRecipFormsReadyForFiling.CurrentCell = datashow.dgvRecipFormsReadyForFiling(1, _readyFillNum)


                Dim tempRecipientId = datashow.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = datashow.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value

                Vm.RetrieveRecipientData(tempRecipientId, datashow.SelectedFiler.Id)
                FillData()
                Exit Sub
            End If
            ' Without a TransId only the selection in the not-ready grid is restored, since the
            ' form was already refilled above.
            datashow.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the payer dialog for the current recipient's parent filer. Its kind-of-payer and
    ''' kind-of-employer combos are bound to enum description lists whose items expose Key as the
    ''' value and Value as the shown text.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtFilerName.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        Dim objFiler As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim f As New Filer(_currMdiHostVm, objFiler, Nothing, Filer.EntityTypeEnum.FFiler)
        f.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of Enums.KindOfPayerEnum)()
        f.cboKindOfPayer.DisplayMember = "Value"
        f.cboKindOfPayer.ValueMember = "Key"
        f.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of Enums.KindOfEmployerEnum)()
        f.cboKindOfEmployer.DisplayMember = "Value"
        f.cboKindOfEmployer.ValueMember = "Key"

        ' GetData runs after the combo lists are bound and before the dialog is shown modally over
        ' this control.
        f.GetData()
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()
        ' With neither a first name nor a company name on the form there is no recipient to
        ' reload, so the form is reset to a blank entry under this payer instead.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Exit Sub
        End If
        Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

        FillData()
    End Sub

    ''' <summary>
    ''' Switches the form to a blank entry for the given payer. Payer fields are filled from freshly
    ''' retrieved data, recipient and tax fields are cleared, the payer id is stored in _payerId and
    ''' BChange is set to False. The filer argument is only read, so ByRef leaves the caller's
    ''' variable unchanged.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)

        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        BChange = False
        ' Re-enables the control, undoing the Enabled = False that Recipient_Click sets after a
        ' new recipient is saved.
        Enabled = True
    End Sub

#End Region


End Class
