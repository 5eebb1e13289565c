Imports System.Globalization

''' <summary>The amount boxes' parsing and formatting (a module: some screens call its members unqualified).</summary>
Public Module ValidationList

    ''' <summary>
    ''' The amount typed ("$1,234.50", "(12.5)" for a negative) as plain text ("-12.5"), for the
    ''' screens' text amount properties; "" when blank or no number.
    ''' </summary>
    Public Function CheckAmtField(text As String) As String
        Dim value = ParseAmount(text)
        Return If(value.HasValue, value.Value.ToString(CultureInfo.InvariantCulture), String.Empty)
    End Function

    Private Function ParseAmount(text As String) As Decimal?
        Dim value As Decimal
        Dim clean = If(text, String.Empty).Replace("$", "").Replace(",", "").Trim()
        Dim negative = clean.StartsWith("(") AndAlso clean.EndsWith(")")
        If negative Then clean = clean.Trim("("c, ")"c)
        If Not Decimal.TryParse(clean, NumberStyles.Number, CultureInfo.InvariantCulture, value) Then Return Nothing
        Return If(negative, -value, value)
    End Function

    ''' <summary>
    ''' The amount as "#,##0.00" ("-" before a negative); a negative turns positive unless
    ''' allowNegative; text that is no amount gives "".
    ''' </summary>
    Public Function FormatNumber(text As String, Optional allowNegative As Boolean = False) As String
        Dim value = ParseAmount(text)
        If Not value.HasValue Then Return String.Empty
        If Not allowNegative Then value = Math.Abs(value.Value)
        Return value.Value.ToString("#,##0.00", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>True when the text is an amount that fits a 1099-B box (12 digits before the point).</summary>
    Public Function IsValid1099BAmount(text As String) As Boolean
        Dim value = ParseAmount(text)
        Return value.HasValue AndAlso Math.Abs(value.Value) < 1000000000000D
    End Function
End Module
