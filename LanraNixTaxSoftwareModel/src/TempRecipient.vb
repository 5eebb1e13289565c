' Ties a recipient entity to a filer by id, with overridable references to both objects.
Imports System

Public Class TempRecipient
    Public Property Id As Long
    Public Property RecipientEntityId As Long
    Public Property FilerId As Long
    Public Property FilerRecipientNumber As String

    Public Overridable Property BusinessEntity As BusinessEntity
    Public Overridable Property Filer As Filer

End Class
