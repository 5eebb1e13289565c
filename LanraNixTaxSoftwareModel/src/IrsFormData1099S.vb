' Holds one proceeds-form record as plain auto-properties with no behaviour: link identifiers, a
' closing date, nullable amounts, three free-text description lines, and the same void,
' correction, print, e-file and completion flags as the other form-data classes.
Option Explicit On

Public Class IrsFormData1099S

#Region " Properties "

    Public Property Id As Long
    Public Property RecipientId As Long
    ''' <summary>
    ''' Nullable, unlike RecipientId, so a record may exist without this link.
    ''' </summary>
    Public Property IrsForm1096Id As Integer?
    Public Property RecipientIrsFormDataId As Integer?
    Public Property AccountNumber As String
    Public Property ClosingDate As DateTime?
    Public Property AmtGrossProceeds As Decimal?
    Public Property Description1 As String
    Public Property Description2 As String
    Public Property Description3 As String
    Public Property IsServices As Boolean
    Public Property IsForeigner As Boolean
    Public Property AmtRealEstateTax As Decimal?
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
