''' <summary>
''' Country lookup row holding a code, a name and a collection of its state or province rows.
''' </summary>
Public Class lkupCountry
    Public Sub New()
        ' Starts empty, so a new instance's collection can be added to at once.
        Me.lkupStateOrProvinces = New HashSet(Of lkupStateOrProvince)()
    End Sub

    Public Property Id As Integer
    Public Property Code As String
    Public Property Name As String
    Public Property IsDelete As String

    Public Overridable Property lkupStateOrProvinces As ICollection(Of lkupStateOrProvince)
End Class
