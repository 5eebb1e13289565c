''' <summary>
''' Holds state and local wage and tax amounts next to a matching set of corrected values for a
''' filer. Every amount and the corrected year are nullable, so Nothing marks a value that was not
''' supplied rather than zero.
''' </summary>
Public Class TempStateData
    Public Property StateCode As String
    Public Property StateId As String
    Public Property StateWages As Nullable(Of Decimal)
    Public Property StateTax As Nullable(Of Decimal)
    Public Property LocalWages As Nullable(Of Decimal)
    Public Property LocalTax As Nullable(Of Decimal)
    Public Property StateCodeCorrect As String
    Public Property StateIdCorrect As String
    Public Property StateWagesCorrected As Nullable(Of Decimal)
    Public Property StateTaxCorrected As Nullable(Of Decimal)
    Public Property LocalWagesCorrected As Nullable(Of Decimal)
    Public Property LocalTaxCorrected As Nullable(Of Decimal)
    Public Property FilerId As Long
    Public Property YearCorrected As Nullable(Of Long)

End Class
