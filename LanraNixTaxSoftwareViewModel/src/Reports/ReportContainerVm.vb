Imports System.Configuration
Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>
''' The data of the report window (ReportContainer): LoadReport reads the rows of the chosen report
''' into the shared Dt ("Table1") and, for the master list and the 1095-B, Dt2 ("Table2"). The TINs
''' stay encrypted as stored and the window decrypts them, but for the error list and the payers' TINs of the master
''' recipient list, decrypted here as the screens show them, and the e-file list, which the window leaves as it is.
''' </summary>
Public Class ReportContainerVm
    Inherits BaseVm

    Public Shared Property Dt As DataTable
    Public Shared Property Dt2 As DataTable
    ''' <summary>The folder of the .rdlc layouts, under the program folder.</summary>
    Public Shared ReadOnly Property ReportFolder As String = "Reports"

    Public Property StrTaxForm As String
    Public Property StrReport As String
    ''' <summary>The payer's Filer Id; 0 for all payers.</summary>
    Public Property StrWhere As String
    ''' <summary>The recipient's Id; 0 for all recipients. Read only with a chosen payer: for All Payers the window leaves the last choice here.</summary>
    Public Property StrRecipient As String
    Public Property StrSort As String
    ''' <summary>The totals the window reads through its own table adapter, one row a payer (the W-2's); Nothing reads the form's IrsForm*Totals view.</summary>
    Public Property TotalsTable As DataTable

    ''' <summary>Reads the report's rows; False when there are none, or the form has no data in the database.</summary>
    Public Function LoadReport() As Boolean
        Dim filer As New SQLiteParameter("@FilerId", CLng(Val(StrWhere)))
        Dim recipient As New SQLiteParameter("@RecipientId", CLng(Val(StrRecipient)))
        Dt = New DataTable
        Dt2 = Nothing
        Select Case StrReport
            Case "Master Database Report"
                Dt = Query("SELECT * FROM vwFilers")
                Dt2 = Query("SELECT * FROM vwRecipients")
                ' The window decrypts only the recipients' R_SSN of this list, so their payer's TIN is decrypted here.
                For Each row As DataRow In Dt2.Rows
                    row("FEDERALID") = DataEncryption.Decrypt(row("FEDERALID").ToString())
                Next
            Case "Payer/Recipient Report", "Company/Employee Report"
                Dt = Query("SELECT * FROM vwRecipients WHERE @FilerId = 0 OR COMPFEDID = @FilerId", filer)
            Case "Summary Report"
                Dim source = PerRecipientSource(StrTaxForm)
                If source IsNot Nothing Then
                    Dt = Query("SELECT * FROM (" & source & ") WHERE (@FilerId = 0 OR COMPFEDID = @FilerId) AND (@FilerId = 0 OR @RecipientId = 0 OR PERSID = @RecipientId)", filer, recipient)
                    If StrTaxForm = "1095-B" Then Dt2 = Dt.Copy()
                End If
            Case "Totals Report"
                Dim totals = "IrsForm" & FormCode(StrTaxForm) & "Totals"
                If TotalsTable IsNot Nothing Then
                    Dt = TotalsTable.Clone()
                    For Each row As DataRow In TotalsTable.Rows
                        If CLng(filer.Value) = 0 OrElse CLng(row("Id")) = CLng(filer.Value) Then Dt.ImportRow(row)
                    Next
                ElseIf Exists(totals) Then
                    Dt = Query("SELECT * FROM " & totals & " WHERE @FilerId = 0 OR Id = @FilerId", filer)
                End If
            Case "Error"
                Dt = New ExcelErrorVm(Nothing).GetErrorList(StrWhere, StrTaxForm)
            Case "Efile"
                Dt = New EfileReportVm().GetEmployeeEfileByFilter(StrTaxForm, CInt(Val(StrWhere)).ToString())
            Case "Export"
                Dt = Query(QueryBuilder.GetExportedRecipientList(CInt(Val(StrWhere))))
        End Select
        Dt.TableName = "Table1"
        If Dt2 IsNot Nothing Then Dt2.TableName = "Table2"
        Return Dt.Rows.Count > 0
    End Function

    ''' <summary>
    ''' The rows of the form's Summary report, one per finished form: its per-recipient view, else
    ''' the form's table beside vwRecipients; Nothing when the database holds neither.
    ''' </summary>
    Private Shared Function PerRecipientSource(taxForm As String) As String
        Dim view = "viewForm" & FormCode(taxForm) & "PerRecipientPerFiler"
        If Exists(view) Then Return "SELECT * FROM " & view
        Dim table = FormTable(taxForm)
        If Not Exists(table) Then Return Nothing
        Return "SELECT vwRecipients.*, frm.* FROM vwRecipients INNER JOIN " & table & " AS frm ON frm.RecipientId = vwRecipients.PERSID WHERE frm.IsFinished = 1"
    End Function

    ''' <summary>The form's name as the tables and views spell it: "1099-MISC" gives "1099MISC".</summary>
    Friend Shared Function FormCode(taxForm As String) As String
        Return If(taxForm, String.Empty).Replace("-", String.Empty)
    End Function

    ''' <summary>The table of the form's data: "1099-MISC" gives IrsFormData1099MISC.</summary>
    Friend Shared Function FormTable(taxForm As String) As String
        Return "IrsFormData" & FormCode(taxForm)
    End Function

    ''' <summary>True when the database holds a table or view of this name (names are matched without case).</summary>
    Friend Shared Function Exists(name As String) As Boolean
        Return Query("SELECT name FROM sqlite_master WHERE name = @Name COLLATE NOCASE", New SQLiteParameter("@Name", name)).Rows.Count > 0
    End Function

End Class
