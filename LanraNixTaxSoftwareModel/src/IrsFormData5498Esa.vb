''' <summary>
''' Holds one recipient's Form 5498-ESA record for a tax year as plain properties with no logic of
''' its own. RecipientId and the Recipient reference name the same recipient, and the nullable IDs
''' link to an earlier recipient form and a 1096. Nullable amounts keep an empty box apart from
''' zero.
''' </summary>
Public Class IrsFormData5498Esa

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
    Public Property AmtESA As Nullable(Of Decimal)
    Public Property AmtRollover As Nullable(Of Decimal)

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
