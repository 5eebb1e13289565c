' Simple row of a state code, state id, optional filer id and status.
Imports System

Public Class TempStateId
    Public Property Id As Long
    Public Property StateCode As String
    Public Property StateID As String
    Public Property FilerID As Nullable(Of Integer)
    Public Property Status As String

End Class
