Imports System.Configuration
Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>
''' The Import Error List: the rows the Excel import rejected (ErrorExcel, shown through
''' vwExcelErrors), by payer and form type; the TINs are shown decrypted.
''' </summary>
Public Class ExcelErrorVm
    Inherits BaseVm

    Private ReadOnly _mdiHostVm As MdiHostVm

    Public Sub New(mdiHostVm As MdiHostVm)
        _mdiHostVm = mdiHostVm
    End Sub

    ''' <summary>The payers that have rejected rows: Id, and FilerAndErrCount as "name (count)".</summary>
    Public Function GetFilerAndErrCount() As DataTable
        Return Query("SELECT f.Id, be.EntityName1 || ' (' || COUNT(e.Id) || ')' AS FilerAndErrCount FROM ErrorExcel e " &
                     "INNER JOIN Filer f ON e.FilerId = f.Id INNER JOIN BusinessEntity be ON f.FilerEntityId = be.Id GROUP BY f.Id, be.EntityName1 ORDER BY be.EntityName1")
    End Function

    ''' <summary>The form types (FileType) of the payer's rejected rows.</summary>
    Public Function GetFormTypes(payerId As Object) As DataTable
        Return Query("SELECT DISTINCT FileType FROM ErrorExcel WHERE FilerId = @FilerId ORDER BY FileType", New SQLiteParameter("@FilerId", Id(payerId)))
    End Function

    ''' <summary>The payer's rejected rows of one form type.</summary>
    Public Function GetErrorList(payerId As Object, fileType As Object) As DataTable
        Dim list = Query("SELECT * FROM vwExcelErrors WHERE Id IN (SELECT Id FROM ErrorExcel WHERE FilerId = @FilerId) AND FileType = @FileType ORDER BY Id",
                         New SQLiteParameter("@FilerId", Id(payerId)), New SQLiteParameter("@FileType", If(fileType, "").ToString()))
        For Each row As DataRow In list.Rows
            For Each column In {"FEDERALID", "TaxId"}
                row(column) = DataEncryption.Decrypt(row(column).ToString())
            Next
        Next
        Return list
    End Function

    Public Sub DeleteErrors(payerId As Object, fileType As Object)
        Execute("DELETE FROM ErrorExcel WHERE FilerId = @FilerId AND FileType = @FileType",
                New SQLiteParameter("@FilerId", Id(payerId)), New SQLiteParameter("@FileType", If(fileType, "").ToString()))
    End Sub

    ''' <summary>A combo box's SelectedValue as a payer Id; 0 when nothing is selected.</summary>
    Private Shared Function Id(value As Object) As Long
        Dim result As Long
        Return If(value IsNot Nothing AndAlso Long.TryParse(value.ToString(), result), result, 0)
    End Function
End Class
