''' <summary>
''' Insured is the Recipient
''' </summary>
Public Class IrsFormData1099Ltc

    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Integer?
    Public Property IrsForm1096Id As Integer?
    Public Property AccountNumber As String
    Public Property IsQualifiedContract As Boolean
    Public Property AmtGrossBenefits As Decimal?
    Public Property AmtDeathBenefits As Decimal?
    ''' <summary>
    ''' These two flags are independent Booleans, and nothing here stops both being set or both
    ''' cleared.
    ''' </summary>
    Public Property IsPerDiem As Boolean
    Public Property IsReimbursed As Boolean
    'Recipient.TaxId aka InsuredTaxId (SSN or EIN)
    Public Property InsuredTaxId As String 'This prolly a duplicate
    'Recipient.Name1 aka InsuredName1 (First name)
    Public Property InsuredName1 As String 'This prolly a duplicate
    'Recipient.Name2 aka InsuredName2 (Last name)
    Public Property InsuredName2 As String 'This prolly a duplicate
    'Recipient.Address1 aka InsuredAddress1
    Public Property InsuredAddress1 As String 'This prolly a duplicate
    ''' <summary>
    ''' Insured fields are stored apart from Recipient, so editing Recipient leaves them unchanged.
    ''' Keep both in step.
    ''' </summary>
    Public Property InsuredCity As String 'This prolly a duplicate
    Public Property InsuredState As String 'This prolly a duplicate
    Public Property InsuredZip As String 'This prolly a duplicate
    Public Property InsuredProvince As String 'This prolly a duplicate
    Public Property InsuredPostal As String 'This prolly a duplicate
    Public Property InsuredCountry As String 'This prolly a duplicate

    Public Property IsChronically As Boolean
    Public Property IsTerminally As Boolean
    ''' <summary>
    ''' Nothing when no certification date is entered.
    ''' </summary>
    Public Property DateCertified As Date?
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean

    ''' <summary>
    ''' Overridable so Entity Framework can lazy-load the recipient through a proxy. RecipientId is
    ''' its foreign key.
    ''' </summary>
    Public Overridable Property Recipient As Recipient
End Class
