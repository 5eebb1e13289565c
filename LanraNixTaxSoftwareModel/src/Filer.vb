''' <summary>
''' Ties a filer to a BusinessEntity through FilerEntityId and the BusinessEntity property, and
''' gathers the forms, recipients and error rows linked to it. The constructor fills every
''' collection with an empty hash set, so a new filer can take children at once.
''' </summary>
Public Class Filer
    Public Sub New()
        ErrorExcels = New HashSet(Of ErrorExcel)
        ' Kept apart from ErrorExcels, so the two sets of error rows fill and change
        ' independently.
        ErrorExcels1 = New HashSet(Of ErrorExcel)
        Me.IrsFormData1096 = New HashSet(Of IrsFormData1096)
        Me.IrsFormDataW3 = New HashSet(Of IrsFormDataW3)
        Recipients = New HashSet(Of Recipient)
        TempRecipients = New HashSet(Of TempRecipient)
    End Sub

    Public Property Id As Long
    Public Property FilerEntityId As Long

    Public Overridable Property BusinessEntity As BusinessEntity
    Public Overridable Property ErrorExcels As ICollection(Of ErrorExcel)
    Public Overridable Property ErrorExcels1 As ICollection(Of ErrorExcel)
    Public Overridable Property IrsFormData1096 As ICollection(Of IrsFormData1096)
    Public Overridable Property IrsFormDataW3 As ICollection(Of IrsFormDataW3)
    Public Overridable Property Recipients As ICollection(Of Recipient)
    Public Overridable Property TempRecipients As ICollection(Of TempRecipient)

End Class
