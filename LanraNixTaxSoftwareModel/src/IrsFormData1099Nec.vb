''' <summary>
''' Holds one 1099-NEC record as plain properties: nonemployee compensation, federal withholding, up
''' to two state entries, and the same status flags and recipient link as the 1099-MISC class,
''' without its other payment boxes. Nullable amounts keep an empty box apart from a zero.
''' </summary>
Public Class IrsFormData1099Nec
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property IrsForm1096Id() As Nullable(Of Long)
    Public Property RecipientIrsFormDataId() As Nullable(Of Integer)
    Public Property AccountNumber() As String
    Public Property IsFATCA() As Boolean
    Public Property IsSecondTaxIdNoted() As Boolean
    Public Property AmtNonECompensation() As Nullable(Of Decimal)
    Public Property AmtFederalIncomeTaxWithheld() As Nullable(Of Decimal)
    ''' <summary>
    ''' Fields ending in 01 or 1 describe the first state and those ending in 02 or 2 the second, so
    ''' each slot's five fields belong together.
    ''' </summary>
    Public Property AmtTaxWithheldState01() As Nullable(Of Decimal)
    Public Property AmtTaxWithheldState02() As Nullable(Of Decimal)
    Public Property StateCode01() As String
    Public Property StateCode02() As String
    Public Property PayerStateCode01() As String
    Public Property PayerStateCode02() As String
    Public Property IsStateFiling1() As Boolean
    Public Property IsStateFiling2() As Boolean
    Public Property AmtIncomeState01() As Nullable(Of Decimal)
    Public Property AmtIncomeState02() As Nullable(Of Decimal)
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
    Public Overridable Property Recipient() As Recipient
End Class
