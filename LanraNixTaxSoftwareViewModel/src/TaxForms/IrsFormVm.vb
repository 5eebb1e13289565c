''' <summary>What the tax forms share with no data behind it: the length of an amount box.</summary>
Public MustInherit Class IrsFormVm
    Inherits BaseVm

    ''' <summary>The longest amount a DECIMAL(13, 2) column holds, formatted: 99,999,999,999.99.</summary>
    Public Const MaxLength As Integer = 17

End Class
