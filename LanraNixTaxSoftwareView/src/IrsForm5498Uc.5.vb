' Loads the filer's details from the first row of the shared filer table into the current
' recipient's view model and into the form's text boxes. It also clears the recipient fields and
' handles input for the code, year and account boxes. Key-press handlers filter each typed
' character with a regex or digit test. Click and Enter show a code box's instruction panel and
' Leave hides it, rearranging two-character codes through ExcelUtil first. The void and corrected
' check boxes call Delete, ResetTaxData, ResetTaxDataForCorrection and FillTaxData.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Text.RegularExpressions

Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

#Region "Load FormData"

    ''' <summary>
    ''' Creates any missing RecipientVm, FilerVm, AddressInfo and PhoneNumberVm before writing to
    ''' it, so each assignment has a target. Only row 0 of DtFiler is read. With no rows, only the
    ''' recipient is created and the filer text boxes keep their previous values.
    ''' </summary>
    Private Sub FillPayerData()
        If Me.Vm.CurrRecipientVm Is Nothing Then
            Me.Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Me.Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The tax id is held encrypted in the table and is decrypted before it reaches the
            ' view model and txtTaxpayerNo.
            Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString)
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString
            Me.txtTaxpayerNo.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            Me.txtFilerName.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            Me.txtFilerAddressLine1.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            Me.txtFilerAddressLine2.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString
            ' A code of "us" becomes "US" after UCase, so strCountry is empty and the line reads
            ' "City, ST 12345". Any other code inserts the looked-up country name, giving "City,
            ' ST , Name, 12345".
            Dim strCountry As String = If(UCase(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US", "", ", " & Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", ")
            Me.txtFilerAddressCityStateZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strCountry & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Me.Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString
            Me.txtFilerPhone.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Me.Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString
            ' The filer id is read as text and converted with CInt, so the view model carries the
            ' numeric key of the filer row.
            Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString)
        End If
    End Sub
    ''' <summary>
    ''' Clears only the recipient's name, federal number and address boxes; filer fields and tax
    ''' amounts stay as they are.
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
    End Sub
#End Region

#Region "textboxEvents"

    ''' <summary>
    ''' Acts only when the box becomes checked. After a confirmed delete, the parent list of
    ''' recipients is refreshed and the tax fields are cleared. BChange is reset and Save is
    ''' disabled so the voided entry is not saved again. Declining unchecks the box, which raises
    ''' this event again, but Checked is then False, so no second prompt appears.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this 5498 transaction?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Form 5498") = MsgBoxResult.Yes Then
                Delete()
                Dim dlfrm = TryCast(Me.ParentForm, DataList)
                dlfrm.CollectingRecipients()
                ResetTaxData()
                BChange = False
                dlfrm.btnSave.Enabled = False
            Else
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

#Region "Copied From 1099Div"
    ''' <summary>
    ''' Click and Enter both show the repayment code instructions, so they appear whether the box is
    ''' reached by mouse or by keyboard.
    ''' </summary>
    Private Sub txtCodeRepayments_Click(sender As Object, e As EventArgs) Handles txtCodeRepayments.Click
        insRepayments.Visible = True
    End Sub

    Private Sub txtCodeRepayments_Enter(sender As Object, e As EventArgs) Handles txtCodeRepayments.Enter
        insRepayments.Visible = True
    End Sub

    ''' <summary>
    ''' Only a code of exactly two characters is passed to ArrangeCode14Of5498; other lengths stay
    ''' as typed. The instruction panel is hidden in every case.
    ''' </summary>
    Private Sub txtCodeRepayments_Leave(sender As Object, e As EventArgs) Handles txtCodeRepayments.Leave
        If Not String.IsNullOrEmpty(txtCodeRepayments.Text) Then
            Dim code = txtCodeRepayments.Text
            If (code.Length = 2) Then
                txtCodeRepayments.Text = ExcelUtil.ArrangeCode14Of5498(code)
            End If
        End If
        insRepayments.Visible = False
    End Sub

    Private Sub txtCodeAsset_Click(sender As Object, e As EventArgs) Handles txtCodeAsset.Click
        insAsset.Visible = True
    End Sub
    Private Sub txtCodeAsset_Enter(sender As Object, e As EventArgs) Handles txtCodeAsset.Enter
        insAsset.Visible = True
    End Sub

    ''' <summary>
    ''' Asset codes are not rearranged on leave; the instruction panel is only hidden.
    ''' </summary>
    Private Sub txtCodeAsset_Leave(sender As Object, e As EventArgs) Handles txtCodeAsset.Leave
        insAsset.Visible = False
    End Sub

    ''' <summary>
    ''' Each typed character is matched on its own: a, b, d, q, r in either case, or backspace.
    ''' Anything else is marked handled, so it never reaches the box.
    ''' </summary>
    Private Sub txtCodeRepayments_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeRepayments.KeyPress
        Dim mask = "[abdqr]|[ABDQR\b]"
        e.Handled = Not Regex.IsMatch(e.KeyChar, mask)
    End Sub

    Private Sub txtCodeAsset_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeAsset.KeyPress
        ' Accepts the letters a to h in either case and backspace.
        Dim mask = "[abcdefgh]|[ABCDEFGH\b]"
        e.Handled = Not Regex.IsMatch(e.KeyChar, mask)
    End Sub

    ''' <summary>
    ''' Lets through only characters Char.IsNumber accepts, plus backspace. IsNumber also accepts
    ''' other Unicode numeric characters, not only 0 to 9.
    ''' </summary>
    Private Sub txtYearPostponed_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtYearPostponed.KeyPress
        Dim pressedkey As Char = e.KeyChar
        If Not Char.IsNumber(pressedkey) And pressedkey <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtYearPostponed_Leave(sender As Object, e As EventArgs) Handles txtYearPostponed.Leave

    End Sub

    ''' <summary>
    ''' Strips the account number through StringUtil.AlphaNumericOnly when the box loses focus; an
    ''' empty box is left alone.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub

    ''' <summary>
    ''' Checking the box clears the tax data for entering a correction. Unchecking it reloads the
    ''' saved values, but only when Vm.TransId shows an existing transaction.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub txtCodePostponed_Click(sender As Object, e As EventArgs) Handles txtCodePostponed.Click
        insPostponed.Visible = True
    End Sub

    Private Sub txtCodePostponed_Enter(sender As Object, e As EventArgs) Handles txtCodePostponed.Enter
        insPostponed.Visible = True
    End Sub
    Private Sub txtCodePostponed_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodePostponed.KeyPress
        ' Accepts c, d, e, f, l, p, o, s in either case, the hyphen, the digits and backspace.
        Dim mask = "[cdeflpos-]|[CDEFLPOS]|[0-9\b]"
        e.Handled = Not Regex.IsMatch(e.KeyChar, mask)
    End Sub

    ''' <summary>
    ''' As with repayments, only two-character codes are passed through ExcelUtil, here
    ''' ArrangeCode13Of5498, before the panel is hidden.
    ''' </summary>
    Private Sub txtCodePostponed_Leave(sender As Object, e As EventArgs) Handles txtCodePostponed.Leave
        If Not String.IsNullOrEmpty(txtCodePostponed.Text) Then
            Dim code = txtCodePostponed.Text
            If (code.Length = 2) Then
                txtCodePostponed.Text = ExcelUtil.ArrangeCode13Of5498(code)
            End If
        End If
        insPostponed.Visible = False
    End Sub
#End Region

    Private Sub txtCodeRepayments_TextChanged(sender As Object, e As EventArgs) Handles txtCodeRepayments.TextChanged

    End Sub

    Private Sub txtCodePostponed_TextChanged(sender As Object, e As EventArgs) Handles txtCodePostponed.TextChanged

    End Sub


#End Region

End Class
