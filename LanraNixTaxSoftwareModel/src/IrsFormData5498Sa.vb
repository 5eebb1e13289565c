''' <summary>
''' Holds one recipient's Form 5498-SA record for a tax year as plain properties with no logic of
''' its own. Five nullable amounts keep empty boxes apart from zero, and RecipientId pairs with the
''' Recipient reference. IsHSA, IsArcherMSA and IsMaMSA are separate booleans, so nothing here stops
''' more than one, or none, from being set. The same holds for IsVoid and IsCorrected.
''' </summary>
Public Class IrsFormData5498Sa

#Region "Simple Properties"
    Public Property Id As Long
    Public Property RecipientId As Long

    ''' <summary>
    ''' This field points to the recipient irs form that was created before this form. 
    ''' </summary>
    Public Property RecipientIrsFormDataId As Nullable(Of Int32)
#Region "IrsForm1096"
    Public Property IrsForm1096Id As Nullable(Of Int32)
#End Region
    Public Property AccountNumber As String
    Public Property AmtTotalContributions As Nullable(Of Decimal)
    Public Property AmtContributionCurrentYear As Nullable(Of Decimal)
    Public Property AmtContributionNextYear As Nullable(Of Decimal)
    Public Property AmtRollover As Nullable(Of Decimal)
    Public Property AmtFairMarket As Nullable(Of Decimal)
    Public Property IsHSA As Boolean
    Public Property IsArcherMSA As Boolean
    Public Property IsMaMSA As Boolean
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean

    Public Property TaxYear As Integer

    Public Property IsPrinted As Boolean

    Public Property ClientId As String

    Public Property IsEFile As Boolean

#End Region

    Public Property IsFinished As Boolean

    Public Overridable Property Recipient As Recipient

End Class
