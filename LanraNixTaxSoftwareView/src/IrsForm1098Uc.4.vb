' Runs a Windows Forms user control for a Form 1098 entry screen. On load it applies colours,
' clears the BChange flag, attaches shared input handlers and shows the tax year. Clicking a payer
' or recipient field opens a modal Filer dialog, then reloads data through Vm and redraws the
' fields and the parent DataList grids. Date boxes get slashes inserted as digits are typed, using
' the key that KeyDown stored in _changeCode. Checking the void box asks for confirmation, then
' deletes the form and disables editing. State shared across these handlers includes Vm, BChange,
' _changeCode, _fillNum and _readyFillNum.
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

    Private Sub IrsFor1098UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        Me.BChange = False
        ' Handlers are attached here rather than through Handles clauses, so they do not run while
        ' the designer code builds the control.
        Me.SetEventHandlers()
        Me.lblFormYear.Text = ViewModel.BaseVm.SoftwareTaxYear
    End Sub

    Private Sub SetEventHandlers()

        ' Both check boxes share one handler, as all the text and date boxes below share
        ' TextBox_TextChanged.
        AddHandler Me.chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkHasSameAddress.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler Me.txtMortage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOutStandingMor.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.dtpOrigination.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtRefundOverpaid.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtMortgageIns.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPointPaid.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription3.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription4.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtMortgagedNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOther1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOther2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.dtpAcquisition.TextChanged, AddressOf TextBox_TextChanged

        ' Only the five money fields get the amount key filter; the date boxes and txtMortgagedNum
        ' use the digit-only filter further down.
        AddHandler Me.txtMortage.KeyPress, AddressOf Me.AmtBox_KeyPress
        AddHandler Me.txtOutStandingMor.KeyPress, AddressOf Me.AmtBox_KeyPress
        AddHandler Me.txtRefundOverpaid.KeyPress, AddressOf Me.AmtBox_KeyPress
        AddHandler Me.txtMortgageIns.KeyPress, AddressOf Me.AmtBox_KeyPress
        AddHandler Me.txtPointPaid.KeyPress, AddressOf Me.AmtBox_KeyPress

        AddHandler Me.txtMortage.Leave, AddressOf Me.AmtBox_Leave
        ' The outstanding principal box is the only amount field that uses AmtBox2_Leave instead
        ' of AmtBox_Leave.
        AddHandler Me.txtOutStandingMor.Leave, AddressOf Me.AmtBox2_Leave
        AddHandler Me.txtRefundOverpaid.Leave, AddressOf Me.AmtBox_Leave
        AddHandler Me.txtMortgageIns.Leave, AddressOf Me.AmtBox_Leave
        AddHandler Me.txtPointPaid.Leave, AddressOf Me.AmtBox_Leave

    End Sub

    ''' <summary>
    ''' Accepts only numeric characters and Backspace for the control, both date boxes and
    ''' txtMortgagedNum. Slashes cannot be typed into the date boxes, so the TextChanged handler
    ''' below inserts them. Char.IsNumber also accepts non-ASCII numeric characters.
    ''' </summary>
    Private Sub IrsForm1098UC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, dtpOrigination.KeyPress, dtpAcquisition.KeyPress, txtMortgagedNum.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Recipient_Click(sender As System.Object, e As System.EventArgs) Handles txtCompanyName.Click, txtRecipientAddressCityStateZip.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtTaxpayerNo.Click
        ' form is Nothing when the parent is not a DataList.
        Dim form = TryCast(Me.ParentForm, DataList)

        ' Any exception while reading the grids is swallowed, so _fillNum and _readyFillNum keep
        ' their earlier values.
        Try
            ' An empty TransId picks the not-ready grid for remembering the clicked row; a
            ' non-empty TransId picks the ready-for-filing grid.
            If String.IsNullOrEmpty(Vm.TransId) Then
                If form.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                    _fillNum = 0
                Else
                    _fillNum = form.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
                End If
            Else
                If form.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                    _readyFillNum = 0
                Else
                    _readyFillNum = form.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
                End If
            End If
        Catch ex As Exception

        End Try

        ' A blank last name and city line is taken as no recipient loaded, so an empty recipient
        ' dialog is opened.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
                String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then

            Dim form1 As New Filer(Me._currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }

            ' Any result other than Cancel refreshes the grids, clears the screen and disables the
            ' control until a recipient is chosen.
            If form1.ShowDialog() <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            ' When SaveData in "return" mode yields no entries, row 0 of the not-ready grid is
            ' selected. Its first cell gives the recipient id, which is loaded with the selected
            ' filer's id and drawn.
            form1.CheckSave = "return"
            If (form1.SaveData().Count = 0) Then
                form.CollectingRecipients()
                Dim recIdOfCurRow As Object
                If form.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    form.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    recIdOfCurRow = form.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value

                    Vm.RecipientId = CInt(form.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    form.dgvRecipFormsNotReadyForFiling.CurrentCell = form.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(recIdOfCurRow, form.SelectedFiler.Id)
                    FillData()

                    ' The dialog is disposed here because Exit Sub skips the Dispose call after
                    ' the If block.
                    form1.Dispose()
                    Exit Sub

                End If
            End If
            form1.Dispose()

        Else

            ' Edit path: the dialog opens on the current recipient. Payer and recipient are
            ' reloaded whatever the dialog result, because either may have been changed.
            Dim rec As New ViewModel.RecipientVm(Me._currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim form2 As New Filer(Me._currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, rec, Filer.EntityTypeEnum.F1099Recipient)
            form2.ShowDialog()
            form2.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()
            form.CollectingRecipients()
            ' With a TransId, the row remembered before the dialog is reselected and reloaded. For
            ' example, row 3 is selected again and the id in its first cell is fetched. The grid
            ' must still have that row after CollectingRecipients, or Rows(_readyFillNum) throws.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                form.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True

                form.dgvRecipFormsReadyForFiling.CurrentCell = form.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recIdOfCurRow As Object = form.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(form.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(recIdOfCurRow, form.SelectedFiler.Id)
                FillData()
            Else

                ' Without a TransId, the saved row is only highlighted; no data is reloaded from
                ' it.
                form.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If
        End If
    End Sub

    Private Sub Payer_Click(sender As System.Object, e As System.EventArgs) Handles txtFederalNum.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerName.Click

        ' Opens the payer dialog for the current recipient's parent filer. The two combo boxes are
        ' bound to enum descriptions (Key/Value) before GetData runs.
        Dim form As New ViewModel.FilerVm(Me._currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filerForm As New Filer(_currMdiHostVm, form, Nothing, Filer.EntityTypeEnum.FFiler)
        filerForm.cboKindOfPayer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of TaxSoftware.Enums.KindOfPayerEnum)()
        filerForm.cboKindOfPayer.DisplayMember = "Value"
        filerForm.cboKindOfPayer.ValueMember = "Key"
        filerForm.cboKindOfEmployer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of TaxSoftware.Enums.KindOfEmployerEnum)()
        filerForm.cboKindOfEmployer.DisplayMember = "Value"
        filerForm.cboKindOfEmployer.ValueMember = "Key"
        filerForm.GetData()
        filerForm.StartPosition = FormStartPosition.CenterParent
        filerForm.ShowDialog(Me)
        filerForm.Dispose()
        ' No first name and no company name counts as no recipient. In that case only the payer is
        ' reloaded and the rest is cleared; otherwise payer and recipient are both reloaded and
        ' redrawn.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads the payer with the given id and shows it. Clears recipient and tax fields, stores the
    ''' id and re-enables the control. The filer argument is not changed despite ByRef.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        Me._payerId = filer
        ' ForeColor is set to gray after the placeholder text because the date TextChanged handler
        ' turns the text black. The placeholder has 8 characters without slashes, so no slash is
        ' appended.
        Me.dtpOrigination.Text = "MM/DD/YYYY"
        Me.dtpOrigination.ForeColor = Color.Gray
        ' BChange is cleared after all the field resets, so it ends False whatever those resets
        ' raised.
        Me.BChange = False
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the first row of the shared DtFiler table into ParentFilerVm and mirrors it into the
    ''' payer text boxes. Missing recipient, filer, address and phone objects are created first. An
    ''' empty table leaves everything unchanged.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New ViewModel.RecipientVm()

        If ViewModel.BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            ' The stored tax id is decrypted before it is shown.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = LanraNix.Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            Me.txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Me.txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Me.txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Me.txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim FilerCountryCode As String
            ' A country name is added only for non-US codes. For example, "Austin", "TX", "US",
            ' "78701" gives "Austin, TX 78701". A non-US address gives "City, ST , <country name>,
            ' postal".
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode <> "US" Then
                FilerCountryCode = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                FilerCountryCode = ""
            End If
            Me.txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & FilerCountryCode & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Me.txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' Id is assigned from a string, so this relies on implicit conversion.
            Vm.CurrRecipientVm.ParentFilerVm.Id = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient name, tax id and address boxes; amounts are cleared separately by
    ''' ResetTaxData.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        Me.txtRecipientNameFirst.Text = String.Empty
        Me.txtRecipientNameMiddleInitial.Text = String.Empty
        Me.txtRecipientNameLast.Text = String.Empty
        Me.txtRecipientNameSuffix.Text = String.Empty
        Me.txtTaxpayerNo.Text = String.Empty
        Me.txtRecipientAddressLine1.Text = String.Empty
        Me.txtRecipientAddressLine2.Text = String.Empty
        Me.txtRecipientAddressCityStateZip.Text = String.Empty
        Me.txtCompanyName.Text = String.Empty
    End Sub


    ''' <summary>
    ''' Handles TextChanged for both date boxes, using late-bound sender. After Backspace or on
    ''' empty text nothing happens. Otherwise the text turns black, and a slash is appended at 2 or
    ''' 4 digits unless the text already ends with one. Typing "01" gives "01/", then "15" gives
    ''' "01/15/". Appending raises TextChanged again, and that call stops because the text now ends
    ''' in "/".
    ''' </summary>
    Private Sub dtpOrigination_KeyUp(sender As Object, e As EventArgs) Handles dtpOrigination.TextChanged, dtpAcquisition.TextChanged
        If (_changeCode = Keys.Back) Or (String.IsNullOrEmpty(sender.text)) Then
        Else

            sender.ForeColor = Color.Black

            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) Then
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then

                    sender.Text = sender.Text + "/"
                    ' Moves the caret past the appended slash so the next digit goes after it.
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub

    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpOrigination.KeyDown, dtpAcquisition.KeyDown
        ' Remembers the key so the TextChanged handler can skip slash insertion on Backspace;
        ' otherwise a deleted slash would be added back at once.
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpOrigination_Click(sender As Object, e As EventArgs) Handles dtpOrigination.Click
        ' Clicking removes the gray placeholder so a date can be typed.
        If dtpOrigination.Text = "MM/DD/YYYY" Then
            dtpOrigination.Text = ""
            dtpOrigination.ForeColor = Color.Black
        Else
            dtpOrigination.ForeColor = Color.Black
        End If
    End Sub

    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        ' Only checking prompts; the revert below raises this event again with Checked False,
        ' which does nothing.
        If Me.chkIsVoid.Checked Then
            Dim sRes = MsgBox("Are you sure you want to delete this 1098 transaction?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "1098")

            If sRes = MsgBoxResult.Yes Then
                ' After a confirmed delete, the list is refreshed, the tax fields are cleared, and
                ' both this control and the parent's Save button are disabled.
                Delete()
                Dim form = TryCast(Me.ParentForm, DataList)
                form.CollectingRecipients()
                ResetTaxData()
                Me.BChange = False
                form.IrsForm1098Uc1.Enabled = False
                form.btnSave.Enabled = False
            Else
                Me.chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

End Class
