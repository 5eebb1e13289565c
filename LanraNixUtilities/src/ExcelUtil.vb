''' <summary>
''' Puts the two letters of a Form 5498 code in their order, for codes typed either way round.
''' </summary>
Public Module ExcelUtil

    Private ReadOnly Box13cCodes As String() = {"PO", "FD", "EO", "SC"}
    Private ReadOnly Box14bCodes As String() = {"QR", "DD", "BA"}

    ''' <summary>Postponed or late contribution code (box 13c).</summary>
    Public Function ArrangeCode13Of5498(code As String) As String
        Return Arrange(code, Box13cCodes)
    End Function

    ''' <summary>Repayment code (box 14b).</summary>
    Public Function ArrangeCode14Of5498(code As String) As String
        Return Arrange(code, Box14bCodes)
    End Function

    Private Function Arrange(code As String, codes As String()) As String
        Dim upper As String = code.ToUpperInvariant()
        Dim reversed As String = StrReverse(upper)
        Return If(Not codes.Contains(upper) AndAlso codes.Contains(reversed), reversed, upper)
    End Function

End Module
