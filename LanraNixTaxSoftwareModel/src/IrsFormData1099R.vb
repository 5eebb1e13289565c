' Holds one distribution-form record as plain auto-properties with no behaviour: link identifiers,
' nullable amounts and percentages, two numbered state and two numbered local withholding slots,
' and flags for voiding, correction, printing, e-filing and completion. Callers read and set the
' properties directly and in any order.
Option Explicit On

Public Class IrsFormData1099R

#Region " Properties "

    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property IrsForm1096Id As Integer?
    Public Property RecipientIrsFormDataId As Integer?
    Public Property AccountNumber As String
    Public Property IsFATCA As Boolean
    Public Property PaymentDate As DateTime?
    ''' <summary>
    ''' Decimal? lets Nothing mean "not entered," which stays distinct from an entered zero. The
    ''' same holds for every other nullable amount here.
    ''' </summary>
    Public Property AmtGrossDistribution As Decimal?
    Public Property AmtTaxable As Decimal?
    Public Property IsNotDetermined As Boolean
    Public Property IsTotalDistribution As Boolean
    Public Property AmtCapitalGain As Decimal?
    Public Property AmtFederalTax As Decimal?
    Public Property AmtInsurance As Decimal?
    Public Property AmtSecurities As Decimal?
    Public Property DistributionCode As String
    Public Property IsIRASEPSIMPLE As Boolean
    Public Property AmtOther As Decimal?
    Public Property PercentOther As Integer?
    Public Property YourPercentage As Integer?
    Public Property AmtTotalContribution As Decimal?
    Public Property AmtToIRR As Decimal?
    Public Property FirstYearOfRoth As Integer?
    ''' <summary>
    ''' Fields ending in 1 form one state entry and those ending in 2 form a second. Nothing here
    ''' requires a slot's fields to be filled together.
    ''' </summary>
    Public Property StateTaxWithheld1 As Decimal?
    Public Property StateTaxWithheld2 As Decimal?
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateDistribution1 As Decimal?
    Public Property StateDistribution2 As Decimal?
    Public Property LocalTaxWithheld1 As Decimal?
    Public Property LocalTaxWithheld2 As Decimal?
    Public Property Local1 As String
    Public Property Local2 As String
    Public Property LocalDistribution1 As Decimal?
    Public Property LocalDistribution2 As Decimal?

    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String

    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean


#End Region

#Region " Navigation Properties "

    ''' <summary>
    ''' Overridable, so a derived type can replace it. This class does not keep it in step with
    ''' RecipientId.
    ''' </summary>
    Public Overridable Property Recipient As Recipient

#End Region

End Class
