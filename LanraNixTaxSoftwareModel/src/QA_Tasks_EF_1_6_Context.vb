' Entity Framework context exposing product keys, settings and state codes as queryable,
' change-tracked sets.
Imports System.Data.Entity

Partial Public Class QA_Tasks_EF_1_6_Context
   Inherits DbContext

    Public Sub New()
        ' The "Name=" form makes EF look up this connection string in the application
        ' configuration.
        MyBase.New("Name=QA_Tasks_EF_1_6_Context")
    End Sub

    Public Overridable Property SoftwareProductKeys() As DbSet(Of SoftwareProductKey)
    Public Overridable Property Settings() As DbSet(Of Setting)
   Public Overridable Property StateCodes() As DbSet(Of StateCode)

End Class
