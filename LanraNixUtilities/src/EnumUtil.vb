Imports System.ComponentModel

''' <summary>
''' Display texts of enum members, taken from their DescriptionAttribute (the member name when
''' there is none).
''' </summary>
Public Module EnumUtil

    Public Function GetEnumDescription(value As [Enum]) As String
        Dim field = value.GetType().GetField(value.ToString())
        If field Is Nothing Then Return value.ToString()
        Dim attr = CType(Attribute.GetCustomAttribute(field, GetType(DescriptionAttribute)), DescriptionAttribute)
        Return If(attr Is Nothing, value.ToString(), attr.Description)
    End Function

    ''' <summary>
    ''' One entry a value (aliases share their value's entry), in declaration order: Key is the member, Value its description, so a
    ''' combo box binds DisplayMember "Value" and ValueMember "Key".
    ''' </summary>
    Public Function GetListEnumDescriptions(Of T As Structure)() As List(Of KeyValuePair(Of T, String))
        Return [Enum].GetValues(GetType(T)).Cast(Of T)().Distinct().
            Select(Function(v) New KeyValuePair(Of T, String)(v, GetEnumDescription(CType(CObj(v), [Enum])))).ToList()
    End Function

End Module
