' Carries one record of winnings, withholding, wager details, state and local figures, and status
' flags, and computes nothing itself. It links to a recipient through both the RecipientId key and
' the Recipient reference. Nullable amounts and dates let a field stay unset rather than read as
' zero.
Imports System.ComponentModel.DataAnnotations.Schema

Public Class IrsFormDataW2g
    Public Property Id As Long
    Public Property RecipientId As Long
    ''' <summary>
    ''' Id and RecipientId are Long, but these two links are Integer?, so any value stored here must
    ''' fit 32 bits or be Nothing.
    ''' </summary>
    Public Property RecipientIrsFormDataId As Integer?
    Public Property IrsForm1096Id As Integer?
    Public Property AmtReportWinnings As Decimal?
    Public Property DateWon As Date?
    Public Property WagerType As String
    Public Property AmtFederalTax As Decimal?
    Public Property TransactionName As String
    Public Property RaceName As String
    Public Property AmtWagerWinnings As Decimal?
    Public Property CashierNumber As String
    Public Property WindowNumber As String
    Public Property FirstId As String
    Public Property SecondId As String
    Public Property StateName As String
    Public Property StateId As String
    Public Property StateWinnings As Decimal?
    Public Property StateTaxWithheld As Decimal?
    Public Property LocalWinnings As Decimal?
    Public Property LocalTaxWithheld As Decimal?
    Public Property LocalName As String
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient() As Recipient
End Class
