Public Module EnumMethods
    ''' <summary>
    ''' Drops the first two characters of the member name and upper-cases the rest, e.g.
    ''' _1099misc gives "099MISC".
    ''' </summary>
    Public Function GetFormName(ByVal IrsForm As IrsFormType)
        Return IrsForm.ToString.Substring(2).ToUpper
    End Function
End Module
