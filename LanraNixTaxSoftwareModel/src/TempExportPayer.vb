' Flat row of two Long ids, a P-prefixed FIN and name, and an R-prefixed FIN with two names.
Imports System

Public Class TempExportPayer
    Public Property PId As Long
    Public Property Id As Long
    Public Property PFIN As String
    Public Property PName As String
    Public Property RFIN As String
    Public Property RName1 As String
    Public Property RName2 As String

End Class
