Public Module EnumMethods
    ''' <summary>
    ''' Drops the first two characters of the member name and upper-cases the rest, e.g.
    ''' _1099misc gives "099MISC". The name is the first one declared for the value, since ToString
    ''' may give any of a form's other spellings.
    ''' </summary>
    Public Function GetFormName(ByVal IrsForm As IrsFormType)
        Return GetType(IrsFormType).GetFields().First(Function(f) f.IsStatic AndAlso IrsForm.Equals(f.GetValue(Nothing))).Name.Substring(2).ToUpper
    End Function
End Module
