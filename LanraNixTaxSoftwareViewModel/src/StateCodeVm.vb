Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>The State IDs of a payer (StateCode rows) and the forms that print them.</summary>
Public Class StateCodeVm
    ''' <summary>The payer's Filer Id.</summary>
    Public Property Filerld As Integer
    Public Property StateCode As String
    Public Property StateId As String
    ''' <summary>The StateCode row Delete removes.</summary>
    Public Property SId As Integer

    ''' <summary>Id, state code and State ID of each of the payer's rows.</summary>
    Public Function GetStateTaxData() As DataTable
        Return Query("SELECT Id, StateCode, StateID FROM StateCode WHERE FilerID = @FilerId ORDER BY StateCode",
                     New SQLiteParameter("@FilerId", Filerld))
    End Function

    ''' <summary>The payer's row for the state, if any.</summary>
    Public Function GetStateByStateCode(stateCode As String, filerId As Integer) As DataTable
        Return Query("SELECT Id, StateCode, StateID, FilerID FROM StateCode WHERE StateCode = @StateCode AND FilerID = @FilerId",
                     New SQLiteParameter("@StateCode", stateCode), New SQLiteParameter("@FilerId", filerId))
    End Function

    ''' <summary>The payer's row for StateCode, if any.</summary>
    Public Function GetStateCode() As DataTable
        Return GetStateByStateCode(StateCode, Filerld)
    End Function

    Public Sub SaveStateCode()
        Execute("INSERT INTO StateCode (StateCode, StateID, FilerID) VALUES (@StateCode, @StateId, @FilerId)", Parameters())
    End Sub

    Public Sub UpdateStateCode()
        Execute("UPDATE StateCode SET StateID = @StateId WHERE StateCode = @StateCode AND FilerID = @FilerId", Parameters())
    End Sub

    Public Sub Delete()
        Execute("DELETE FROM StateCode WHERE Id = @Id", New SQLiteParameter("@Id", SId))
    End Sub

    ''' <summary>Puts each payer's State IDs on the forms filed for those states.</summary>
    Public Sub UpdateStateIdTaxForms()
        Execute(QueryBuilder.UpdateTaxTableWithStateId())
    End Sub

    Private Function Parameters() As SQLiteParameter()
        Return {New SQLiteParameter("@StateCode", StateCode), New SQLiteParameter("@StateId", StateId), New SQLiteParameter("@FilerId", Filerld)}
    End Function
End Class
