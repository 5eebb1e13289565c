' Shows a local RDLC report in ReportViewer1, built from the tables that ReportContainerVm
' supplies. On load, ViewReport copies ReportContainerVm.Dt into DataSetReports as Table1, and Dt2
' as Table2 when it exists. It then binds one of the two through ReportBindingSource and calls
' GetReport. GetReport picks the layout file, the window title and the btReport state, then
' decrypts ID columns and sorts rows in place, after which ViewReport loads LayoutFile and
' refreshes. btReport switches between paired layouts by setting LayoutFile and its own label and
' then running ViewReport again, so LayoutFile and btReport.Text carry state from one run to the
' next. The public fields must be set before the form loads, because Load renders at once.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports Microsoft.SqlServer.Server
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Public Class ReportContainer
    ''' <summary>
    ''' Recreated empty on every ViewReport run and emptied again when the form closes.
    ''' </summary>
    Dim _dataset1 As DataSet
    ''' <summary>
    ''' Full path of the .rdlc to render. Some GetReport branches only fill it while it is empty, so
    ''' a path set by btReport_Click survives the rerun.
    ''' </summary>
    Public LayoutFile As String = String.Empty
    Public Cr2 As String
    ''' <summary>
    ''' Folder holding the layouts, with a trailing backslash. GetReport sets it and btReport_Click
    ''' reads it, so a click only works after at least one GetReport run.
    ''' </summary>
    Public ReportPath As String
    ''' <summary>
    ''' Passed ByRef into GetReport. It is compared with IrsFormType description text, so it must
    ''' hold that text and not the enum member name.
    ''' </summary>
    Public Form As String
    Public Report As String
    Public Copy As String
    Public Format As String
    Public Continuation As String
    Public PrintLayout As String
    Public Page As String
    ''' <summary>
    ''' Extra sort key appended after the ID column, or used alone to sort Table2 for the master
    ''' report.
    ''' </summary>
    Public Orderby As String
    Public StateFiling As Boolean
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Load renders the report immediately from the public fields.
    ''' </summary>
    Private Sub ReportContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ViewReport()
    End Sub
    ''' <summary>
    ''' Rebuilds the viewer, the tables and the binding from scratch on every call, so
    ''' btReport_Click can run it again after changing LayoutFile.
    ''' </summary>
    Private Sub ViewReport()
        Try
            _dataset1 = New DataSet
            Dim _dt As DataTable
            Dim _dt2 As New DataTable
            ' Reset drops the previously loaded definition so that a rerun can load a different
            ' layout file.
            ReportViewer1.Reset()
            ReportViewer1.ProcessingMode = ProcessingMode.Local
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportBindingSource.DataSource = vbNull
            ' A DataSet refuses two tables with the same name, so the previous run's copies are
            ' removed before the new copies are added.
            If Me.DataSetReports.Tables.Contains("Table1") Then
                Me.DataSetReports.Tables.Remove("Table1")
            End If
            If Me.DataSetReports.Tables.Contains("Table2") Then
                Me.DataSetReports.Tables.Remove("Table2")
            End If
            ' Copy keeps the table name and gives a separate table. Later decrypting and sorting
            ' therefore change only this copy, and every run starts again from the view model's
            ' undecrypted values.
            _dt = ReportContainerVm.Dt.Copy
            Me.DataSetReports.Tables.Add(_dt)
            ' Dt2 is optional. When it is Nothing, _dt2 stays an empty table that is never added,
            ' and Table2 does not exist for this run.
            If ReportContainerVm.Dt2 IsNot Nothing Then
                _dt2 = ReportContainerVm.Dt2.Copy
                Me.DataSetReports.Tables.Add(_dt2)
            End If
            ReportBindingSource.DataSource = Me.DataSetReports
            ' Table2 is bound only when Dt2 exists and has rows. A missing or empty Dt2 always
            ' falls back to Table1.
            If Not ReportContainerVm.Dt2 Is Nothing Then
                If _dt2.Rows.Count > 0 Then
                    ' AndAlso binds tighter than OrElse, so this is (button visible and labelled
                    ' "View Payer List"), a continuation form, or the Part IV continuation page
                    ' (label "View Main 1095-B"). After a click to the payee list
                    ' the label reads "View Payer List", so Table2 is bound to PayeeList.rdlc.
                    If btReport.Visible = True AndAlso btReport.Text.Contains("View Payer List") OrElse Form = "1095-B2" OrElse Form = "1095-C2" OrElse btReport.Text.Contains("View Main 1095-B") Then
                        ReportBindingSource.DataMember = "Table2"
                    Else
                        ReportBindingSource.DataMember = "Table1"
                    End If
                Else
                    ReportBindingSource.DataMember = "Table1"
                End If
            Else
                ReportBindingSource.DataMember = "Table1"
            End If

            ' The name "DataSetReports" must match the dataset name used inside the .rdlc files,
            ' or the viewer finds no data for the report.
            Dim reportDataSource As New ReportDataSource("DataSetReports", ReportBindingSource)
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(reportDataSource)
            ' Clears a stale toggle label so GetReport can set it again. For example, "View Part
            ' IV Cont." is blanked here and then restored for 1095-B, while "View Main 1095-B"
            ' contains neither word and is kept.
            If Report = "Summary Report" Then
                If btReport.Text.Contains("Cont.") OrElse btReport.Text.Contains("List") Then
                    btReport.Text = String.Empty
                End If
            End If
            ' Runs after the tables are added, because it decrypts and sorts DataSetReports in
            ' place, and before ReportPath is assigned, because it decides LayoutFile.
            GetReport(Report, Form, Copy, Continuation, PrintLayout, Page, Orderby)
            ReportViewer1.LocalReport.ReportPath = LayoutFile
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' An exception from any step, such as a missing table or layout file, is only shown in
            ' a message box and is not rethrown.
            Call MsgBox(ex.Message, MsgBoxStyle.Information, "Reports")
        End Try
    End Sub
    ''' <summary>
    ''' Sets btReport, the window title and LayoutFile for the report type, then decrypts and sorts the
    ''' bound rows. When copies is non-empty no layout is chosen, and LayoutFile keeps whatever value it
    ''' already had.
    ''' </summary>
    Private Sub GetReport(ByRef reports As String, Optional ByRef forms As String = "", Optional ByRef copies As String = "", Optional ByRef continuationPage As String = "", Optional ByRef layout As String = "", Optional ByRef pages As String = "", Optional ByRef sortOrder As String = "")
        ' Example: a ReportFolder of "Reports" gives <application folder>\Reports\, and layout
        ' names are then simply concatenated onto it.
        ReportPath = Path.Combine(My.Application.Info.DirectoryPath, ReportContainerVm.ReportFolder & "\")
        If copies = "" Then
            Select Case reports
                ' On the first load this is PayerList.rdlc. After a btReport click, the payer or
                ' payee choice already in LayoutFile is kept.
                Case "Master Database Report"
                    btReport.Visible = True
                    If LayoutFile = String.Empty Then
                        LayoutFile = ReportPath & "PayerList.rdlc"
                    End If
                    Me.Text = "View Master Reports"
                Case "Payer/Recipient Report"
                    btReport.Visible = False
                    LayoutFile = ReportPath & "PayerInfo.rdlc"
                    Me.Text = "View Payer/Recipient Reports"
                Case "Company/Employee Report"
                    btReport.Visible = False
                    LayoutFile = ReportPath & "PayerInfo.rdlc"
                    Me.Text = "View Company/Employee Reports"
                ' Within summaries, btReport is shown only for 1095-B, which has a Part IV
                ' continuation layout. Every other form hides it.
                Case "Summary Report"
                    Me.Text = "View Summary Reports"
                    Select Case forms
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form1098)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info1098.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form1098E)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info1098e.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form1098T)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info1098t.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form1095B)
                            btReport.Visible = True
                            ' ViewReport blanks the label before this call, so "View Part IV
                            ' Cont." is restored here while "View Main 1095-B" is left alone.
                            If btReport.Text = String.Empty Then btReport.Text = "View Part IV Cont."
                            ' Keeps info1095B2.rdlc when btReport_Click has just chosen the
                            ' continuation page.
                            If LayoutFile = String.Empty Then
                                LayoutFile = ReportPath & "info1095B1.rdlc"
                            End If
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form1095C)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info1095C1.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99A)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99a.rdlc"

                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99B)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99b.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99C)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99c.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99CAP)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99Cap.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99DIV)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99div.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99G)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99g.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99Int)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99int.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99LTC)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99ltc.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99MISC)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99misc.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99NEC)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99nec.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99OID)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99oid.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99PATR)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99Patr.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99Q)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99q.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99R)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99r.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99S)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99s.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form99SA)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info99Sa.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form3921)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info3921.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form3922)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info3922.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form5498)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info5498.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form5498ESA)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info5498Esa.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.Form5498SA)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "info5498Sa.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.FormW2G)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "infoW2g.rdlc"
                        Case EnumUtil.GetEnumDescription(IrsFormType.FormW2)
                            btReport.Visible = False
                            LayoutFile = ReportPath & "infow2.rdlc"
                    End Select
                ' Each line compares forms independently. A form with no match leaves LayoutFile
                ' unchanged.
                Case "Totals Report"
                    btReport.Visible = False
                    Me.Text = "View totals Reports"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form1098) Then LayoutFile = ReportPath & "info1098totals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form1098E) Then LayoutFile = ReportPath & "info1098etotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form1098T) Then LayoutFile = ReportPath & "info1098ttotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99A) Then LayoutFile = ReportPath & "info99atotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99B) Then LayoutFile = ReportPath & "info99btotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99C) Then LayoutFile = ReportPath & "info99ctotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99CAP) Then LayoutFile = ReportPath & "info99Captotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99DIV) Then LayoutFile = ReportPath & "info99divtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99G) Then LayoutFile = ReportPath & "info99Gtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99Int) Then LayoutFile = ReportPath & "info99inttotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99LTC) Then LayoutFile = ReportPath & "info99Ltctotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99MISC) Then LayoutFile = ReportPath & "info99misctotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99NEC) Then LayoutFile = ReportPath & "info99nectotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99OID) Then LayoutFile = ReportPath & "info99Oidtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99PATR) Then LayoutFile = ReportPath & "info99Patrtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99Q) Then LayoutFile = ReportPath & "info99qtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99R) Then LayoutFile = ReportPath & "info99Rtotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99S) Then LayoutFile = ReportPath & "info99stotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form99SA) Then LayoutFile = ReportPath & "info99Satotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form3921) Then LayoutFile = ReportPath & "info3921totals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form3922) Then LayoutFile = ReportPath & "info3922totals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form5498) Then LayoutFile = ReportPath & "info5498totals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form5498ESA) Then LayoutFile = ReportPath & "info5498Esatotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.Form5498SA) Then LayoutFile = ReportPath & "info5498Satotals.rdlc"
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.FormW2G) Then LayoutFile = ReportPath & "infoW2gtotals.rdlc"
                    ' W-2 totals use infow3.rdlc rather than a name following the "totals" pattern
                    ' of the other forms.
                    If forms = EnumUtil.GetEnumDescription(IrsFormType.FormW2) Then LayoutFile = ReportPath & "infow3.rdlc"
                ' Error, Efile and Export set a layout here, but the decrypt and sort step below
                ' skips them.
                Case "Error"
                    btReport.Visible = False
                    Me.Text = "Import Error List"
                    LayoutFile = ReportPath & "ErrorList.rdlc"
                Case "Efile"
                    btReport.Visible = False
                    Me.Text = "Efile List"
                    LayoutFile = ReportPath & "efilelist.rdlc"
                Case "Export"
                    btReport.Visible = False
                    Me.Text = "Exported Payer/Recipients List"
                    LayoutFile = ReportPath & "exported.rdlc"
            End Select
        End If
        ' Decrypting and sorting apply to every other report name, including names with no layout
        ' case and runs where copies is non-empty.
        If reports <> "Error" And reports <> "LaserGenerated" And reports <> "Preprinted" And reports <> "Efile" And reports <> "Export" Then
            ' Table1 always exists here, because ViewReport adds it before calling GetReport.
            For i = 0 To Me.DataSetReports.Tables("Table1").Rows.Count - 1
                ' Each listed column that the table contains has its value in every row replaced
                ' with the result of DataEncryption.Decrypt. The value is passed as a string, so
                ' DBNull arrives as an empty string.
                If Me.DataSetReports.Tables("Table1").Columns.Contains("R_SSN") Then Me.DataSetReports.Tables("Table1").Rows(i)("R_SSN") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table1").Rows(i)("R_SSN").ToString())
                If Me.DataSetReports.Tables("Table1").Columns.Contains("FEDERALID") Then Me.DataSetReports.Tables("Table1").Rows(i)("FEDERALID") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table1").Rows(i)("FEDERALID").ToString())
                ' TaxId values equal to "***" are left unchanged. All other TaxId values are
                ' decrypted like the columns above.
                If Me.DataSetReports.Tables("Table1").Columns.Contains("TaxId") AndAlso Not Me.DataSetReports.Tables("Table1").Rows(i)("TaxId").Equals("***") Then Me.DataSetReports.Tables("Table1").Rows(i)("TaxId") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table1").Rows(i)("TaxId").ToString())
            Next
            ' FEDERALID is the default sort column. The master report prefers TaxId when that
            ' column exists, and other reports prefer FEDERALID and fall back to TaxId.
            Dim _sortColumn As String = "FEDERALID"
            If reports = "Master Database Report" Then
                If Me.DataSetReports.Tables("Table1").Columns.Contains("TaxId") Then
                    _sortColumn = "TaxId"
                End If
            Else
                If Me.DataSetReports.Tables("Table1").Columns.Contains("FEDERALID") Then
                    _sortColumn = "FEDERALID"
                ElseIf Me.DataSetReports.Tables("Table1").Columns.Contains("TaxId") Then
                    _sortColumn = "TaxId"
                End If
            End If
            Dim _sortedRecords = Me.DataSetReports.Tables("Table1")
            Dim _sortView = _sortedRecords.DefaultView
            ' Other reports sort by the ID column and then by sortOrder. For example, a TaxId
            ' table with Orderby "X" gives "TaxId, X". Master and Totals reports sort Table1 by
            ' the ID column only.
            If reports <> "Master Database Report" AndAlso reports <> "Totals Report" Then
                _sortView.Sort = _sortColumn & ", " & sortOrder
            ElseIf reports = "Master Database Report" OrElse reports = "Totals Report" Then
                _sortView.Sort = _sortColumn
            End If
            ' ToTable makes a sorted copy. The bound Table1 object is then emptied and refilled
            ' from it, so the binding keeps pointing at the same table, now in sorted order.
            _sortedRecords = _sortView.ToTable
            Me.DataSetReports.Tables("Table1").Clear()
            Me.DataSetReports.Tables("Table1").Merge(_sortedRecords)
            _sortedRecords.Clear()
        End If
        ' The master report also needs Table2, which exists only when Dt2 was supplied. Its R_SSN
        ' column is decrypted and the table is sorted by sortOrder alone.
        If reports = "Master Database Report" Then
            For i = 0 To Me.DataSetReports.Tables("Table2").Rows.Count - 1
                If Me.DataSetReports.Tables("Table2").Columns.Contains("R_SSN") Then Me.DataSetReports.Tables("Table2").Rows(i)("R_SSN") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table2").Rows(i)("R_SSN").ToString())
            Next
            Dim _sortedRecipients = Me.DataSetReports.Tables("Table2")
            Dim _sortView = _sortedRecipients.DefaultView
            ' An empty sortOrder gives an empty Sort expression, which leaves the rows in their
            ' existing order.
            _sortView.Sort = sortOrder
            _sortedRecipients = _sortView.ToTable
            Me.DataSetReports.Tables("Table2").Clear()
            Me.DataSetReports.Tables("Table2").Merge(_sortedRecipients)
            _sortedRecipients.Clear()
        End If
        ' Any 1095-B report, of whatever report type, decrypts FEDERALID and R_SSN in Table2 but
        ' does not sort it. Table2 must exist for this.
        If forms = EnumUtil.GetEnumDescription(IrsFormType.Form1095B) Then
            For i = 0 To Me.DataSetReports.Tables("Table2").Rows.Count - 1
                If Me.DataSetReports.Tables("Table2").Columns.Contains("FEDERALID") Then Me.DataSetReports.Tables("Table2").Rows(i)("FEDERALID") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table2").Rows(i)("FEDERALID").ToString())
                If Me.DataSetReports.Tables("Table2").Columns.Contains("R_SSN") Then Me.DataSetReports.Tables("Table2").Rows(i)("R_SSN") = Utilities.DataEncryption.Decrypt(Me.DataSetReports.Tables("Table2").Rows(i)("R_SSN").ToString())
            Next
        End If
    End Sub
    ''' <summary>
    ''' Swaps to the paired layout and its label, then renders again. A label that matches none of
    ''' the four texts leaves LayoutFile empty, so GetReport picks that report's default layout.
    ''' </summary>
    Private Sub btReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReport.Click
        LayoutFile = String.Empty
        ' Example: "View Payee List" selects PayeeList.rdlc and relabels the button "View Payer
        ' List". ViewReport then binds Table2 because of that label.
        If btReport.Text = "View Payee List" Then
            LayoutFile = ReportPath & "PayeeList.rdlc"
            btReport.Text = "View Payer List"
        ElseIf btReport.Text = "View Payer List" Then
            LayoutFile = ReportPath & "PayerList.rdlc"
            btReport.Text = "View Payee List"
        End If
        ' The labels set in the first block never match these checks, so at most one pair is
        ' applied per click.
        If btReport.Text.Contains("View Part IV Cont.") Then
            LayoutFile = ReportPath & "info1095B2.rdlc"
            btReport.Text = "View Main 1095-B"
        ElseIf btReport.Text.Contains("View Main 1095-B") Then
            LayoutFile = ReportPath & "info1095B1.rdlc"
            btReport.Text = "View Part IV Cont."
        End If
        ' LayoutFile is now non-empty, so the GetReport branches that fill it only when empty keep
        ' the layout chosen here.
        Call ViewReport()
    End Sub
    ''' <summary>
    ''' Empties _dataset1 when the window closes by clearing and removing its tables one at a time.
    ''' It always takes index 0 because each removal shifts the remaining tables down.
    ''' </summary>
    Private Sub ReportContainer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        While _dataset1.Tables.Count > 0
            Dim table As DataTable = _dataset1.Tables(0)
            table.Clear()
            If _dataset1.Tables.CanRemove(table) Then
                _dataset1.Tables.Remove(table)
            End If
        End While
    End Sub
End Class
