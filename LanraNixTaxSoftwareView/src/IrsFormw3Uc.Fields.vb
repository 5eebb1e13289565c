Partial Public Class IrsFormw3Uc

    ''' <summary>
    ''' The payer kind as loaded, and the key last pressed in a date or phone box (read by its
    ''' TextChanged handler).
    ''' </summary>
    Private _selectedKindOfPayer As String
    Private _changeCode As Integer

End Class
