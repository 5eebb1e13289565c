''' <summary>
''' Holds the data for one W-2c correction form. Most boxes appear as a pair of properties: one
''' holds the value first reported and the other holds the corrected value. The class has no
''' behavior of its own, so other code fills and reads these properties. The Recipient property ties
''' the record to its recipient, alongside the RecipientId key. Amounts are nullable Decimals, so an
''' empty box stays distinct from zero, while checkbox flags are plain Booleans that default to
''' False.
''' </summary>
Public Class IrsFormDataW2c
    Public Property Id As Int64
    Public Property RecipientId As Int64
    ''' <summary>
    ''' Unlike the two Int64 keys above, this is nullable, so the link may be left unset; a new
    ''' object holds Nothing here.
    ''' </summary>
    Public Property RecipientIrsFormDataId As Integer?


    ''' <summary>
    ''' As a non-nullable Integer, this reads 0 until it is assigned.
    ''' </summary>
    Public Property YearCorrected As Integer
    Public Property IsCorrectedNameOrSSN As Boolean
    Public Property ReportedSSN As String
    Public Property ReportedName As String
    ''' <summary>
    ''' From here on, each amount is a Reported/Correct pair of Decimal?. Nothing means the box is
    ''' blank, which differs from an entered 0.
    ''' </summary>
    Public Property WagesReported As Decimal?
    Public Property WagesCorrect As Decimal?
    Public Property FederalTaxReported As Decimal?
    Public Property FederalTaxCorrect As Decimal?
    Public Property SSwagesReported As Decimal?
    Public Property SSwagesCorrect As Decimal?
    Public Property SStaxReported As Decimal?
    Public Property SStaxCorrect As Decimal?
    Public Property MedicareWagesReported As Decimal?
    Public Property MedicareWagesCorrect As Decimal?
    Public Property MedicareTaxReported As Decimal?
    Public Property MedicareTaxCorrect As Decimal?
    Public Property SStipsReported As Decimal?
    Public Property SStipsCorrect As Decimal?
    Public Property AllocatedTipsReported As Decimal?
    Public Property AllocatedTipsCorrect As Decimal?

    Public Property DependentCareReported As Decimal?
    Public Property DependentCareCorrect As Decimal?
    Public Property NonqualifiedPlansReported As Decimal?
    Public Property NonqualifiedPlansCorrect As Decimal?
    ''' <summary>
    ''' Slots A to D each pair a code string with an amount below and a year string further down. A
    ''' slot's code, amount and year are separate properties, and nothing here checks that they
    ''' agree.
    ''' </summary>
    Public Property ReportedCodeA As String
    Public Property CorrectCodeA As String
    Public Property ReportedCodeB As String
    Public Property CorrectCodeB As String
    Public Property ReportedCodeC As String
    Public Property CorrectCodeC As String
    Public Property ReportedCodeD As String
    Public Property CorrectCodeD As String
    Public Property ReportedAmtA As Decimal?
    Public Property CorrectAmtA As Decimal?
    Public Property ReportedAmtB As Decimal?
    Public Property CorrectAmtB As Decimal?
    Public Property ReportedAmtC As Decimal?
    Public Property CorrectAmtC As Decimal?
    Public Property ReportedAmtD As Decimal?
    Public Property CorrectAmtD As Decimal?

    Public Property ReportedCodeAyear As String
    Public Property CorrectCodeAyear As String
    Public Property ReportedCodeBYear As String
    Public Property CorrectCodeBYear As String
    Public Property ReportedCodeCYear As String
    Public Property CorrectCodeCYear As String
    Public Property ReportedCodeDYear As String
    Public Property CorrectCodeDYear As String

    ''' <summary>
    ''' These checkbox pairs are non-nullable, so an unset box reads False in both the reported and
    ''' the correct column.
    ''' </summary>
    Public Property IsStatutoryEmployeeReported As Boolean
    Public Property IsStatutoryEmployeeCorrect As Boolean
    Public Property IsRetirementPlanReported As Boolean
    Public Property IsRetirementPlanCorrect As Boolean
    Public Property IsThirdPartySickPayReported As Boolean
    Public Property IsThirdPartySickPayCorrect As Boolean
    ''' <summary>
    ''' There are three free-text Other lines, each with its own reported and correct text and
    ''' amount.
    ''' </summary>
    Public Property OtherLine1Reported As String
    Public Property OtherAmt1Reported As Decimal?
    Public Property OtherLine1Correct As String
    Public Property OtherAmt1Correct As Decimal?
    Public Property OtherLine2Reported As String
    Public Property OtherAmt2Reported As Decimal?
    Public Property OtherLine2Correct As String
    Public Property OtherAmt2Correct As Decimal?
    Public Property OtherLine3Reported As String
    Public Property OtherAmt3Reported As Decimal?
    Public Property OtherLine3Correct As String
    Public Property OtherAmt3Correct As Decimal?

    ''' <summary>
    ''' This is the first state and locality block; the block below repeats the same fourteen
    ''' properties with the suffix 2.
    ''' </summary>
    Public Property StateCode1Reported As String
    Public Property StateCode1Correct As String
    Public Property StateId1Reported As String
    Public Property StateId1Correct As String
    Public Property AmtStateWages1Reported As Decimal?
    Public Property AmtStateWages1Correct As Decimal?
    Public Property AmtStateTax1Reported As Decimal?
    Public Property AmtStateTax1Correct As Decimal?
    Public Property AmtLocalWages1Reported As Decimal?
    Public Property AmtLocalWages1Correct As Decimal?
    Public Property AmtLocalTax1Reported As Decimal?
    Public Property AmtLocalTax1Correct As Decimal?
    Public Property LocalityName1Reported As String
    Public Property LocalityName1Correct As String

    Public Property StateCode2Reported As String
    Public Property StateCode2Correct As String
    Public Property StateId2Reported As String
    Public Property StateId2Correct As String
    Public Property AmtStateWages2Reported As Decimal?
    Public Property AmtStateWages2Correct As Decimal?
    Public Property AmtStateTax2Reported As Decimal?
    Public Property AmtStateTax2Correct As Decimal?
    Public Property AmtLocalWages2Reported As Decimal?
    Public Property AmtLocalWages2Correct As Decimal?
    Public Property AmtLocalTax2Reported As Decimal?
    Public Property AmtLocalTax2Correct As Decimal?
    Public Property LocalityName2Reported As String
    Public Property LocalityName2Correct As String

    ''' <summary>
    ''' These are status flags, and each starts False on a new object.
    ''' </summary>
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsFinished As Boolean
    Public Property IsEFile As Boolean

    ''' <summary>
    ''' Declared Overridable so a derived class can override it; RecipientId holds the matching key
    ''' as a plain value.
    ''' </summary>
    Public Overridable Property Recipient As Recipient

    ''' <summary>
    ''' Corrected identity, split into SSN and separate name parts, unlike the single ReportedSSN
    ''' and ReportedName strings.
    ''' </summary>
    Public Property Corr_SSN As String
    Public Property Corr_FirstName As String
    Public Property Corr_MI As String
    Public Property Corr_LastName As String
    Public Property Corr_Suffix As String

    ''' <summary>
    ''' The address carries a country code as well as a state-or-province field, all held as free
    ''' strings with no format enforced here.
    ''' </summary>
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property AddressCity As String
    Public Property AddressStateOrProvince As String
    Public Property AddressCountryCode As String
    Public Property AddressPostalCode As String
End Class
