' Connects the tax-form entry control's checkboxes, combo boxes and text boxes to shared handlers,
' and supplies the Leave handlers that reformat and cross-check amount fields. SetEventHandlers
' attaches every handler. When focus leaves a box, AmtBox_Leave reformats its text through
' ValidationList.FormatNumber, AutoBox_Leave checks Social Security and Medicare amounts against
' limits and rates read from Vm, and StateBox_Leave upper-cases state codes. Four boxes carry both
' Leave handlers, and AutoBox_Leave is attached first, so its checks and derived values run before
' the sender's own text is reformatted.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormw2Uc
  Inherits UserControl

  ''' <summary>
  ''' Normalises an amount box when focus leaves. Commas are stripped and the bare number goes to
  ''' ValidationList.FormatNumber, with the second argument True for the eight boxes named below and
  ''' False for every other sender. Each named case exits right after writing, so the final False
  ''' call runs only for unnamed boxes.
  ''' </summary>
  Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
    Dim mycheckmask As String
    ' The cast throws if something other than a TextBox is wired here; every registration in
    ' SetEventHandlers passes a TextBox.
    With CType(sender, TextBox)
      mycheckmask = .Text
      ' MaxLength limits only later typing, so text already longer than 15 characters is kept and
      ' reformatted.
      .MaxLength = 15
      ' For example, "1,234.5" becomes "1234.5", so earlier grouping separators never reach
      ' FormatNumber.
      mycheckmask = Replace(mycheckmask, ",", "")
      ' sender.name is resolved by late binding on Object and matched against the designer control
      ' names.
      If sender.name = "txtSSTWH" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If
      If sender.name = "txtMedicareWagesTips" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If
      If sender.name = "txtMedicareTWH" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If
      If sender.name = "txtSSTips" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If

      If sender.name = "txtAmtA" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If

      If sender.name = "txtAmtB" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If

      If sender.name = "txtAmtC" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If

      If sender.name = "txtAmtD" Then
        .Text = ValidationList.FormatNumber(mycheckmask, True)
        Exit Sub
      End If

      ' Reached only by boxes not matched above, such as txtWages or the state and local amounts.
      .Text = ValidationList.FormatNumber(mycheckmask, False)
    End With
  End Sub

  ''' <summary>
  ''' Cross-checks the Social Security and Medicare boxes when focus leaves and fills in the
  ''' matching withholding box. The sender's text is first turned into a decimal, which is 0 when
  ''' the text is blank or non-numeric. That decimal is reformatted into str and compared with
  ''' limits from Vm. Any exception, such as a parse failure on an empty txtSSWages, is swallowed by
  ''' the empty Catch, and boxes already written keep their new text.
  ''' </summary>
  Private Sub AutoBox_Leave(sender As Object, e As EventArgs)
    Try
      Dim employeeIDAmtDec As Decimal
      Dim mycheckmask As String

      ' IsNumeric accepts grouped text such as "1,250.00", so input with commas still reaches the
      ' formatting branch.
      If String.IsNullOrWhiteSpace(sender.text) OrElse
         Not IsNumeric(sender.text) Then
        employeeIDAmtDec = 0
      Else
        mycheckmask = ValidationList.FormatNumber(sender.text.Replace(",", String.Empty), False)
        If Not String.IsNullOrWhiteSpace(mycheckmask) Then
          ' Formats the original text and then strips commas so CDec sees a plain number; for
          ' example, "1,250" yields 1250.
          employeeIDAmtDec = CDec(ValidationList.FormatNumber(sender.text, False).Replace(",", String.Empty))
        Else
          employeeIDAmtDec = 0
        End If
      End If
      mycheckmask = ValidationList.FormatNumber(sender.text.Replace(",", String.Empty), False)
      ' The whole cross-check is skipped when FormatNumber returns blank text for the sender.
      If Not String.IsNullOrWhiteSpace(mycheckmask) Then
        Dim fedValidatedAmount As String = ValidationList.FormatNumber(employeeIDAmtDec, False)
        Dim str As String = fedValidatedAmount
        If sender.name = "txtSSWages" Then
          If Not String.IsNullOrEmpty(sender.text) Then
            ' If Box 3 exceeds Vm.SocialWagesAmount, the user is warned and the box is clamped to
            ' that amount before withholding is derived, so txtSSTWH is computed from the clamped
            ' value.
            If Not String.IsNullOrWhiteSpace(str) AndAlso CDbl(str) > Vm.SocialWagesAmount Then
              MsgBox("The sum of Box 3 and Box 7 must not be greater than " & Vm.SocialWages, vbInformation, "Reminder")
              txtSSWages.Text = ValidationList.FormatNumber(Vm.SocialWagesAmount, False)
            End If
            ' Withholding is wages times Vm.SocialTaxPercent. For example, "12,000.00" is stripped
            ' to 12000, parsed, converted to Double, multiplied and formatted with False. Setting
            ' the text raises txtSSTWH's TextChanged handler but not its Leave handlers.
            txtSSTWH.Text = ValidationList.FormatNumber(Convert.ToDouble(Decimal.Parse(txtSSWages.Text.Replace(",", String.Empty))) * Vm.SocialTaxPercent, False)
          End If
        End If
        If sender.name = "txtSSTWH" Then
          ' A Box 4 entry above Vm.SocialTaxAmount is replaced by the value derived from
          ' txtSSWages; if txtSSWages is empty, the warning still shows but the entered amount
          ' stays.
          If Not String.IsNullOrEmpty(sender.text) _
            AndAlso Not String.IsNullOrWhiteSpace(str) AndAlso CDbl(str) > Vm.SocialTaxAmount Then
            MsgBox("Social Security Tax withheld (Box 4) cannot exceed " & Vm.SocialTax, vbInformation, "Reminder")
            If Not String.IsNullOrEmpty(txtSSWages.Text) Then
              txtSSTWH.Text = ValidationList.FormatNumber(Convert.ToDouble(Decimal.Parse(txtSSWages.Text.Replace(",", String.Empty))) * Vm.SocialTaxPercent, False)
            End If
          End If
        End If
        If sender.name = "txtMedicareWagesTips" Then
          If Not String.IsNullOrEmpty(sender.text) Then
            ' Medicare withholding is recomputed from this box on every leave with text,
            ' overwriting whatever was typed into txtMedicareTWH.
            txtMedicareTWH.Text = ValidationList.FormatNumber(Convert.ToDouble(Decimal.Parse(txtMedicareWagesTips.Text.Replace(",", String.Empty))) * Vm.MedicareTaxPercent, False)
          End If
        End If
        If sender.name = "txtSSTips" Then
          If Not String.IsNullOrEmpty(sender.text) Then
            ' Reads Box 3 from txtSSWages; an empty Box 3 makes Decimal.Parse throw, and the check
            ' ends silently in the Catch.
            Dim sstips2AmtDec As Decimal = CDec(ValidationList.FormatNumber(Decimal.Parse(txtSSWages.Text.Replace(",", String.Empty)), False))
            Dim sstipsAmtDec2 As Decimal = CDec(str)
            ' This check only warns. For example, Box 3 of 100 plus tips of 50 gives 150, and a
            ' message appears when 150 exceeds Vm.SocialWagesAmount, but neither box is changed.
            If Not String.IsNullOrWhiteSpace(str) AndAlso Convert.ToDouble(sstips2AmtDec + sstipsAmtDec2) > Vm.SocialWagesAmount Then
              MsgBox("The sum of Box 3 and Box 7 must not be greater than " & Vm.SocialWages, vbInformation, "Reminder")
            End If
          End If
        End If
      End If
    Catch
    End Try
  End Sub

  ''' <summary>
  ''' Attaches the shared handlers to each control. Every call adds another copy of each handler, so
  ''' it needs to run once per instance. Checkbox, combo-box and text edits route to common change
  ''' handlers, while Leave and KeyPress handle formatting and validation of the amount boxes.
  ''' </summary>
  Private Sub SetEventHandlers()
    AddHandler cbIsStatutoryEmployee.CheckedChanged, AddressOf CheckBox_CheckedChanged
    AddHandler cbIsThirdPartySickPay.CheckedChanged, AddressOf CheckBox_CheckedChanged
    AddHandler cbIsRetirementPlan.CheckedChanged, AddressOf CheckBox_CheckedChanged
    AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
    AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

    ' TFS-1033 Attach Change Events to Comboboxes.
    AddHandler cbbCodeA.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
    AddHandler cbbCodeB.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
    AddHandler cbbCodeC.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
    AddHandler cbbCodeD.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged

    ' Every entry box reports edits through TextBox_TextChanged, including free-text ones such as
    ' the control number and locality names.
    AddHandler txtControlNumber.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtWages.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtFedIncomeTWH.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtSSWages.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtSSTWH.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtMedicareWagesTips.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtMedicareTWH.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtSSTips.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtAllocatedTips.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtVerificationCode.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtDependentCareBenefits.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtNonqualifiedPlans.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtAmtA.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtAmtB.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtAmtC.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtAmtD.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherLine1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherAmt1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherLine2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherAmt2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherLine3.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtOtherAmt3.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateCode1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateCode2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateId1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateId2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateWages1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateWages2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateIncomeTax1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateIncomeTax2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalWages1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalWages2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalIncomeTax1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalIncomeTax2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalityName1.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtLocalityName2.TextChanged, AddressOf TextBox_TextChanged
    AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
    AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave
    ' Attached before AmtBox_Leave for the same four boxes, so on leave it runs first and sees the
    ' text as typed; AmtBox_Leave then reformats the sender.
    AddHandler txtSSWages.Leave, AddressOf AutoBox_Leave
    AddHandler txtSSTWH.Leave, AddressOf AutoBox_Leave
    AddHandler txtMedicareWagesTips.Leave, AddressOf AutoBox_Leave
    AddHandler txtSSTips.Leave, AddressOf AutoBox_Leave
    AddHandler txtWages.Leave, AddressOf AmtBox_Leave
    AddHandler txtFedIncomeTWH.Leave, AddressOf AmtBox_Leave
    AddHandler txtSSWages.Leave, AddressOf AmtBox_Leave
    AddHandler txtSSTWH.Leave, AddressOf AmtBox_Leave
    AddHandler txtMedicareWagesTips.Leave, AddressOf AmtBox_Leave
    AddHandler txtMedicareTWH.Leave, AddressOf AmtBox_Leave
    AddHandler txtSSTips.Leave, AddressOf AmtBox_Leave
    AddHandler txtAllocatedTips.Leave, AddressOf AmtBox_Leave
    AddHandler txtDependentCareBenefits.Leave, AddressOf AmtBox_Leave
    AddHandler txtNonqualifiedPlans.Leave, AddressOf AmtBox_Leave
    AddHandler txtAmtA.Leave, AddressOf AmtBox_Leave
    AddHandler txtAmtB.Leave, AddressOf AmtBox_Leave
    AddHandler txtAmtC.Leave, AddressOf AmtBox_Leave
    AddHandler txtAmtD.Leave, AddressOf AmtBox_Leave
    AddHandler txtOtherAmt1.Leave, AddressOf AmtBox_Leave
    AddHandler txtOtherAmt2.Leave, AddressOf AmtBox_Leave
    AddHandler txtOtherAmt3.Leave, AddressOf AmtBox_Leave
    AddHandler txtStateWages1.Leave, AddressOf AmtBox_Leave
    AddHandler txtStateWages2.Leave, AddressOf AmtBox_Leave
    AddHandler txtStateIncomeTax1.Leave, AddressOf AmtBox_Leave
    AddHandler txtStateIncomeTax2.Leave, AddressOf AmtBox_Leave
    AddHandler txtLocalWages1.Leave, AddressOf AmtBox_Leave
    AddHandler txtLocalWages2.Leave, AddressOf AmtBox_Leave
    AddHandler txtLocalIncomeTax1.Leave, AddressOf AmtBox_Leave
    AddHandler txtLocalIncomeTax2.Leave, AddressOf AmtBox_Leave
    ' Only amount boxes get AmtBox_KeyPress; the code, ID and name boxes have no keystroke
    ' handler.
    AddHandler txtWages.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtSSWages.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtSSTWH.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtMedicareWagesTips.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtFedIncomeTWH.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtSSWages.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtSSTWH.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtMedicareWagesTips.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtMedicareTWH.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtSSTips.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtAllocatedTips.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtDependentCareBenefits.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtNonqualifiedPlans.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtAmtA.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtAmtB.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtAmtC.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtAmtD.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtOtherAmt1.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtOtherAmt2.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtOtherAmt3.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtStateWages1.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtStateWages2.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtStateIncomeTax1.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtStateIncomeTax2.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtLocalWages1.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtLocalWages2.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtLocalIncomeTax1.KeyPress, AddressOf AmtBox_KeyPress
    AddHandler txtLocalIncomeTax2.KeyPress, AddressOf AmtBox_KeyPress
  End Sub

  ''' <summary>
  ''' Upper-cases the state code when focus leaves; for example, "ca" becomes "CA", and the changed
  ''' text raises TextBox_TextChanged for that box.
  ''' </summary>
  Private Sub StateBox_Leave(sender As Object, e As EventArgs)
    With CType(sender, TextBox)
      Dim mycheckmask As String
      mycheckmask = .Text
      .Text = UCase(mycheckmask)
    End With
  End Sub

End Class
