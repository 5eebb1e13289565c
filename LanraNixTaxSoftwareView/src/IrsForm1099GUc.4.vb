' Part of the 1099-G entry control: it copies row 0 of BaseIrsFormVm.DtTax and
' BaseIrsFormVm.DtFiler into the view model and the form's boxes, and it wires handlers that
' filter keys and upper-case state codes. A click on the payer or recipient block opens a modal
' Filer dialog. After the dialog closes, payer and recipient data are fetched again through Vm and
' redrawn. The parent DataList's recipient grids are then refreshed, and their selection is
' restored from the row indexes kept in _fillNum and _readyFillNum. _payerId is stored when a
' payer is loaded and feeds the state ID lookup, while BChange is cleared after a payer load or a
' delete. Checking the void box deletes the transaction after a confirmation and disables the
' control; SetNewViewModelByBtn is the shown path that enables it again.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Linq
Imports LanraNix.Utilities

Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' fills controls with database values
    ''' </summary>
    Private Sub FillTaxData()
        ' Only row 0 is read. With no stored row, the boxes keep whatever they already show and
        ' chkIsVoid keeps its current enabled state.
        If BaseIrsFormVm.DtTax.Rows.Count <= 0 Then Return
        chkIsVoid.Enabled = True
        ' RecipientId goes through ToString and CInt, so a DBNull or empty value throws
        ' InvalidCastException instead of giving 0. The CBool reads below likewise throw on
        ' DBNull.
        Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
        chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
        ' TransId comes from the ClientId column. Recipient_Click later uses an empty TransId to
        ' decide which of the parent's two recipient grids holds the current record.
        Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
        ' Setting CheckState raises CheckedChanged, so the delete prompt is unhooked while a row
        ' stored as void loads; it answers only the user's check.
        RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
        chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
        AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
        'OLD FIEDLS
        txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()
        ' Amount columns pass through GetNumEmpty before display, while the account number, tax
        ' year and state ID columns are shown as stored.
        txtAmtUnemployment.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtUnemployment").ToString())
        txtAmtStateRefunds.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateRefunds").ToString())
        txtBox2TaxYear.Text = BaseIrsFormVm.DtTax.Rows(0)("Box2TaxYear").ToString()
        'NEW FIEDLS
        txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
        txtAmtRTAA.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRTAA").ToString())
        txtAmtGrants.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtGrants").ToString())
        txtAmtAgriculture.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAgriculture").ToString())
        txtAmtMarketGain.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMarketGain").ToString())
        ' State codes are upper-cased on load, matching what StateBox_Leave does when the user
        ' leaves these boxes.
        txtState1.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State1").ToString())
        txtState2.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State2").ToString())
        txtStateIDNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString()
        txtStateIDNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString()
        txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
        txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())
        chkIsTradeIncome.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTradeIncome")), CheckState.Checked, CheckState.Unchecked)
        ' This checkbox reads the column IsSecondTaxIdNoted, whose name differs from the
        ' control's.
        chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' sets control event handlers
    ''' </summary>
    Private Sub SetEventHandlers()

        'checkboxes
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsTradeIncome.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged

        'textboxes
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        ' Each AddHandler adds another delegate, so running this method a second time would make
        ' every handler here fire twice per event.
        AddHandler txtAmtUnemployment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtStateRefunds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBox2TaxYear.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRTAA.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtGrants.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtAgriculture.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtMarketGain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        ' Only the two state code boxes get the upper-casing Leave handler.
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        'amounts
        AddHandler txtAmtUnemployment.KeyPress, AddressOf AmtBox_KeyPress
        ' The same nine amount boxes get both AmtBox_KeyPress and AmtBox_Leave. The account
        ' number, state ID and tax year boxes are not in these lists; the tax year box is filtered
        ' by its own Handles clause instead.
        AddHandler txtAmtStateRefunds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRTAA.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtGrants.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtAgriculture.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtMarketGain.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtAmtUnemployment.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtStateRefunds.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRTAA.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtGrants.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtAgriculture.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtMarketGain.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave

    End Sub

    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        'This method is written to make the text in the text boxes uppercase when the control is left
        Dim stateBox As System.Windows.Forms.TextBox
        ' CType throws if sender is not a TextBox. SetEventHandlers attaches this handler only to
        ' txtState1 and txtState2.
        stateBox = CType(sender, System.Windows.Forms.TextBox)
        ' Example: a typed "ny" becomes "NY" when focus moves away.
        stateBox.Text = UCase(stateBox.Text)
    End Sub

    ''' <summary>
    ''' Handles txtBox2TaxYear and the control's own KeyPress. Setting e.Handled drops the character
    ''' before the box shows it. Keys typed into the other child boxes do not reach the Me.KeyPress
    ''' part.
    ''' </summary>
    Private Sub IrsForm1099gUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox2TaxYear.KeyPress, Me.KeyPress
        '*********************************************************************
        '   Preventing characters for the below fields in case of keypress event itself
        '   Copied this event from Irs1099MisUC.vb file as it is common
        '   for all 1099 forms
        '*********************************************************************
        If Not Char.IsNumber(e.KeyChar) Then
            ' Backspace is let through so digits can still be deleted.
            If Not e.KeyChar = ChrW(Keys.Back) Then
                ' Example: "7" and Backspace pass, while "-" and "a" are dropped. Char.IsNumber
                ' also accepts other Unicode numeric characters, not only 0 to 9.
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Subscribed to Me.KeyPress only, so it filters keys the user control itself receives, not
    ''' keys typed into its child text boxes.
    ''' </summary>
    Private Sub IrsForm1099gUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        '   Copied this event from IrsFormScreenUc.vb file as it is common
        '   for all irs  forms
        '*********************************************************************
        If Not Char.IsLetter(e.KeyChar) Then
            ' Example: "q" passes, while "5", a space and Backspace are dropped.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' displays Filer screen as modal dialog, updates/saves data
    ''' </summary>
    ''' <remarks>The recipient and payer datagridview(filers) have their own index
    ''' so they are removed from global varible _selectedDGVRowIndex</remarks>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtTaxpayerNo.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtCompanyName.Click
        ' The grid and refresh calls below need the parent form to be a DataList; TryCast gives
        ' Nothing otherwise.
        Dim MyDatalist As DataList = TryCast(Me.ParentForm, DataList)
        'The recipient and filer datagridview have their own index
        'so they are removed from global varible _selectedDGVRowIndex 
        If String.IsNullOrEmpty(Vm.TransId) Then
            If MyDatalist.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = MyDatalist.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            ' The ready grid must have a current cell here, since its row index is read without a
            ' Nothing check.
            _readyFillNum = MyDatalist.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If
        ' Empty last name and city/state/zip boxes are taken as no recipient being loaded. The
        ' dialog then opens without a RecipientVm so a new recipient can be entered; otherwise the
        ' existing recipient is edited.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' The dialog runs with CheckSave "save". After it closes, the same instance is
            ' switched to "return" and SaveData is called on it directly.
            Dim rform As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
                }
            ' Any result other than Cancel refreshes the recipient lists, clears the payer and
            ' recipient boxes and disables this control.
            If rform.ShowDialog() <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            rform.CheckSave = "return"
            ' An empty collection from SaveData leads to row 0 of the not-ready grid being
            ' selected and loaded into the form. A non-empty one reloads no recipient.
            If rform.SaveData().Count = 0 Then
                MyDatalist.CollectingRecipients()
                If MyDatalist.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    MyDatalist.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    ' Cell 0 of the selected row holds the recipient id, which is passed to
                    ' RetrieveRecipientData together with the parent's selected filer id.
                    Dim firstRecId = MyDatalist.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(MyDatalist.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    ' Moving the current cell to column 1 of row 0 keeps the grid's current row in
                    ' line with the row just selected.
                    MyDatalist.dgvRecipFormsNotReadyForFiling.CurrentCell = MyDatalist.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(firstRecId, MyDatalist.SelectedFiler.Id)
                    FillData()
                End If
            End If
            ' Disposal waits until SaveData has been called on the closed dialog's instance.
            rform.Dispose()

        Else
            ' The edit path builds its RecipientVm from Vm.RecipientId, so the id set by
            ' FillTaxData or an earlier grid selection decides which recipient the dialog shows.
            Dim selectedRecipientVm As RecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim rform As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, selectedRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            rform.ShowDialog()
            rform.Dispose()
            ' Payer and recipient are fetched again and redrawn whatever the dialog result, so
            ' edits made in the dialog appear here, and a cancel only costs a reload.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            MyDatalist.CollectingRecipients()
            ' With a TransId, the ready grid row remembered in _readyFillNum is selected again and
            ' reloaded, so that index must still exist after CollectingRecipients. The not-ready
            ' row _fillNum is then selected as well and must exist too.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                MyDatalist.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                MyDatalist.dgvRecipFormsReadyForFiling.CurrentCell = MyDatalist.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim firstRecId = MyDatalist.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(MyDatalist.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(firstRecId, MyDatalist.SelectedFiler.Id)
                FillData()
                MyDatalist.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' A click on any payer box opens the Filer dialog, owned by this control, for the current
    ''' recipient's parent filer.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFederalNum.Click
        Dim selectedRecipientVm As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim pform As Filer = New Filer(_currMdiHostVm, selectedRecipientVm, Nothing, Filer.EntityTypeEnum.FFiler)
        With pform
            ' The kind-of-payer and kind-of-employer combos are bound to enum descriptions, with
            ' Key as the value and Value as the display text, before GetData runs on the dialog.
            .cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .cboKindOfPayer.DisplayMember = "Value"
            .cboKindOfPayer.ValueMember = "Key"
            .cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .cboKindOfEmployer.DisplayMember = "Value"
            .cboKindOfEmployer.ValueMember = "Key"
            .GetData()
        End With
        pform.StartPosition = FormStartPosition.CenterParent
        pform.ShowDialog(Me)
        pform.Dispose()
        ' Empty first name and company name boxes are taken as no recipient being shown. In that
        ' case the payer is reloaded and the recipient and tax boxes are cleared; otherwise payer
        ' and recipient are both fetched again and redrawn.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Saves new filer id and fills Payer's data
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        ' filer is passed ByRef but only read. The payer data is retrieved first; FillPayerData
        ' then copies row 0 of BaseIrsFormVm.DtFiler into the view model and boxes. After that,
        ' the recipient and tax boxes are emptied, the payer id is kept for the state ID lookup,
        ' BChange is cleared and the control is enabled.
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub
    Private Sub FillPayerData()
        ' Missing view model objects are created on demand (the recipient, parent filer, address
        ' and phone), so this can run on a freshly built Vm. With no filer row, only the empty
        ' RecipientVm is created and the boxes keep their text.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm()
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The TaxId column goes through DataEncryption.Decrypt before it reaches the view
            ' model and txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name columns are joined with one space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim con As String
            ' Any country code other than US, compared case-insensitively, inserts the country
            ' name from Vm.GetCountry before the postal code; an empty code also counts as non-US.
            ' Example: Austin, TX, us, 78701 gives "Austin, TX 78701", while a non-US code gives
            ' "City, ST , Country, Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                con = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                con = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + con + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' filerId goes through ToString and CInt, so an empty or null column throws instead of
            ' giving 0.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient boxes. The payer boxes, the tax boxes and the view model keep
    ''' their values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Added new check box for Post filing
    ''' </summary>
    ''' <remarks>Resetting the Data fields on check box click with out any post saving even though the data has not been saved</remarks>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        ' Only checking the box prompts; unchecking does nothing here.
        If chkIsVoid.Checked Then
            '   Changed the order of the below message box's choices
            '   so that by default YES will be selected
            If (MsgBox("Are you sure you want to delete this 1099-G transaction?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "1099-G") = MsgBoxResult.Yes) Then
                ' After Delete, the parent's recipient lists are refreshed, the tax boxes cleared
                ' and BChange reset. Then the parent's IrsForm1099Guc1 control and its save button
                ' are disabled.
                Delete()
                Dim MyDatalist As DataList = TryCast(Me.ParentForm, DataList)
                MyDatalist.CollectingRecipients()
                ResetTaxData()
                BChange = False
                MyDatalist.IrsForm1099Guc1.Enabled = False
                MyDatalist.btnSave.Enabled = False
            Else
                ' Unchecking raises CheckedChanged again, but Checked is then False, so no second
                ' prompt appears.
                chkIsVoid.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each key release in txtState1 looks up the typed code for the payer held in _payerId. On a
    ''' match, the first row's StateID, trimmed, fills txtStateIDNo1; with no match, the ID box is
    ''' left as it is.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtState1.KeyUp
        Dim state As New StateCodeVm()
        If state.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo1.Text = state.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If

    End Sub

End Class
