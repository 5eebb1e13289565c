' A Windows Forms user control that edits one recipient's 1095-B form: it loads payer, recipient
' and tax data through a single IrsForm1095BVm, shows it, validates and saves it, and deletes it.
' Call SetViewModel before editing; it fills the fields and enables the control, and Delete
' disables it again. Edits raise BChange, which Changes reports, while loads and successful saves
' clear it. The date-of-birth boxes fill in slashes as the user types, using KeyDown and
' TextChanged handlers that share the last key pressed. Clicking payer or recipient fields opens a
' Filer dialog, then reloads the data and reselects the row in the parent DataList grids.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtRecipientDob As TextBox
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Public WithEvents txtTaxpayerNo As TextBox
    Public WithEvents Label37 As Label
    Public WithEvents Label48 As Label
    Public WithEvents Label49 As Label
    Public WithEvents Label50 As Label
    Public WithEvents Label54 As Label
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Public WithEvents txtRecipientNameLast As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents Label51 As Label
    Public WithEvents Label93 As Label
    Public WithEvents cboCountry As ComboBox
    Public WithEvents txtL17_Name As TextBox
    Public WithEvents Label102 As Label
    Public WithEvents Label103 As Label
    Public WithEvents Label101 As Label
    Public WithEvents lblFormYear As Label
    Public WithEvents cbbCodeA As ComboBox
    Public WithEvents txtRecipientAddressCity As TextBox

    ''' <summary>
    ''' Set when the user edits the control and read through Changes. The constructor, Delete,
    ''' SetViewModel and a Save with no validation errors clear it.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' Built once from _currentRecipientVm when the control is created. Loads, saves, deletes and
    ''' the dialog reloads all go through this same instance.
    ''' </summary>
    Public Vm As IrsForm1095BVm = New IrsForm1095BVm(_currentRecipientVm)
    ''' <summary>
    ''' Host view model passed on to the Filer and RecipientVm objects that the payer and recipient
    ''' click handlers create.
    ''' </summary>
    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Sub New()

        InitializeComponent()

        BChange = False
        lblFormYear.Text = BaseVm.SoftwareTaxYear

        LoadCbbData()
    End Sub

    ''' <summary>
    ''' Fills the code dropdown from the descriptions of Form95Box8Code. Each item shows its "Value"
    ''' and gives its "Key" as the selected value.
    ''' </summary>
    Private Sub LoadCbbData()

        '======================================begin of load Code dropdown==============================================================
        cbbCodeA.DataSource = EnumUtil.GetListEnumDescriptions(Of Form95Box8Code)()
        cbbCodeA.DisplayMember = "Value"
        cbbCodeA.ValueMember = "Key"
        '=======================================end of load Code dropdown===============================================================
    End Sub

    ''' <summary>
    ''' Deletes through the view model, then clears the tax fields and the payer and recipient
    ''' fields. It disables the control, so SetViewModel must be called again before any further
    ''' editing.
    ''' </summary>
    Public Sub Delete()

        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing when a required-field check fails, after showing a message box. Otherwise it
    ''' returns the dictionary of validation or update errors, which is empty on success. Callers
    ''' must handle both Nothing and a non-empty dictionary.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        ' The view is copied into the view model first, so the checks and the update below see
        ' what is on screen.
        Me.CopyViewToVm()

        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) Then
            MsgBox("First name in Line 1 is required.", vbOKOnly + vbCritical, "1095-B")
            Return Nothing
        End If

        ' The date placeholder is stored as an empty date instead of as literal text.
        If (Vm.RecipientDob = "MM/DD/YYYY") Then
            Vm.RecipientDob = ""
        End If

        ' With VB string comparison, a Nothing telephone also equals String.Empty, so a missing
        ' number is caught here too.
        If (Vm.FilerTelephone = String.Empty) Then

            MsgBox("Line 18 (Contact telephone number) is required.", vbOKOnly + vbCritical, "1095-B")
            Return Nothing
        End If

        ' Validator errors stop the save before anything is written. UpdateTaxData runs only when
        ' the validator returns no entries.
        Dim validation = New Validator1095B().Valid(Vm)
        If validation.Count > 0 Then Return validation

        If validation.Count = 0 Then
            validation = Vm.UpdateTaxData()
            If validation.Count = 0 Then BChange = False
        End If

        Return validation
    End Function

    ''' <summary>
    ''' Adds slashes as the date is typed. When the text without slashes is 2 or 4 characters long
    ''' and does not already end in "/", a slash is appended and the caret moves to the end. Typing
    ''' "12" gives "12/", and "12/05" gives "12/05/". The calls on sender are late-bound.
    ''' </summary>
    Private Sub dtpOrigination_KeyUp(sender As Object, e As EventArgs) Handles txtRecipientDob.TextChanged, DtpL28_Dob.TextChanged,
        DtpL29_Dob.TextChanged, DtpL31_Dob.TextChanged, DtpL32_Dob.TextChanged, DtpL30_Dob.TextChanged, DtpL22_Dob.TextChanged,
       DtpL24_Dob.TextChanged, DtpL20_Dob.TextChanged, DtpL21_Dob.TextChanged, DtpL18_Dob.TextChanged, DtpL23_Dob.TextChanged,
       DtpL19_Dob.TextChanged, DtpL26_Dob.TextChanged, DtpL27_Dob.TextChanged, DtpL25_Dob.TextChanged, DtpL17_Dob.TextChanged,
       DtpL34_Dob.TextChanged, DtpL33_Dob.TextChanged
        ' After a Backspace the slash is not re-added, otherwise deleting
        ' a slash would put it straight back. Empty text is skipped too.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            CType(sender, TextBox).ForeColor = Color.Black
            ' Appending the slash raises TextChanged again. The new text ends in "/", so this test
            ' fails and no second slash is added.
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso (sender.text.Substring(sender.text.Length - 1) = "/") = False Then
                sender.Text += "/"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyDown fires before the TextChanged it causes, so the slash handler can see which key
    ''' produced the change. txtEmployerEin also writes to this shared field.
    ''' </summary>
    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRecipientDob.KeyDown, DtpL28_Dob.KeyDown,
    DtpL29_Dob.KeyDown, DtpL31_Dob.KeyDown, DtpL32_Dob.KeyDown, DtpL30_Dob.KeyDown, DtpL22_Dob.KeyDown, DtpL24_Dob.KeyDown,
        DtpL20_Dob.KeyDown, DtpL21_Dob.KeyDown, DtpL18_Dob.KeyDown, DtpL23_Dob.KeyDown, DtpL19_Dob.KeyDown, DtpL26_Dob.KeyDown,
        DtpL27_Dob.KeyDown, DtpL25_Dob.KeyDown, DtpL17_Dob.KeyDown, DtpL34_Dob.KeyDown, DtpL33_Dob.KeyDown, txtEmployerEin.KeyDown

        _changeCode = e.KeyCode

    End Sub
    ''' <summary>
    ''' Clicking a date box that still shows the "MM/DD/YYYY" placeholder empties it. In every case
    ''' the text is switched to black.
    ''' </summary>
    Private Sub dtpOrigination_Click(sender As Object, e As EventArgs) Handles txtRecipientDob.Click, DtpL28_Dob.Click,
        DtpL29_Dob.Click, DtpL31_Dob.Click, DtpL32_Dob.Click, DtpL30_Dob.Click, DtpL22_Dob.Click, DtpL24_Dob.Click,
        DtpL20_Dob.Click, DtpL21_Dob.Click, DtpL18_Dob.Click, DtpL23_Dob.Click, DtpL19_Dob.Click, DtpL26_Dob.Click,
        DtpL27_Dob.Click, DtpL25_Dob.Click, DtpL17_Dob.Click, DtpL34_Dob.Click, DtpL33_Dob.Click
        Dim tb As TextBox = CType(sender, TextBox)
        If tb.Text = "MM/DD/YYYY" Then
            tb.Text = ""
            tb.ForeColor = Color.Black
            Exit Sub
        End If
        tb.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Payer data is loaded before tax data, and the tax fields are reset before the fills run.
    ''' BChange is cleared after all the fill steps, so values loaded here do not count as user
    ''' edits.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        '1. Retrieve payer and tax data.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        'reset tax data.
        ResetTaxData()

        'load data to views.
        FillData()
        _payerId = filer
        ResetL17L34Date()
        FillTaxData()

        'Change status to No changes
        BChange = False

        ' Reverses the disable done by Delete and by the recipient click handler.
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the instruction file found under the application directory in Vm.StrFolder, then
    ''' resets the cursor.
    ''' </summary>
    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1095BInstruction)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Marks an edit for Changes. The CheckBox and ComboBox handlers below do the same.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' The parent form must be a DataList. The row index is saved before any dialog opens, so the
    ''' same grid position can be reselected after the recipient list is refreshed. The not-ready
    ''' grid is used when there is no TransId and the ready grid otherwise.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtRecipientNameMiddleInitial.Click,
       txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientAddressState.Click, txtRecipientAddressZip.Click, txtRecipientAddressCity.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click

        Dim dataListForm = TryCast(Me.ParentForm, DataList)
        If String.IsNullOrEmpty(Vm.TransId) Then
            If dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If

        Else
            _readyFillNum = dataListForm.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' An empty first name and city mean no recipient is loaded, so a new-recipient dialog
        ' opens instead of the edit dialog.
        If (String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCity.Text)) Then
            Dim frmDetailRecipient = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }
            If frmDetailRecipient.ShowDialog() <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False

            End If

            ' Whatever the dialog result, the dialog's data is saved in "return" mode. With no
            ' errors, the first not-ready row is selected and that recipient is loaded into the
            ' control.
            frmDetailRecipient.CheckSave = "return"
            Dim validation = frmDetailRecipient.SaveData()
            frmDetailRecipient.Dispose()

            If validation.Count = 0 Then

                dataListForm.CollectingRecipients()

                If dataListForm.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dataListForm.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim currentRecipient = dataListForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = dataListForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    ' Moves the grid's current cell to column 1 of the first row, matching the
                    ' selection.
                    dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell = dataListForm.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(currentRecipient, dataListForm.SelectedFiler.Id)
                    FillData()

                End If

            End If

        Else
            ' An existing recipient is edited in a FacaRecipient dialog. Afterwards the payer and
            ' recipient data are reloaded and the list is refreshed.
            Dim frmdetailFaca = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim dlgFaca = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, frmdetailFaca, Filer.EntityTypeEnum.FacaRecipient)
            dlgFaca.ShowDialog()
            dlgFaca.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dataListForm.CollectingRecipients()

            ' Forms that have a TransId reselect the saved row in the ready grid and reload that
            ' recipient. The others only reselect the saved row in the not-ready grid.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dataListForm.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dataListForm.dgvRecipFormsReadyForFiling.CurrentCell = dataListForm.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim currentRecipient = dataListForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = dataListForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(currentRecipient, dataListForm.SelectedFiler.Id)
                FillData()
            Else
                dataListForm.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True


            End If


        End If
    End Sub

    ''' <summary>
    ''' Edits the current payer in a Filer dialog. The kind-of-payer and kind-of-employer combos are
    ''' filled before GetData loads the filer, then the state id, kind and type controls are hidden.
    ''' The contact fields move to the top, and the dialog is resized to 435 by 405.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerAddressLine2.Click, txtFederalNum.Click, txtFilerAddressState.Click, txtFilerAddressZip.Click, txtFilerCity.Click, txtFilerAddressLine1.Click, txtFilerPhone.Click, txtFilerName.Click

        Dim payer = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim frmFilerDetail = New Filer(_currMdiHostVm, payer, Nothing, Filer.EntityTypeEnum.FacaFiler)
        With frmFilerDetail
            .cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .cboKindOfPayer.DisplayMember = "Value"
            .cboKindOfPayer.ValueMember = "Key"

            .cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .cboKindOfEmployer.DisplayMember = "Value"
            .cboKindOfEmployer.ValueMember = "Key"
        End With
        frmFilerDetail.GetData()

        frmFilerDetail.lbStateId.Visible = False
        frmFilerDetail.btStateId.Visible = False

        frmFilerDetail.lbKind.Visible = False
        frmFilerDetail.cboKindOfEmployer.Visible = False

        frmFilerDetail.lbType.Visible = False
        frmFilerDetail.cboKindOfPayer.Visible = False

        frmFilerDetail.lbContactName.Location = New System.Drawing.Point(21, 8)
        frmFilerDetail.txtContactName.Location = New System.Drawing.Point(120, 8)

        frmFilerDetail.lbContactEmail.Location = New System.Drawing.Point(34, 27)
        frmFilerDetail.txtContactEmail.Location = New System.Drawing.Point(120, 27)

        frmFilerDetail.Size = New Size(435, 405)
        frmFilerDetail.StartPosition = FormStartPosition.CenterParent

        frmFilerDetail.ShowDialog(Me)
        frmFilerDetail.Dispose()

        ' The data is reloaded only when a recipient is loaded, because the reload uses the
        ' current recipient's id.
        If Not String.IsNullOrEmpty(txtRecipientNameFirst.Text) Then
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If


    End Sub

    ''' <summary>
    ''' A check box change marks the control as edited.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

End Class
