' Handles user interaction for a 1099-PATR entry control hosted in a DataList form. It wires
' change, key and leave events, opens Filer dialogs when payer or recipient fields are clicked,
' and reacts to the void and corrected check boxes. After each dialog it reloads payer and
' recipient data through Vm, refills the fields, asks the host to rebuild its recipient grids and
' reselects the row remembered in _fillNum or _readyFillNum. Whether Vm.TransId is empty decides
' which host grid is used, not-ready or ready for filing. BChange is cleared and the control
' disabled or re-enabled around void and payer-reset steps.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports System.Windows.Forms
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1099PatrUc
    Inherits UserControl

    ' to remind the last update position

    Private Sub SetEventHandlers()
        ' Check boxes and text boxes share generic change handlers; each AddHandler call adds one
        ' more subscription, so running this method a second time would make every event call its
        ' handler twice.
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCoop.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' Account number and the other-credits text get only the change handler; the twelve amount
        ' boxes also get the key filter and leave handler wired below.
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPatronage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonPatronage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPerUnit.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonqualified.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRedemption.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtInvestment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtWorkCredit.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtDomestic.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtQualifiedPayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtAdjustment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtOtherCredits.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherCredits.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtAmtPatronage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtNonPatronage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtPerUnit.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtNonqualified.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRedemption.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtInvestment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtWorkCredit.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtDomestic.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtQualifiedPayments.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtAdjustment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtOtherCredits.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtAmtPatronage.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonPatronage.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtPerUnit.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonqualified.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRedemption.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtInvestment.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtWorkCredit.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtDomestic.Leave, AddressOf AmtBox_Leave
        AddHandler txtQualifiedPayments.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtAdjustment.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtOtherCredits.Leave, AddressOf AmtBox_Leave

    End Sub


    ''' <summary>
    ''' Filters keys that reach the control's own KeyPress: letters, backspace, space and apostrophe
    ''' pass, and setting Handled drops any other character, so digits and punctuation are not
    ''' inserted.
    ''' </summary>
    Private Sub IrsForm1099ptarUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If Not Char.IsLetter(e.KeyChar) AndAlso Not e.KeyChar = ControlChars.Back AndAlso Not e.KeyChar = " "c AndAlso Not e.KeyChar = "'"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameMiddleInitial.Click, txtRecipientNameSuffix.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtFederalNum.Click, txtCompanyName.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtRecipientAddressCityStateZip.Click

        ' CType throws if the parent form is not a DataList; every later step depends on the
        ' host's grids and methods.
        Dim host = CType(ParentForm, DataList)

        ' Remembers the current row of whichever grid matches the transaction state, falling back
        ' to row 0 when no cell is current, so the same row can be reselected after
        ' CollectingRecipients rebuilds the grid.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If host.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = host.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If host.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = host.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' An empty last name together with an empty city/state/zip line is taken to mean no
        ' recipient is loaded, so a new-recipient dialog opens; otherwise the loaded recipient is
        ' edited.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then

            Dim newRecipient As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient)
            newRecipient.CheckSave = "save"
            newRecipient.StartPosition = FormStartPosition.CenterParent
            ' Any result other than Cancel refreshes the host list, clears payer and recipient
            ' fields and disables this control until a recipient is selected again.
            If newRecipient.ShowDialog() <> DialogResult.Cancel Then
                CType(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If

            ' CheckSave is switched and SaveData called whatever the dialog returned; only an
            ' empty error dictionary leads to the reload below.
            newRecipient.CheckSave = "return"

            Dim errMessages As Dictionary(Of String, String) = newRecipient.SaveData()
            newRecipient.Dispose()

            If errMessages.Count = 0 Then
                host.CollectingRecipients()
                ' The first row of the refreshed not-ready grid becomes the recipient to show: its
                ' first cell holds the recipient id, and column 1 of row 0 becomes the current
                ' cell.
                If host.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    host.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim NewId = host.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CType(host.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)

                    host.dgvRecipFormsNotReadyForFiling.CurrentCell = host.dgvRecipFormsNotReadyForFiling.Item(1, 0)

                    Vm.RetrieveRecipientData(NewId, host.SelectedFiler.Id)

                    FillData()
                End If
            End If

        Else
            ' A separate RecipientVm built from Vm.RecipientId is handed to the dialog for
            ' editing.
            Dim tempRecipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim frm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, tempRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            frm.ShowDialog()
            frm.Dispose()

            ' Payer and recipient are re-read and the fields refilled before the host rebuilds its
            ' grids, which is why the remembered row index is needed afterwards.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)

            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            host.CollectingRecipients()

            ' For a saved transaction the ready-grid row in _readyFillNum is reselected and
            ' reloaded; for example, a current cell on row 3 before the dialog puts row 3 back as
            ' selected, with column 1 current and its id reloaded.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                host.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                host.dgvRecipFormsReadyForFiling.CurrentCell = host.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)

                Dim NewId = host.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CType(host.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)

                Vm.RetrieveRecipientData(NewId, host.SelectedFiler.Id)

                FillData()
            Else

                ' In the not-ready case only the selection is restored; no data is reloaded.
                host.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If

        End If


    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerPhone.Click, txtFilerName.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFilerAddressCityStateZip.Click, txtTaxpayerNo.Click


        ' The payer dialog works on a fresh FilerVm built from the current parent filer id, not on
        ' the parent filer object itself.
        Dim tempFilerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)

        Dim f As New Filer(_currMdiHostVm, tempFilerVm _
                           , Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combos are filled with enum descriptions, showing Value and keyed by Key, before
        ' GetData is called on the dialog.
        f.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        f.cboKindOfPayer.DisplayMember = "Value"
        f.cboKindOfPayer.ValueMember = "Key"

        f.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        f.cboKindOfEmployer.DisplayMember = "Value"
        f.cboKindOfEmployer.ValueMember = "Key"

        f.GetData()

        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()

        ' when user cancels from the Add payer form and if the Payer vm data does not exists then fill the original payer vm details.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            ' With both name fields empty, only the payer is reloaded, and recipient and tax
            ' fields are cleared; Exit Sub skips the full payer-and-recipient reload below.
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Exit Sub
        End If

        Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
        FillData()

    End Sub

    ''' <summary>
    ''' Reloads the payer identified by filer, shows it, blanks recipient and tax fields, records
    ''' the id in _payerId, clears BChange and re-enables the control; the ByRef argument is only
    ''' read, never changed.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub FillPayerData()

        ' Missing view-model objects are created first so the property assignments below cannot
        ' hit a null reference.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        ' Only row 0 of DtFiler is read; when DtFiler has no rows, the payer fields keep whatever
        ' they showed before.
        If DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            ' TaxId is decrypted once and the plain value is stored in both the view model and the
            ' text box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = DtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = DtFiler.Rows(0)("AddressCity").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = DtFiler.Rows(0)("AddressStateOrProvince").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = DtFiler.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim sCountry As String

            ' UCase makes the check case-insensitive. A US address gives "Austin, TX 78701"; any
            ' other code inserts the country name from GetCountry, for example "Toronto, ON ,
            ' <name>, M5V 1A1".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                sCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                sCountry = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & _
                                     Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & _
                                     sCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0)("CompContactName").ToString()
            ' The filer id is read as text and assigned to Id, relying on VB's implicit conversion
            ' to Id's type.
            Vm.CurrRecipientVm.ParentFilerVm.Id = DtFiler.Rows(0)("filerId").ToString()
        End If

    End Sub

    ''' <summary>
    ''' Only the recipient text boxes are cleared; the recipient view model, payer fields and tax
    ''' amounts are left as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()

        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty

    End Sub


    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged

        ' Only checking the box acts; unchecking does nothing here.
        If chkIsVoid.Checked = True Then

            If MsgBox("Are you sure you want to delete this 1099-PATR transaction?", MsgBoxStyle.Critical +
                                                                                              MsgBoxStyle.YesNo, "1099-PATR") =
                                                                                              MsgBoxResult.Yes Then


                ' On Yes, the transaction is deleted, the host list refreshed and tax fields
                ' cleared. The host's form control and Save button are then disabled so nothing
                ' can be saved for the deleted transaction.
                Delete()

                Dim host = TryCast(ParentForm, DataList)

                host.CollectingRecipients()
                ResetTaxData()
                BChange = False
                host.IrsForm1099PatrUc1.Enabled = False
                host.btnSave.Enabled = False

            Else

                ' Unchecking raises CheckedChanged again, but with Checked false the handler does
                ' nothing, so there is no second prompt.
                chkIsVoid.CheckState = CheckState.Unchecked

            End If
        End If
    End Sub

    Private Sub txtFilerName_TextChanged(sender As Object, e As EventArgs) Handles txtFilerName.TextChanged

    End Sub

    Private Sub txtFederalNum_TextChanged(sender As Object, e As EventArgs) Handles txtFederalNum.TextChanged

    End Sub

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' Leaving the box strips the account number down to letters and digits; an empty box is
        ' left untouched.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        ' Click runs after the box has toggled, so Checked is the new state. Checking clears tax
        ' fields for a correction; unchecking restores saved tax data only when a transaction id
        ' exists.
        If chkIsCorrected.Checked = True Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If

    End Sub


    Private Sub txtRecipientNameLast_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecipientNameLast.TextChanged

    End Sub

    Private Sub txtAmtPatronage_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPatronage.TextChanged

    End Sub

End Class
