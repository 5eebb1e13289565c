Imports System.Text.RegularExpressions

''' <summary>
''' The checks of the payer, recipient and e-file account screens. Each returns the messages of
''' what failed, keyed "what|control", and none when all is well.
''' </summary>
Public Class RecipientAndFilerValidator

    ''' <summary>The states whose 1099 filing the IRS passes on (Combined Federal/State Filing).</summary>
    Private Shared ReadOnly CombinedFilingStates As String() =
        {"AL", "AZ", "AR", "CA", "CO", "CT", "DE", "GA", "HI", "ID", "IN", "KS", "LA", "ME", "MD", "MA", "MI",
         "MN", "MS", "MO", "MT", "NE", "NJ", "NM", "NC", "ND", "OH", "OK", "SC", "WI"}

    ''' <summary>The states without a state income tax, which take no W-2 state filing.</summary>
    Private Shared ReadOnly NoIncomeTaxStates As String() = {"AK", "FL", "NV", "NH", "SD", "TN", "TX", "WA", "WY"}

    Public Function EmailValid(email As String) As Dictionary(Of String, String)
        Dim messages As New Dictionary(Of String, String)
        If Not String.IsNullOrWhiteSpace(email) AndAlso Not Regex.IsMatch(email.Trim(), "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then
            messages.Add("Validation email invalid|remail", "Please enter a valid E-mail.")
        End If
        Return messages
    End Function

    Public Function PasswordValid(password As String) As Dictionary(Of String, String)
        Dim messages As New Dictionary(Of String, String)
        ' A null password becomes "" for the length test, and 0 < 8 stops OrElse before
        ' password.Any is reached. "abc12345" passes; "abcdefgh" fails for want of a digit.
        If If(password, String.Empty).Length < 8 OrElse Not password.Any(AddressOf Char.IsLetter) OrElse Not password.Any(AddressOf Char.IsDigit) Then
            messages.Add("Validation password|rpassword", "The password must be at least 8 characters long and hold letters and digits.")
        End If
        Return messages
    End Function

    ''' <summary>The payer's required fields and TIN.</summary>
    Public Function PayerValid(vm As BaseBusinessEntityVm, entity As String) As Dictionary(Of String, String)
        ' Each check adds under its own key, and TaxIdValid adds at most one message, so
        ' Dictionary.Add never meets a duplicate key within one call.
        Dim messages As New Dictionary(Of String, String)
        Required(messages, vm.EntityName1, "Validation payer name|rname", "Please enter the Payer/Company name.")
        TaxIdValid(messages, vm, False)
        AddressValid(messages, vm)
        ' vm.Phone must not be Nothing here, or reading Number throws.
        Required(messages, vm.Phone.Number, "Validation payer phone|rphone", "Please enter the Payer/Company phone number.")
        Return messages
    End Function

    ''' <summary>
    ''' The recipient's required fields and TIN; a W-2, W-2C or ACA recipient ("w2", "w2c",
    ''' "ACA") is a person with an SSN.
    ''' </summary>
    Public Function RecipientValid(vm As BaseBusinessEntityVm, formType As String) As Dictionary(Of String, String)
        Dim messages As New Dictionary(Of String, String)
        ' The comparison is exact, so "W2" or "aca" does not count as a person's form.
        Dim person = formType = "w2" OrElse formType = "w2c" OrElse formType = "ACA"
        ' On other forms, first and last names are needed only when EntityName2 (the company name)
        ' is blank: a recipient with a company name may leave them empty.
        If person OrElse String.IsNullOrWhiteSpace(vm.EntityName2) Then
            Required(messages, vm.PersonNameFirst, "Validation recipient first name|rfirst", "Please enter the recipient's first name.")
            Required(messages, vm.PersonNameLast, "Validation recipient last name|rlast", "Please enter the recipient's last name.")
        End If
        ' A person given an EIN gets this message and may also get "Invalid EIN." from TaxIdValid,
        ' because the keys differ (rssn, rtin).
        If person AndAlso Not vm.IsTaxIdSsn Then
            messages.Add("Validation recipient ssn|rssn", "This recipient needs an SSN.")
        End If
        TaxIdValid(messages, vm, person)
        AddressValid(messages, vm)
        Return messages
    End Function

    ''' <summary>
    ''' Only an exact, upper-case code in CombinedFilingStates gives True: "OH" is True, while "oh",
    ''' "TX" and Nothing are False.
    ''' </summary>
    Public Function StateFilingDirect(stateCode As String) As Boolean
        Return CombinedFilingStates.Contains(stateCode)
    End Function

    ''' <summary>
    ''' The blank and no-income-tax tests short-circuit before the database is asked. "TX" is False
    ''' without a query; "OH" is True only if lkupStateOrProvince holds it as a US state.
    ''' </summary>
    Public Function StateFilingDirectForW2(stateCode As String) As Boolean
        Return Not String.IsNullOrWhiteSpace(stateCode) AndAlso Not NoIncomeTaxStates.Contains(stateCode) AndAlso
            Query("SELECT 1 FROM lkupStateOrProvince WHERE CountryCode = 'US' AND StateOrProvinceCode = @Code",
                  New Data.SQLite.SQLiteParameter("@Code", stateCode)).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Blank text counts as missing. Add throws if one dictionary gets the same key twice, so each
    ''' caller uses distinct keys.
    ''' </summary>
    Private Shared Sub Required(messages As Dictionary(Of String, String), value As String, key As String, message As String)
        If String.IsNullOrWhiteSpace(value) Then messages.Add(key, message)
    End Sub

    ''' <summary>
    ''' Either the missing message or the invalid one is added under the same key, never both. Only
    ''' the exact text "Applied For" skips the format check.
    ''' </summary>
    Private Shared Sub TaxIdValid(messages As Dictionary(Of String, String), vm As BaseBusinessEntityVm, isFormLink As Boolean)
        If String.IsNullOrWhiteSpace(vm.TaxId) Then
            messages.Add("Validation tax id|rtin", "Please enter the Tax Id.")
        ElseIf vm.TaxId <> "Applied For" AndAlso Not ValidationTaxId.IsValidTaxId(vm.TaxId, vm.IsTaxIdSsn, isFormLink) Then
            messages.Add("Validation tax id|rtin", If(vm.IsTaxIdSsn, "Invalid SSN.", "Invalid EIN."))
        End If
    End Sub

    ''' <summary>
    ''' vm.EntityAddress must not be Nothing. State and ZIP are required only when CountryCode is
    ''' exactly "US"; any other code, or a blank one, skips them.
    ''' </summary>
    Private Shared Sub AddressValid(messages As Dictionary(Of String, String), vm As BaseBusinessEntityVm)
        Dim address = vm.EntityAddress
        Required(messages, address.AddressLine1, "Validation address|raddress", "Please enter the address.")
        Required(messages, address.City, "Validation city|rcity", "Please enter the city.")
        Required(messages, address.CountryCode, "Validation country|rcountry", "Please select the country.")
        If address.CountryCode = "US" Then
            Required(messages, address.StateOrProvince, "Validation state|rstate", "Please select the state.")
            Required(messages, address.PostalCode, "Validation zip|rzip", "Please enter the ZIP code.")
        End If
    End Sub
End Class
