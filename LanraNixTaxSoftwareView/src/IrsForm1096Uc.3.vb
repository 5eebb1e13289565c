' Populates and saves a summary form: the filer's details come from the first row of
' BaseIrsFormVm.DtFiler into both Vm and the text boxes, and the totals come from
' BaseIrsFormVm.DtTax. Form-type check boxes pick one form at a time, and the choice is recorded
' in GetFormType and GetFormName and passed to SetTaxForm. Save copies the contact and total
' fields into Vm, validates them, and then calls Vm.UpdateTaxData with GetFormType. BChange is the
' shared dirty flag: the contact text boxes set it, and loading data or a clean save clears it.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1096Uc
    Inherits UserControl

#Region "Methods"

    ''' <summary>
    ''' Only row 0 of DtFiler is read; extra rows are ignored, and with no rows neither Vm nor the
    ''' text boxes change. Each value goes both into the ParentFilerVm of the current recipient
    ''' (created on demand, along with its address and phone objects) and into the matching text
    ''' box.
    ''' </summary>
    Private Sub FillData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The stored tax id is encrypted, so it is decrypted once here and the plain value is
            ' reused below for txtSSN or txtTaxpayerNo.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFilerEntityName1.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            txtFilerEntityName2.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            txtPersonName.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Email = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString()
            txtEmailAddress.Text = Vm.CurrRecipientVm.ParentFilerVm.Email
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim sCountry As String
            ' The country code comparison ignores case, so "us" is also treated as domestic. Only
            ' a non-US address gets a country name between the state and the postal code, for
            ' example city C, state S, zip Z, code US gives "C, S Z".
            If UCase(BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                sCountry = ", " & Vm.GetCountry(BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()) & ", "
            Else
                sCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString() & ", " &
                                               BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString() & " " & sCountry &
                                               BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            ' The column is compared with the text "True", which is how a Boolean True converts to
            ' a string. Only one of the two tax id boxes is filled, and the other keeps whatever
            ' it held before.
            If BaseIrsFormVm.DtFiler.Rows(0)("IsTaxIdSSN").ToString() = "True" Then
                txtSSN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Else
                txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            ' CInt on the text of these columns throws if the value is empty or not numeric. The
            ' filer Id set here is what IrsFormData_CheckedChanged later passes to SetTaxForm.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("id").ToString())
            txtFaxNum.Text = BaseIrsFormVm.DtFiler.Rows(0)("Fax").ToString()
            ' The Text assignments above raise TextChanged on the contact boxes, which sets
            ' BChange, so it is cleared last to mark the loaded data as unchanged.
            BChange = False
        End If
    End Sub

    ''' <summary>
    ''' Copies raw text without parsing, so format and number checks are left to Validator1096 in
    ''' Save. txtTotalForm is not copied.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.ContactName = txtPersonName.Text.ToString()
        Vm.ContactNum = txtPhone.Text
        Vm.ContactEmail = txtEmailAddress.Text.ToString()
        Vm.ContactFaxNum = txtFaxNum.Text.ToString()
        Vm.TotalAmout = txtTotalAmout.Text
        Vm.Federal = txtFederal.Text
    End Sub

    ''' <summary>
    ''' Returns the validation errors if there are any, without updating. Otherwise it returns
    ''' whatever UpdateTaxData returns, which can be Nothing, so callers must check for Nothing as
    ''' well as Count.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        CopyViewToVm()
        Dim validator As New Validator1096
        Dim errors As Dictionary(Of String, String)
        errors = validator.ValidForm(Vm)
        If errors.Count > 0 Then

            Return errors
        Else
            errors = Vm.UpdateTaxData(GetFormType)
            ' Cleared only when the update reported no errors.
            If errors Is Nothing OrElse errors.Count = 0 Then
                BChange = False
            End If
            Return errors
        End If
    End Function

    ''' <summary>
    ''' Handlers are attached here rather than at design time, so text set before Load does not mark
    ''' the control as changed. BChange is reset after SetEventHandlers for the same reason.
    ''' </summary>
    Private Sub frm1096_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Of UserControl)(Me)
        mintCount = 0

        SetEventHandlers()
        BChange = False
        Me.lblFormYear.Text = CStr(BaseVm.SoftwareTaxYear)

    End Sub
    ''' <summary>
    ''' Only these four contact boxes mark the form as changed. Edits to the totals boxes do not set
    ''' BChange. AddHandler does not remove earlier subscriptions, so running this more than once
    ''' would attach each handler again.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler txtPersonName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPhone.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEmailAddress.TextChanged, AddressOf TextBox_TextChanged
    End Sub
    ''' <summary>
    ''' Besides clearing the totals, this makes them read-only so they cannot be edited when no data
    ''' is loaded.
    ''' </summary>
    Private Sub ResetTaxData()
        txtTotalForm.Text = String.Empty
        txtFederal.Text = String.Empty
        txtTotalAmout.Text = String.Empty
        txtTotalForm.ReadOnly = True
        txtTotalAmout.ReadOnly = True
        txtFederal.ReadOnly = True
        chkNEC.CheckState = CheckState.Unchecked
    End Sub
    Private Sub lblInstruction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstruction.Click
        ' The path is built from the application directory, then Vm.StrFolder, then
        ' Vm.F1096Instruction, joined with backslashes.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1096Instruction)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BChange = True
    End Sub


    ''' <summary>
    ''' The Save button on the parent DataList is enabled only when DtTax has rows. Any exception,
    ''' including one from the parent not being a DataList, ends in the message box instead of
    ''' propagating.
    ''' </summary>
    Private Sub FillTaxData()
        Try
            Dim dataListForm = TryCast(Me.ParentForm, DataList)
            If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
                dataListForm.btnSave.Enabled = True
                ' With two or more rows every row is added; amounts keep their cents. A DBNull
                ' value throws and ends in the message box below.
                If BaseIrsFormVm.DtTax.Rows.Count > 1 Then
                    ' Example: two rows with totalForms 3 and 2, tax withheld 10.50 and 4.25, and
                    ' amounts 100 and 50 give 5, 14.75 and 150.
                    Dim dForm As Integer = 0
                    Dim dFeder As Decimal = 0D
                    Dim dTotal As Decimal = 0D
                    For i As Integer = 0 To BaseIrsFormVm.DtTax.Rows.Count - 1
                        dForm += CInt(BaseIrsFormVm.DtTax.Rows(i)("totalForms"))
                        dFeder += CDec(BaseIrsFormVm.DtTax.Rows(i)("FederalIncomeTaxWithheld"))
                        dTotal += CDec(BaseIrsFormVm.DtTax.Rows(i)("TotalAmount"))
                    Next
                    txtTotalForm.Text = CStr(dForm)
                    txtFederal.Text = CStr(dFeder)
                    txtTotalAmout.Text = CStr(dTotal)
                Else
                    ' With a single row the values are shown as stored, and ToString turns a
                    ' DBNull into an empty box instead of throwing.
                    txtTotalForm.Text = BaseIrsFormVm.DtTax.Rows(0)("totalForms").ToString
                    txtFederal.Text = BaseIrsFormVm.DtTax.Rows(0)("FederalIncomeTaxWithheld").ToString
                    txtTotalAmout.Text = BaseIrsFormVm.DtTax.Rows(0)("TotalAmount").ToString
                End If
                ' Clears the dirty flag because filling the totals counts as loading, not as a
                ' user edit.
                BChange = False
            Else
                dataListForm.btnSave.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Form 1096")
        End Try
    End Sub
    Private Sub FormatTaxData()
        ' Rewrites both boxes in place through ValidationList.FormatNumber. txtTotalForm is left
        ' unformatted.
        txtFederal.Text = ValidationList.FormatNumber(txtFederal.Text, False)
        txtTotalAmout.Text = ValidationList.FormatNumber(txtTotalAmout.Text, False)
    End Sub
    ''' <summary>
    ''' With a check box given, every other box in _formType is unchecked, matched by Name. With
    ''' Nothing, all of them are unchecked. Each uncheck raises that box's CheckedChanged event.
    ''' </summary>
    Public Sub ResetCheckbox(Optional ByVal checkedCb As CheckBox = Nothing)
        For Each cb As CheckBox In _formType
            If checkedCb IsNot Nothing AndAlso cb.Name <> checkedCb.Name Then
                cb.CheckState = CheckState.Unchecked
            End If
            If checkedCb Is Nothing Then
                cb.CheckState = CheckState.Unchecked
            End If
        Next

    End Sub
    Public Sub ResetWithoutRecipient()
        ' Disables the whole control before clearing, so the user cannot edit while there is no
        ' recipient.
        Me.Enabled = False

        ResetPayerData()
        ResetTaxData()
    End Sub

    Private Sub ResetPayerData()
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtPersonName.Text = String.Empty
        txtPhone.Text = String.Empty
        txtEmailAddress.Text = String.Empty
        txtFaxNum.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtSSN.Text = String.Empty
    End Sub

    ''' <summary>
    ''' These boxes are also handled by IrsFormData_CheckedChanged, so a click reaches both
    ''' handlers. This one relies on late binding: a CheckState of Checked or Indeterminate converts
    ''' to True, and assigning False sets it to Unchecked, which raises CheckedChanged again.
    ''' </summary>
    Private Sub IrsFormUnFinished_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles IrsFormData1098Q.CheckedChanged,
        IrsFormData1099K.CheckedChanged,
        IrsFormData1098C.CheckedChanged,
        IrsFormData1097BTC.CheckedChanged,
        IrsFormData1098F.CheckedChanged,
        IrsFormData1099LS.CheckedChanged,
        IrsFormData5498QA.CheckedChanged,
        IrsFormData1099QA.CheckedChanged,
        IrsFormData1099SB.CheckedChanged


        Dim checkBoxState As Boolean = sender.CheckState
        If checkBoxState Then
            sender.CheckState = False
        End If
    End Sub

#Region "List of Forms"


    Private Sub IrsFormData_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _
        IrsFormDataW2g.CheckedChanged,
        IrsFormData1099G.CheckedChanged,
        IrsFormData1099Int.CheckedChanged,
        IrsFormData1099K.CheckedChanged,
        IrsFormData1098Q.CheckedChanged,
        IrsFormData1098E.CheckedChanged,
        IrsFormData1099Div.CheckedChanged,
        IrsFormData1098C.CheckedChanged,
        IrsFormData1098.CheckedChanged,
        IrsFormData1097BTC.CheckedChanged,
        IrsFormData1098t.CheckedChanged,
        IrsFormData1099c.CheckedChanged,
        IrsFormData1099Cap.CheckedChanged,
        IrsFormData1099b.CheckedChanged,
        IrsFormData1099Misc.CheckedChanged,
        IrsFormData1099Ltc.CheckedChanged,
        IrsFormData1099A.CheckedChanged,
        IrsFormData1098F.CheckedChanged,
        IrsFormData1099LS.CheckedChanged,
        IrsFormData5498Sa.CheckedChanged,
        IrsFormData3922.CheckedChanged,
        IrsFormData5498.CheckedChanged,
        IrsFormData5498Esa.CheckedChanged,
        IrsFormData5498QA.CheckedChanged,
        IrsFormData1099Q.CheckedChanged,
        IrsFormData1099Sa.CheckedChanged,
        IrsFormData1099R.CheckedChanged,
        IrsFormData1099S.CheckedChanged,
        IrsFormData1099QA.CheckedChanged,
        IrsFormData1099SB.CheckedChanged,
        IrsFormData3921.CheckedChanged,
        IrsFormData1099Patr.CheckedChanged,
        IrsFormData1099Oid.CheckedChanged,
        IrsFormData1099Nec.CheckedChanged

        ' GetFormType is set before ResetCheckbox runs. That way, when the previously chosen box
        ' is unchecked and its handler runs, its name no longer equals GetFormType and the ElseIf
        ' branch does not clear the new choice.
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            GetFormType = CType(sender, CheckBox).Name
            ResetCheckbox(CType(sender, CheckBox))

            ' ParentFilerVm must already exist, which FillData ensures when DtFiler has rows. A
            ' result of "1" means the form type is rejected; the text and the argument 2 are
            ' passed through unchanged.
            If SetTaxForm(CType(sender, CheckBox).Name, CStr(CType(Vm.CurrRecipientVm.ParentFilerVm, BaseBusinessEntityVm).Id), 2) = "1" Then
                MsgBox("No 1096 information for this form type.", MsgBoxStyle.Exclamation, "1096")
                GetFormType = String.Empty
                ' Unchecking here raises this handler again with Unchecked, but GetFormType is
                ' already empty, so SetTaxForm is not called a second time.
                CType(sender, CheckBox).CheckState = CheckState.Unchecked
            Else

                Dim dataListForm = TryCast(Me.ParentForm, DataList)
                dataListForm.cbGetEfile.Text = "All"
            End If
            ' Maps the check box name to a display name. Any name not listed, including the empty
            ' GetFormType left by the rejected path, gives an empty GetFormName.
            Select Case GetFormType
                Case "IrsFormData1098"
                    GetFormName = "1098"
                Case "IrsFormData1098E"
                    GetFormName = "1098-E"
                Case "IrsFormData1098T"
                    GetFormName = "1098-T"
                Case "IrsFormData1099A"
                    GetFormName = "1099-A"
                Case "IrsFormData1099B"
                    GetFormName = "1099-B"
                Case "IrsFormData1099C"
                    GetFormName = "1099-C"
                Case "IrsFormData1099CAP"
                    GetFormName = "1099-CAP"
                Case "IrsFormData1099DIV"
                    GetFormName = "1099-DIV"
                Case "IrsFormData1099G"
                    GetFormName = "1099-G"
                Case "IrsFormData1099INT"
                    GetFormName = "1099-INT"
                Case "IrsFormData1099LTC"
                    GetFormName = "1099-LTC"
                Case "IrsFormData1099Misc"
                    GetFormName = "1099-MISC"
                Case "IrsFormData1099Nec"
                    GetFormName = "1099-NEC"
                Case "IrsFormData1099OID"
                    GetFormName = "1099-OID"
                Case "IrsFormData1099PATR"
                    GetFormName = "1099-PATR"
                Case "IrsFormData1099Q"
                    GetFormName = "1099-Q"
                Case "IrsFormData1099R"
                    GetFormName = "1099-R"
                Case "IrsFormData1099S"
                    GetFormName = "1099-S"
                Case "IrsFormData1099SA"
                    GetFormName = "1099-SA"
                Case "IrsFormData3921"
                    GetFormName = "3921"
                Case "IrsFormData3922"
                    GetFormName = "3922"
                Case "IrsFormData5498"
                    GetFormName = "5498"
                Case "IrsFormData5498ESA"
                    GetFormName = "5498-ESA"
                Case "IrsFormData5498SA"
                    GetFormName = "5498-SA"
                Case "IrsFormDataW2G"
                    GetFormName = "W-2G"
                Case Else
                    GetFormName = String.Empty
            End Select
        ElseIf CType(sender, CheckBox).CheckState = CheckState.Unchecked AndAlso CType(sender, CheckBox).name = GetFormType Then
            CType(sender, CheckBox).checkstate = CheckState.Unchecked
            GetFormType = String.Empty
            SetTaxForm(String.Empty, CStr(CType(Vm.CurrRecipientVm.ParentFilerVm, BaseBusinessEntityVm).Id), 2)
        End If
    End Sub
#End Region


#End Region
End Class
