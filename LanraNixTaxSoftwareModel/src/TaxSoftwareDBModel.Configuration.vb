Imports System.Data.Entity
Imports System.Data.Entity.Core.Common
Imports System.Data.SQLite
Imports System.Data.SQLite.EF6

''' <summary>
''' Found by Entity Framework in the contexts' assembly: the SQLite provider that the store model
''' names (System.Data.SQLite) and its EF6 provider services.
''' </summary>
Public Class TaxSoftwareDBModelConfiguration
    Inherits DbConfiguration

    Public Sub New()
        SetProviderFactory("System.Data.SQLite", SQLiteFactory.Instance)
        SetProviderServices("System.Data.SQLite", CType(SQLiteProviderFactory.Instance.GetService(GetType(DbProviderServices)), DbProviderServices))
        AddHandler SQLiteConnection.Changed, AddressOf BindLastRowsAffected
    End Sub

    ''' <summary>
    ''' The provider's INSERT and UPDATE commands call last_rows_affected(), which SQLite itself
    ''' lacks: each opened connection answers it with its own change count.
    ''' </summary>
    Private Shared Sub BindLastRowsAffected(sender As Object, e As ConnectionEventArgs)
        Dim connection = TryCast(sender, SQLiteConnection)
        If e.EventType = SQLiteConnectionEventType.Opened Then
            connection.BindFunction(New SQLiteFunctionAttribute("last_rows_affected", 0, FunctionType.Scalar),
                                    New SQLiteInvokeDelegate(Function(name, args) connection.Changes), Nothing)
        End If
    End Sub

End Class
