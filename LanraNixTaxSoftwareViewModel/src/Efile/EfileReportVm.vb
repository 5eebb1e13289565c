Imports LanraNix.Utilities

''' <summary>The e-file report: the payers with e-filed forms of a type and their e-filed recipients, or the exported payers and recipients.</summary>
Public Class EfileReportVm
    Public ReadOnly Property ExportTitle As String = "Exported Payers/Recipients"

    Public Function GetFilterByFormType(formType As String) As DataTable
        Return Query(QueryBuilder.GetPayerByFormType(formType, 1))
    End Function

    Public Function GetEmployeeEfileByFilter(formType As String, filerId As String) As DataTable
        Dim table = Query(QueryBuilder.GetEmployeeEfileByFilter(formType, CInt(filerId)))
        For Each row As DataRow In table.Rows
            row("TIN") = EfileFormsVm.PlainTin(row("TIN").ToString())
        Next
        Return table
    End Function

    Public Function GetExportedPayerList() As DataTable
        Execute(QueryBuilder.CreateExportPayer)
        Return Query(QueryBuilder.GetExportedPayerList)
    End Function

    Public Function GetExportedRecipientList(payerId As String) As DataTable
        Return Query(QueryBuilder.GetExportedRecipientList(CInt(payerId)))
    End Function
End Class
