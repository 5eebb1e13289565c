' Holds one distribution-form record as plain auto-properties with no behaviour: link identifiers,
' nullable amounts, a distribution code, three account-type flags and the shared void, correction,
' print, e-file and completion flags.
Option Explicit On

Public Class IrsFormData1099Sa

#Region " Properties "

    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Integer?
    Public Property IrsForm1096Id As Integer?
    Public Property AccountNumber As String

    Public Property AmtGrossDistribution As Decimal?
    Public Property AmtEarnings As Decimal?
    Public Property DistributionCode As String
    Public Property AmtFairMaket As Decimal?

    ''' <summary>
    ''' These three flags are independent Booleans, so nothing here stops more than one of them
    ''' being True at once.
    ''' </summary>
    Public Property IsHSA As Boolean
    Public Property IsArcherHSA As Boolean
    Public Property IsMaHSA As Boolean

    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String

    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean


#End Region

#Region " Navigation Properties "

    Public Overridable Property Recipient As Recipient

#End Region

End Class
