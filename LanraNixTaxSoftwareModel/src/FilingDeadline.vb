''' <summary>
''' Plain record with a Long Id; every other value, the filing entries included, is stored as
''' unvalidated text.
''' </summary>
Public Class FilingDeadline

    Public Property Id() As Long

    Public Property FormType() As String

    Public Property RecipientCopy() As String

    Public Property PaperFiling() As String

    Public Property ElectronicFiling() As String

    Public Property SoftwareVersion() As String

End Class
