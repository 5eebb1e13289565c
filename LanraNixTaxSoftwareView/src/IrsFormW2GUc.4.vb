' This partial user control edits the tax fields of a gambling-winnings form and opens payer and
' recipient editing dialogs when their read-only fields are clicked. SetViewModel loads payer and
' tax data into Vm, clears the tax controls, then fills them from the first row of
' BaseIrsFormVm.DtTax. SetNewViewModelByBtn instead prepares a blank entry with a gray date
' placeholder. The date box is a plain text box: its KeyDown handler records the last key in
' _changeCode, and its TextChanged handler reads that value to decide whether to insert slashes.
' Both entry points set BChange to False after filling, so whatever the fill did to it is
' discarded.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.Enums


Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only row 0 of the tax table is read. With no rows, nothing is written, so the controls keep
    ''' whatever ResetTaxData left in them.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' The IsCorrected column must hold a value that converts to Boolean.
            chkIsCorrected.CheckState = If(CType(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected"), Boolean), CheckState.Checked, CheckState.Unchecked)
            chkIsVoid.Enabled = True
            ' A non-empty TransId makes Recipient_Click work against the ready-for-filing grid
            ' instead of the not-ready grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            txtAmtReportWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtReportWinnings").ToString)
            ' DBNull turns into an empty string through ToString, so a missing date leaves the
            ' date box as it is.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateWon").ToString) Then
                ' The stored value is parsed to a Date with the current culture and shown in
                ' MM/dd/yyyy form, matching the slash layout the date box builds while typing.
                dptDateWon.Text = CType(BaseIrsFormVm.DtTax.Rows(0)("DateWon").ToString, Date).ToString("MM/dd/yyyy")
            End If
            chkIsVoid.CheckState = CheckState.Unchecked
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString) Then
                ' The trimmed string is converted to an Integer index, so the column must hold a
                ' number; "2" selects the third item.
                cboWagerType.SelectedIndex = BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString.Trim
            End If
            ' The same raw WagerType value is also shown as text, unconverted.
            txtTypeWager.Text = BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString.Trim
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString)
            txtTransactionName.Text = BaseIrsFormVm.DtTax.Rows(0)("TransactionName").ToString.Trim
            txtRaceName.Text = BaseIrsFormVm.DtTax.Rows(0)("RaceName").ToString.Trim
            txtAmtWagerWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtWagerWinnings").ToString)
            txtCashierNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("CashierNumber").ToString.Trim
            txtWindowNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("WindowNumber").ToString.Trim
            txtFirstId.Text = BaseIrsFormVm.DtTax.Rows(0)("FirstId").ToString.Trim
            txtSecondId.Text = BaseIrsFormVm.DtTax.Rows(0)("SecondId").ToString.Trim
            ' Upper-casing here matches what StateBox_Leave does after manual entry.
            txtStateName.Text = BaseIrsFormVm.DtTax.Rows(0)("StateName").ToString.Trim.ToUpper
            txtStateId.Text = BaseIrsFormVm.DtTax.Rows(0)("StateId1").ToString.Trim
            txtStateWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateWinnings").ToString)
            txtStateTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld").ToString)
            txtLocalWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalWinnings").ToString)
            txtLocalTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalTaxWithheld").ToString)
            txtLocalName.Text = BaseIrsFormVm.DtTax.Rows(0)("LocalName").ToString.Trim

            ' Clears the gray placeholder colour that SetNewViewModelByBtn may have set.
            dptDateWon.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' The order is required: both retrievals fill Vm before the reset, and the reset runs before
    ''' the fills, so an empty tax table leaves blank controls rather than values from the previous
    ''' record.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Upper-cases the state box when focus leaves it. Changing Text here also raises its
    ''' TextChanged handler.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        With DirectCast(sender, TextBox)
            .Text = UCase(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Called once from Load. A second call would attach every handler again, so each event would
    ''' run its handler twice.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cboWagerType.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler txtTypeWager.TextChanged, AddressOf TextBox_TextChanged
        AddHandler dptDateWon.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtAmtReportWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTransactionName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtRaceName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtWagerWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCashierNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtWindowTaxId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtWindowNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFirstId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSecondId.TextChanged, AddressOf TextBox_TextChanged
        ' Leave is attached before TextChanged. The upper-casing in StateBox_Leave then goes
        ' through the same change handler as typing does.
        AddHandler txtStateName.Leave, AddressOf StateBox_Leave
        AddHandler txtStateName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalName.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtAmtReportWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtWagerWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        ' The date box gets its own key filter rather than the amount filter.
        AddHandler dptDateWon.KeyPress, AddressOf DateBox_KeyPress

        AddHandler txtAmtReportWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtWagerWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld.Leave, AddressOf AmtBox_Leave
    End Sub
    ''' <summary>
    ''' Styling is applied before the handlers are attached. The year label shows
    ''' BaseVm.SoftwareTaxYear.
    ''' </summary>
    Private Sub IrsFor1098TUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub
    ''' <summary>
    ''' The control expects to be hosted on a DataList form. The current grid row is remembered
    ''' first so it can be reselected after the grids are rebuilt. Which grid and which index field
    ''' are used depends on whether TransId is empty.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtWindowTaxId.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtRecipientAddressLine1.Click
        Dim dtRecipient As Object
        Dim dataList As DataList = TryCast(ParentForm, DataList)

        If String.IsNullOrEmpty(Vm.TransId) Then
            If dataList.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dataList.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If dataList.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = dataList.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' Empty last name and city/state/zip together are taken to mean no recipient is loaded, so
        ' a new-recipient dialog is opened. Otherwise the current recipient is edited.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim frmNewEditMultiForm As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient)
            frmNewEditMultiForm.CheckSave = "save"
            frmNewEditMultiForm.StartPosition = FormStartPosition.CenterParent
            ' Any result other than Cancel refreshes the recipient lists, clears the payer and
            ' recipient fields, and disables the control until a record is loaded again.
            If frmNewEditMultiForm.ShowDialog <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()

                Enabled = False
            End If
            frmNewEditMultiForm.CheckSave = "return"
            ' When the dialog reports no saved data, the first not-ready row is selected. Its id
            ' comes from cell 0 and is loaded into the view.
            If frmNewEditMultiForm.SaveData.Count = 0 Then
                dataList.CollectingRecipients()
                If dataList.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dataList.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    dtRecipient = dataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = dataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    ' The current cell is placed in column 1 of row 0, while the id is read from
                    ' column 0.
                    dataList.dgvRecipFormsNotReadyForFiling.CurrentCell = dataList.dgvRecipFormsNotReadyForFiling(1, 0)

                    Vm.RetrieveRecipientData(dtRecipient, dataList.SelectedFiler.Id)
                    FillData()
                End If
            End If
            frmNewEditMultiForm.Dispose()
        Else
            ' A RecipientVm is built from the current RecipientId so the dialog opens on the
            ' existing recipient.
            Dim objRecipient As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim objForm1099 As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, objRecipient, Filer.EntityTypeEnum.F1099Recipient)
            objForm1099.ShowDialog()
            objForm1099.Dispose()
            ' Payer and recipient are re-read after the dialog closes so the fields show whatever
            ' it saved.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()
            ' Rebuilding the grids loses the selection, so the row index remembered at the start
            ' is selected again.
            dataList.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dataList.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dataList.dgvRecipFormsReadyForFiling.CurrentCell = dataList.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                ' The recipient id is read back from the reselected row and reloaded, so the view
                ' follows that row.
                dtRecipient = dataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = dataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value

                Vm.RetrieveRecipientData(dtRecipient, dataList.SelectedFiler.Id)
                FillData()
            Else
                ' In the not-ready case only the row is reselected; nothing is reloaded here.
                dataList.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the payer dialog for the current recipient's parent filer, then refreshes this view
    ''' from the stored data.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName1.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerName2.Click, txtFederalNum.Click
        Dim objFilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim frmFiler As New Filer(_currMdiHostVm, objFilerVm, Nothing, Filer.EntityTypeEnum.FFiler)

        ' Both combo lists are bound before GetData runs, so they are already populated when the
        ' dialog loads its values.
        frmFiler.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        frmFiler.cboKindOfPayer.DisplayMember = "Value"
        frmFiler.cboKindOfPayer.ValueMember = "Key"

        frmFiler.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        frmFiler.cboKindOfEmployer.DisplayMember = "Value"
        frmFiler.cboKindOfEmployer.ValueMember = "Key"

        frmFiler.GetData()

        frmFiler.StartPosition = FormStartPosition.CenterParent
        frmFiler.ShowDialog(Me)
        frmFiler.Dispose()

        ' With no recipient shown (first name and city/state/zip empty), the view is reset to a
        ' blank entry for this payer. Otherwise payer and recipient are reloaded.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub


    Private Sub dptDateWon_KeyUp(sender As Object, e As EventArgs) Handles dptDateWon.TextChanged
        ' _changeCode holds the last KeyDown code. After a Backspace no slash
        ' is re-added, so deleting a slash does not immediately restore it. An emptied box is left
        ' alone.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            dptDateWon.ForeColor = Color.Black
            ' Slashes are not counted, so a slash is added after the second and fourth digits:
            ' typing "03" gives "03/", and "03/05" gives "03/05/".
            If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
                ' Reads as (last character = "/") = False. Setting Text on the next line raises
                ' this handler again; the nested call sees the trailing slash and adds nothing
                ' more.
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text = sender.Text + "/"
                    ' Assigning Text moves the caret to the start, so it is put back at the end.
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyDown fires before TextChanged, so the handler above sees the key that caused the change.
    ''' </summary>
    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles dptDateWon.KeyDown
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Loads only payer data. The recipient and tax fields are cleared and the date box shows a
    ''' placeholder.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)

        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        ' Setting this text raises the date TextChanged handler, which turns the text black unless
        ' the last key was Backspace. Gray must therefore be applied afterwards.
        dptDateWon.Text = "MM/DD/YYYY"
        dptDateWon.ForeColor = Color.Gray
        BChange = False
        Enabled = True
    End Sub

    Private Sub dtpOrigination_Click(sender As Object, e As EventArgs) Handles dptDateWon.Click
        ' Only the exact placeholder text is cleared. The empty text raised by clearing is skipped
        ' by the TextChanged handler.
        If dptDateWon.Text = "MM/DD/YYYY" Then
            dptDateWon.Text = ""
            dptDateWon.ForeColor = Color.Black
        Else
            dptDateWon.ForeColor = Color.Black
        End If
    End Sub

End Class
