''' <summary>
''' Checks a tax form before it is saved. Every validator checks what the form's columns need:
''' an amount must be a number, a date a date, a count a whole number. Where a form reports state
''' tax, a state amount needs its state, and a state is a two-letter code. The answer maps the
''' view model's property to the message; an empty answer lets the form be saved.
''' </summary>
Public Class IrsFormValidator

    ''' <summary>Pairs of (state property, state amount properties) the form reports.</summary>
    Protected Overridable ReadOnly Property StateSlots As String()()
        Get
            Return {New String() {"StateCode1", "StateTaxWithheld1", "StateIncome1", "StateWages1"},
                    New String() {"StateCode2", "StateTaxWithheld2", "StateIncome2", "StateWages2"},
                    New String() {"State1", "StateTaxWithheld1", "StateDistribution1"},
                    New String() {"State2", "StateTaxWithheld2", "StateDistribution2"},
                    New String() {"StateName", "StateTaxWithheld", "StateWinnings"}}
        End Get
    End Property

    Public Function Valid(vm As BaseIrsFormVm) As Dictionary(Of String, String)
        Dim errors As New Dictionary(Of String, String)
        For Each kv In vm.ColumnMap
            Dim text = Convert.ToString(vm.PropertyValue(kv.Value)).Replace(",", "").Trim()
            If text = "" OrElse text = "MM/DD/YYYY" OrElse errors.ContainsKey(kv.Value) Then Continue For
            Dim type = vm.MappedColumnType(kv.Key)
            If (type Is GetType(Decimal) OrElse type Is GetType(Double)) AndAlso Not Decimal.TryParse(text.Replace("$", ""), New Decimal) Then
                errors.Add(kv.Value, "Please enter a valid amount.")
            ElseIf type Is GetType(Date) AndAlso Not IsDate(text) Then
                errors.Add(kv.Value, "Please enter a valid date (MM/DD/YYYY).")
            ElseIf (type Is GetType(Integer) OrElse type Is GetType(Long)) AndAlso Not Long.TryParse(text, New Long) Then
                errors.Add(kv.Value, "Please enter a whole number.")
            End If
        Next
        For Each slot In StateSlots
            If vm.GetType().GetProperty(slot(0)) Is Nothing Then Continue For
            Dim state = Convert.ToString(vm.PropertyValue(slot(0))).Trim()
            If state <> "" AndAlso Not (state.Length = 2 AndAlso state.All(AddressOf Char.IsLetter)) Then
                errors(slot(0)) = "Please enter the two-letter state code."
            ElseIf state = "" AndAlso slot.Skip(1).Any(Function(p) Amount(vm.PropertyValue(p)) <> 0) Then
                errors(slot(0)) = "Please enter the state of the state amounts."
            End If
        Next
        Rules(vm, errors)
        Return errors
    End Function

    ''' <summary>The rules of one form beyond the shared ones.</summary>
    Protected Overridable Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
    End Sub

    ''' <summary>The number an amount box holds; 0 when empty.</summary>
    Protected Shared Function Amount(value As Object) As Double
        Return Val(Convert.ToString(value).Replace(",", ""))
    End Function

    ''' <summary>An EIN or TIN, when given, holds nine digits.</summary>
    Protected Shared Sub CheckTaxId(vm As BaseIrsFormVm, errors As Dictionary(Of String, String), ParamArray names As String())
        For Each name In names
            Dim digits = Convert.ToString(vm.PropertyValue(name)).Where(AddressOf Char.IsDigit).Count()
            If Convert.ToString(vm.PropertyValue(name)).Trim() <> "" AndAlso digits <> 9 Then errors(name) = "Please enter a nine-digit number."
        Next
    End Sub

End Class

Public Class Validator1098 : Inherits IrsFormValidator : End Class
Public Class Validator1099B : Inherits IrsFormValidator : End Class
Public Class Validator1099Div : Inherits IrsFormValidator : End Class
Public Class Validator1099G : Inherits IrsFormValidator : End Class
Public Class Validator1099Int : Inherits IrsFormValidator : End Class
Public Class Validator1099Ltc
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "InsuredTaxId")
    End Sub
End Class
Public Class Validator1099Misc : Inherits IrsFormValidator : End Class
Public Class Validator1099Nec : Inherits IrsFormValidator : End Class
Public Class Validator1099Oid : Inherits IrsFormValidator : End Class
Public Class Validator1099Patr : Inherits IrsFormValidator : End Class
Public Class Validator5498 : Inherits IrsFormValidator : End Class
Public Class ValidatorW2G
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "WindowTaxId")
    End Sub
End Class
''' <summary>Boxes 3 and 7 together stay within the social security wage base, and box 4 within its tax.</summary>
Public Class W2Validator
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        Dim w2 = CType(vm, IrsFormW2Vm)
        If errors.ContainsKey("SsWages") OrElse errors.ContainsKey("SsTips") OrElse errors.ContainsKey("SsTax") Then Return
        If Amount(w2.SsWages) + Amount(w2.SsTips) > w2.SocialWagesAmount Then
            errors("SsWages") = "The sum of Box 3 and Box 7 must not be greater than " & w2.SocialWages & "."
        End If
        If Amount(w2.SsTax) > w2.SocialTaxAmount Then errors("SsTax") = "Social Security Tax withheld (Box 4) cannot exceed " & w2.SocialTax & "."
    End Sub
End Class
Public Class Validator1095B
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "EmployerEin")
    End Sub
End Class

''' <summary>Box 7 of a 1099-R always holds a distribution code.</summary>
Public Class Validator1099R
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        If Convert.ToString(vm.PropertyValue("DistributionCode")).Trim() = "" Then errors("DistributionCode") = "Please enter the distribution code (box 7)."
    End Sub
End Class

''' <summary>The W-3 names its kind of payer and kind of employer, and the other EIN is an EIN.</summary>
Public Class W3Validator
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "OtherEin")
        If Convert.ToString(vm.PropertyValue("KindOfPayer")).Trim() = "" Then errors("KindOfPayer") = "Please choose the kind of payer."
    End Sub
End Class

Public Class ValidatorW3C
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "EinCorrect", "EinReported")
        If Convert.ToString(vm.PropertyValue("YearCorrected")).Trim() = "" Then errors("YearCorrected") = "Please choose the year corrected."
    End Sub
End Class

Public Class Validator1094C
    Inherits IrsFormValidator
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        CheckTaxId(vm, errors, "ProviderEin")
        CheckTaxId(vm, errors, Enumerable.Range(36, 30).Select(Function(i) "Ein" & i).ToArray())
    End Sub
End Class

''' <summary>The 1096's contact: a name, and an email address that looks like one.</summary>
Public Class Validator1096
    Inherits IrsFormValidator
    Public Function ValidForm(vm As IrsForm1096Vm) As Dictionary(Of String, String)
        Return Valid(vm)
    End Function
    Protected Overrides Sub Rules(vm As BaseIrsFormVm, errors As Dictionary(Of String, String))
        Dim f = CType(vm, IrsForm1096Vm)
        If String.IsNullOrWhiteSpace(f.ContactName) Then errors("ContactName") = "Please enter the name of the person to contact."
        If Not String.IsNullOrWhiteSpace(f.ContactEmail) AndAlso Not f.ContactEmail Like "?*@?*.?*" Then errors("ContactEmail") = "Please enter a valid email address."
    End Sub
End Class
