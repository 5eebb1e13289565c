Imports System.Data.SQLite
Imports System.Windows.Forms

''' <summary>
''' The summary forms (1096, W-3, W-3C, 1094-B, 1094-C) print one sheet of the payer's totals over
''' the saved forms; when only some recipients are chosen, their forms are the finished ones
''' (IsFinished) the totals count.
''' </summary>
Public MustInherit Class PrintTaxSummaryBase(Of TSelf)
    Inherits PrintTaxBase(Of TSelf)

    Protected FilerId As Integer
    ''' <summary>
    ''' When True, Totals and the 1096 FormTotals add an IsFinished = 1 condition, so only forms
    ''' marked finished are counted. RevertToUnFinished sets it and ConvertAllToFinishedForms clears
    ''' it.
    ''' </summary>
    Protected _onlyFinished As Boolean

    Protected Sub New(host As MdiHostVm, formName As String, tableName As String)
        MyBase.New(host, formName, tableName)
    End Sub

    Protected Shared Function FilerForms(table As String) As String
        Return table & " f JOIN Recipient r ON r.Id = f.RecipientId WHERE r.FilerId = @FilerId"
    End Function

    ''' <summary>
    ''' Clears IsFinished on every form of the payer in table and switches the totals to finished
    ''' forms only. The intended order is this call, then ConvertListOfFinished for each chosen
    ''' recipient, then the totals, which then cover just the chosen forms. table is spliced into
    ''' the SQL text rather than bound, so it must be a table name.
    ''' </summary>
    Protected Sub RevertToUnFinished(table As String)
        Execute("UPDATE " & table & " SET IsFinished = 0 WHERE RecipientId IN (SELECT Id FROM Recipient WHERE FilerId = @FilerId)", New SQLiteParameter("@FilerId", FilerId))
        _onlyFinished = True
    End Sub

    ''' <summary>
    ''' Marks one form finished; FormId resolves that form's Id from table, recipient and trans.
    ''' _onlyFinished is left as RevertToUnFinished set it.
    ''' </summary>
    Protected Sub ConvertListOfFinished(table As String, recipId As String, trans As String)
        Execute("UPDATE " & table & " SET IsFinished = 1 WHERE Id = @Id", New SQLiteParameter("@Id", FormId(table, recipId, trans)))
    End Sub

    ''' <summary>
    ''' Marks all the payer's forms in table finished and turns the finished-only filter off, so
    ''' later totals count every form again.
    ''' </summary>
    Protected Sub ConvertAllToFinishedForms(table As String)
        Execute("UPDATE " & table & " SET IsFinished = 1 WHERE RecipientId IN (SELECT Id FROM Recipient WHERE FilerId = @FilerId)", New SQLiteParameter("@FilerId", FilerId))
        _onlyFinished = False
    End Sub

    ''' <summary>
    ''' One row of sums over the payer's forms of table: each pair is "result column = SQL
    ''' expression over f", filtered by the where clause and its parameters.
    ''' </summary>
    Protected Function Totals(table As String, sums As IEnumerable(Of String), where As String, ParamArray parameters() As SQLiteParameter) As DataTable
        ' where is appended straight after the payer's WHERE, so it must be empty or begin with "
        ' AND ". For example, sums {"COUNT(f.Id) AS W2Num"} with " AND f.StateCode1 = @State"
        ' becomes "SELECT COUNT(f.Id) AS W2Num FROM IrsFormDataW2 f JOIN Recipient r ON r.Id =
        ' f.RecipientId WHERE r.FilerId = @FilerId AND f.StateCode1 = @State".
        Dim sql = "SELECT " & String.Join(", ", sums) & " FROM " & FilerForms(table) & where
        If _onlyFinished Then sql &= " AND f.IsFinished = 1"
        ' @FilerId goes first and the caller's parameters follow, so callers must not pass their
        ' own @FilerId. When the sums are aggregates and where has no GROUP BY, SQLite returns
        ' exactly one row even when no form matches, which is why callers can read Rows(0).
        Return Query(sql, {New SQLiteParameter("@FilerId", FilerId)}.Concat(parameters).ToArray())
    End Function

    ''' <summary>
    ''' Method 1 adds " AND f.IsEFile = 1" (e-filed forms) and method 0 adds " AND f.IsEFile = 0"
    ''' (paper). Any other method, such as 2, or a table without an IsEFile column returns "", so
    ''' paper and e-filed forms are counted together.
    ''' </summary>
    Protected Shared Function MethodFilter(table As String, method As Integer) As String
        Return If((method = 0 OrElse method = 1) AndAlso HasColumn(table, "IsEFile"), " AND f.IsEFile = " & If(method = 1, "1", "0"), "")
    End Function

    ''' <summary>
    ''' Val parses compId leniently: "12abc" gives 12 and non-numeric text gives 0. Only the first
    ''' row becomes the printed form, paired with the payer's row. An empty table adds no item, so
    ''' the following PrintBatch has nothing of this summary to print.
    ''' </summary>
    Protected Sub PrepareSummary(compId As String, boxes As DataTable)
        FilerId = CInt(Val(compId))
        If boxes.Rows.Count > 0 Then Items.Add(New PrintItem With {.Form = boxes.Rows(0), .Payer = PayerRow(FilerId)})
    End Sub

End Class

''' <summary>
''' Builds the 1096 totals over one chosen form table, both for the screen (the shared DtTax) and as
''' the single item of a printed 1096.
''' </summary>
Public Class PrintTax1096
    Inherits PrintTaxSummaryBase(Of PrintTax1096)

    ''' <summary>TotalFormCount, TotalPrinted, FederalTaxWithheld and TotalReportedAmount of the chosen form.</summary>
    Public Shared Property DtTax As New DataTable

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1096", "IrsFormData1096")
    End Sub

    ''' <summary>
    ''' The 1096 screen's totals of table (IrsForm1096Vm.TotalsSql) over the payer's corrected or
    ''' original forms; this screen's method 1 is e-file and 0 paper, the query's filing the reverse.
    ''' The sums are REAL, to print as amounts: SQLite's SUM of whole amounts is an integer.
    ''' </summary>
    Private Function FormTotals(table As String, isCorrected As Boolean, method As Integer) As DataTable
        ' Corrected and original forms are told apart only when the table has an IsCorrected
        ' column. Otherwise isCorrected is ignored and both kinds are counted.
        Dim where = If(HasColumn(table, "IsCorrected"), " AND f.IsCorrected = @IsCorrected", "")
        ' Counts printed forms by summing IsPrinted, under the same corrected, method and finished
        ' filters as the other totals.
        Dim printed = Totals(table, {"COALESCE(SUM(f.IsPrinted), 0)"}, where & MethodFilter(table, method), New SQLiteParameter("@IsCorrected", isCorrected))
        ' The method is turned into TotalsSql's filing value: 0 becomes 1, 1 becomes 0, and
        ' anything else becomes 2. The corrected and finished conditions are appended to
        ' TotalsSql's text with frm. written in place of f. The method filter is not added here;
        ' it travels as that filing argument.
        Dim sql = IrsForm1096Vm.TotalsSql(table, If(method = 0 OrElse method = 1, 1 - method, 2)) & where.Replace("f.", "frm.") & If(_onlyFinished, " AND frm.IsFinished = 1", "")
        ' TotalsSql's result is wrapped as a subquery to rename its columns. The printed count
        ' from the first query's single row is bound as @Printed. IfNull turns a payer with no
        ' forms into 0, and CAST keeps the amounts REAL.
        Return Query("SELECT totalForms AS TotalFormCount, @Printed AS TotalPrinted, CAST(IfNull(FederalIncomeTaxWithheld, 0) AS REAL) AS FederalTaxWithheld, CAST(IfNull(TotalAmount, 0) AS REAL) AS TotalReportedAmount FROM (" & sql & ")",
                     New SQLiteParameter("@FilerId", FilerId), New SQLiteParameter("@IsCorrected", isCorrected), New SQLiteParameter("@Printed", printed.Rows(0)(0)))
    End Function

    ''' <summary>
    ''' FilerId has to be set first because every query in FormTotals binds it. DtTax is Shared, so
    ''' the result is seen by every instance.
    ''' </summary>
    Public Sub RetrieveTaxData(table As String, filerId As Integer, isCorrected As Boolean, method As Integer)
        Me.FilerId = filerId
        DtTax = FormTotals(table, isCorrected, method)
    End Sub

    ''' <summary>
    ''' isCorrected arrives as an Integer, and only 1 selects corrected forms.
    ''' </summary>
    Public Sub Prepare1096ByMethod(compId As String, table As String, method As Integer, isCorrected As Integer)
        FilerId = CInt(Val(compId))
        Dim boxes = FormTotals(table, isCorrected = 1, method)
        ' FormsReported is the table name without its "IrsFormData" prefix. Rows(0) exists because
        ' FormTotals is a single aggregate row.
        boxes.Columns.Add("FormsReported", GetType(String))
        boxes.Rows(0)("FormsReported") = table.Replace("IrsFormData", "")
        ' TotalPrinted is dropped so the printed sheet carries only the 1096 boxes.
        boxes.Columns.Remove("TotalPrinted")
        PrepareSummary(compId, boxes)
    End Sub

    Public Sub RevertTaxFormToUnFinished(table As String)
        RevertToUnFinished(table)
    End Sub

    ''' <summary>
    ''' Meant to be called after RevertTaxFormToUnFinished, once for each chosen recipient, before
    ''' the totals are prepared.
    ''' </summary>
    Public Sub ConvertListOfFinishedTaxForm(table As String, recipId As String, trans As String)
        ConvertListOfFinished(table, recipId, trans)
    End Sub

    Public Sub ConvertAllToFinished(table As String)
        ConvertAllToFinishedForms(table)
    End Sub

    ''' <summary>
    ''' One summary sheet a page, with "0" passed as the second-form argument.
    ''' </summary>
    Public Sub Print1096(output As String, copy As String, upDown As String, leftRight As String, formsFormat As String)
        PrintBatch(output, copy, upDown, leftRight, "0", formsFormat, 1)
    End Sub
End Class

''' <summary>
''' Prints individual W-2s. Forms are loaded through the base PrepareForm or CombineForm, and the
''' printed flag is kept per recipient and transaction.
''' </summary>
Public Class PrintTaxW2
    Inherits PrintTaxBase(Of PrintTaxW2)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "W-2", "IrsFormDataW2")
        ' Semicolon-separated name=column pairs that link the layout's names to IrsFormDataW2
        ' columns, such as Wages_tips_other_ to AmtWages. Box 12 codes a to d and the two state
        ' and local lines map to numbered columns.
        DataMap = "Wages_tips_other_=AmtWages;Federal_tax_withheld_=AmtFedIncomeTWH;Social_security_wages_=AmtSSWages;Social_security_withheld_=AmtSSTWH;Medicare_wages_tips_=AmtMedicareWagesTips;Medicare_tax_withheld_=AmtMedicareTWH;Social_security_tips_=AmtSSTips;Allocated_tips_=AmtAllocatedTips;Dependent_care_benefits_=AmtDependentCareBenefits;Nonqualified_457_=AmtNonqualifiedPlans;_12_code_a_=CodeA;_12_amt_a_=AmtA;_12_code_b_=CodeB;_12_amt_b_=AmtB;_12_code_c_=CodeC;_12_amt_c_=AmtC;_12_code_d_=CodeD;_12_amt_d_=AmtD;Statutory_employee_=IsStatutoryEmployee;Retirement_plan_=IsRetirementPlan;Thirdparty_sick_pay_=IsThirdPartySickPay;Other_amt_a_=OtherAmtLine1;Other_amt_b_=OtherAmtLine2;Other_amt_c_=OtherAmtLine3;State_filing_a_=IsStateFiling1;State_wages_tips_a_=AmtStateWages1;State_income_tax_a_=AmtStateIncome1;Local_wages_tips_a_=AmtLocalWages1;Local_income_tax_a_=AmtLocalIncome1;State_filing_b_=IsStateFiling2;State_wages_tips_b_=AmtStateWages2;State_income_tax_b_=AmtStateIncome2;Local_wages_tips_b_=AmtLocalWages2;Local_income_tax_b_=AmtLocalIncome2;StatePayers_state_a1_=StateCode1;StatePayers_state_b1_=StateCode2;Employers_state_ID_no_a_=StateId1;Employers_state_ID_no_b_=StateId2;Locality_name_a_=LocalityName1;Locality_name_b_=LocalityName2;Other_a_=OtherLine1;Other_b_=OtherLine2;Other_c_=OtherLine3;Control_number_=ControlNo;Void_=IsVoid"
    End Sub

    Public Sub PrepareW2(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub CombinedW2(compId As String, recipId As String, trans As String)
        CombineForm(compId, recipId, trans)
    End Sub

    ''' <summary>Prints the batch in layout format (2UP, 3UP, 4UP-HOR or 4UP-VERT): 2-up by copy, else the whole 3-up or 4-up sheet.</summary>
    Public Sub PrintW2(ByRef format As String, output As String, formType As String, upDown As String, leftRight As String, secondForm As String, formsFormat As String)
        ' "4UP-HOR" and "4UP-VERT" give 4 a page and "3UP" gives 3; any other text, "2UP"
        ' included, gives 2.
        Dim perPage = If(format.StartsWith("4UP"), 4, If(format = "3UP", 3, 2))
        ' A 2-up sheet passes formType as the copy. Otherwise the first three characters ("3UP" or
        ' "4UP") go instead, so both 4-up layouts pass "4UP". format is ByRef but is not changed
        ' here.
        PrintBatch(output, If(perPage = 2, formType, format.Substring(0, 3)), upDown, leftRight, secondForm, formsFormat, perPage)
    End Sub

    Public Sub PrintW2Instructions(output As String, copy As String)
        PrintInstructions(output, copy)
    End Sub

    Public Sub SetPrintedW2(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrintedW2(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

''' <summary>
''' Sums the payer's W-2s for the W-3, either over all states or over one state, and lists the
''' states found.
''' </summary>
Public Class PrintTaxW3
    Inherits PrintTaxSummaryBase(Of PrintTaxW3)

    ''' <summary>W2Num and the W-3 sums (SumWages, SumFedIncomeTWH...) of the payer's W-2s.</summary>
    Public Shared Property DtTax As New DataTable
    ''' <summary>Id, StateCode and StateId of the states on the payer's W-2s.</summary>
    Public Shared Property DtTaxStates As New DataTable

    ''' <summary>
    ''' Each suffix becomes a sum such as CAST(COALESCE(SUM(f.AmtWages), 0) AS REAL) AS SumWages,
    ''' matching the Amt columns in the W-2 DataMap.
    ''' </summary>
    Private Shared ReadOnly Boxes As String() = {"Wages", "FedIncomeTWH", "SSWages", "SSTWH", "MedicareWagesTips", "MedicareTWH", "SSTips", "AllocatedTips", "DependentCareBenefits", "NonqualifiedPlans"}

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "W-3", "IrsFormDataW3")
    End Sub

    ' The sums are REAL, to print as amounts: SQLite's SUM of whole amounts is an integer.
    Private Function W2Totals(state As String, method As Integer) As DataTable
        ' The W-2 count plus ten box sums, all in one aggregate row.
        Dim sums = {"COUNT(f.Id) AS W2Num"}.Concat(Boxes.Select(Function(b) "CAST(COALESCE(SUM(f.Amt" & b & "), 0) AS REAL) AS Sum" & b))
        ' Any state that is not exactly two characters, such as Nothing, "" or "X", totals every
        ' state's W-2s.
        If If(state, "").Length <> 2 Then Return Totals("IrsFormDataW2", sums, MethodFilter("IrsFormDataW2", method))
        ' For a state, only the first state line (StateCode1, AmtStateWages1, AmtStateIncome1) is
        ' matched and summed. The bare f.StateCode1 is allowed by SQLite beside aggregates, and
        ' the filter below makes it the chosen state.
        sums = sums.Concat({"f.StateCode1 AS StateCode", "CAST(COALESCE(SUM(f.AmtStateWages1), 0) AS REAL) AS SumStateWages", "CAST(COALESCE(SUM(f.AmtStateIncome1), 0) AS REAL) AS SumStateTax"})
        Return Totals("IrsFormDataW2", sums, " AND f.StateCode1 = @State" & MethodFilter("IrsFormDataW2", method), New SQLiteParameter("@State", state))
    End Function

    Public Sub RetrieveTaxData(filerId As Integer, method As Integer)
        Me.FilerId = filerId
        DtTax = W2Totals(Nothing, method)
    End Sub

    Public Sub RetrieveTaxDataByState(filerId As Integer, state As String, stateId As String, method As Integer)
        Me.FilerId = filerId
        DtTax = W2Totals(state, method)
    End Sub

    Public Sub RetrieveTaxStates(filerId As Integer, method As Integer)
        Me.FilerId = filerId
        ' One row per distinct non-empty StateCode1, keyed by the lowest form Id. StateId comes
        ' from one row of the group, as SQLite takes bare columns in a GROUP BY query.
        DtTaxStates = Totals("IrsFormDataW2", {"MIN(f.Id) AS Id", "f.StateCode1 AS StateCode", "f.StateId1 AS StateId"}, " AND COALESCE(f.StateCode1, '') <> ''" & MethodFilter("IrsFormDataW2", method) & " GROUP BY f.StateCode1")
    End Sub

    Public Overloads Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, state As String, method As Integer, printTopHalf As Boolean)
        ' When state is Nothing, state?.Length is Nothing and the test is False. So a StateCode1
        ' filter is passed only for a two-letter code, and otherwise the filter value is Nothing.
        FillLists("IrsFormDataW2", filerId, payees, printed, sort, search, Nothing, method, "StateCode1", If(state?.Length = 2, state, Nothing))
    End Sub

    ''' <summary>
    ''' FilerId is set before W2Totals binds it. Method 2 adds no IsEFile condition, so paper and
    ''' e-filed W-2s are both summed.
    ''' </summary>
    Public Sub PrepareW3ByFilerByState(compId As String, state As String, stateId As String)
        FilerId = CInt(Val(compId))
        PrepareSummary(compId, W2Totals(state, 2))
    End Sub

    ''' <summary>
    ''' First step of the chosen-recipients flow. Follow it with ConvertListOfFinishedW2 for each
    ''' one, then PrepareW3ByFilerByState.
    ''' </summary>
    Public Sub RevertW2ToUnFinished()
        RevertToUnFinished("IrsFormDataW2")
    End Sub

    Public Sub ConvertListOfFinishedW2(recipId As String, trans As String)
        ConvertListOfFinished("IrsFormDataW2", recipId, trans)
    End Sub

    Public Sub ConvertAllW2ToFinished()
        ConvertAllToFinishedForms("IrsFormDataW2")
    End Sub

    Public Sub PrintW3(output As String, copy As String, upDown As String, leftRight As String, formsFormat As String)
        PrintBatch(output, copy, upDown, leftRight, "0", formsFormat, 1)
    End Sub
End Class

''' <summary>
''' Prints W-2Cs, one a page, and lists the years they correct.
''' </summary>
Public Class PrintTaxW2C
    Inherits PrintTaxBase(Of PrintTaxW2C)

    ''' <summary>Id and YearCorrected of the years the payer's W-2Cs correct.</summary>
    Public Shared Property DtTaxYear As New DataTable

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "W-2C", "IrsFormDataW2c")
    End Sub

    Public Sub RetrieveTaxYear(filerId As Integer, method As Integer)
        ' Queries directly rather than through a summary base, so no finished-only filter applies.
        ' The result has one row per corrected year, ascending, keyed by the lowest form Id.
        DtTaxYear = Query("SELECT MIN(f.Id) AS Id, f.YearCorrected FROM IrsFormDataW2c f JOIN Recipient r ON r.Id = f.RecipientId WHERE r.FilerId = @FilerId GROUP BY f.YearCorrected ORDER BY f.YearCorrected", New SQLiteParameter("@FilerId", filerId))
    End Sub

    Public Overloads Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, year As String, method As Integer, printTopHalf As Boolean)
        ' The recipient lists are narrowed to the W-2Cs whose YearCorrected equals year.
        FillLists(TableName, filerId, payees, printed, sort, search, Nothing, method, "YearCorrected", year)
    End Sub

    Public Sub PrepareW2C(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub PrintW2C(output As String, copy As String, upDown As String, leftRight As String)
        ' Passes "" as the forms format, unlike the other one-a-page prints.
        PrintBatch(output, copy, upDown, leftRight, "0", "", 1)
    End Sub

    Public Sub SetPrintedW2C(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, True)
    End Sub

    Public Sub SetNotPrintedW2C(recipId As String, trans As String)
        SetPrintedFlag(TableName, recipId, trans, False)
    End Sub
End Class

''' <summary>
''' Sums the payer's W-2Cs for the W-3C by corrected year and, optionally, corrected state, and
''' lists those years and states.
''' </summary>
Public Class PrintTaxW3C
    Inherits PrintTaxSummaryBase(Of PrintTaxW3C)

    ''' <summary>Id and YearCorrected of the payer's W-2Cs.</summary>
    Public Shared Property DtYear As New DataTable
    ''' <summary>Id and StateCodeCorrect of the states on the payer's W-2Cs of the year.</summary>
    Public Shared Property DtTaxStates As New DataTable

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "W-3C", "IrsFormDataW3c")
    End Sub

    Public Sub RetrieveYearData(filerId As Integer, method As Integer)
        Me.FilerId = filerId
        ' Grouped by corrected year through Totals, so the method filter and any finished-only
        ' filter apply.
        DtYear = Totals("IrsFormDataW2c", {"MIN(f.Id) AS Id", "f.YearCorrected"}, MethodFilter("IrsFormDataW2c", method) & " GROUP BY f.YearCorrected")
    End Sub

    Public Sub RetrieveTaxStates(filerId As Integer, method As Integer)
        ' Uses the software's tax year as the corrected year whose states are listed.
        RetrieveTaxStates(CStr(filerId), method, BaseVm.SoftwareTaxYear)
    End Sub

    Public Sub RetrieveTaxStates(filerId As String, method As Integer, year As String)
        Me.FilerId = CInt(Val(filerId))
        ' One row per distinct non-empty corrected state code among that year's W-2Cs, keyed by
        ' the lowest form Id.
        DtTaxStates = Totals("IrsFormDataW2c", {"MIN(f.Id) AS Id", "f.StateCode1Correct AS StateCodeCorrect", "f.StateId1Correct AS StateIdCorrect"},
                             " AND f.YearCorrected = @Year AND COALESCE(f.StateCode1Correct, '') <> ''" & MethodFilter("IrsFormDataW2c", method) & " GROUP BY f.StateCode1Correct", New SQLiteParameter("@Year", year))
    End Sub

    Public Overloads Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, year As String, method As Integer, printTopHalf As Boolean)
        FillLists("IrsFormDataW2c", filerId, payees, printed, sort, search, Nothing, method, "YearCorrected", year)
    End Sub

    ''' <summary>The W-3C sums (REAL, to print as amounts) of the year's W-2Cs, reported and correct, of the state when one is given.</summary>
    Public Sub PrepareW3CByFilerByState(compId As String, stateCodeCorrect As String, stateIdCorrect As String, newStateCode As String, newStateId As String, year As String)
        FilerId = CInt(Val(compId))
        Dim boxes = {"Wages", "FederalTax", "SSwages", "SStax", "MedicareWages", "MedicareTax", "SStips", "AllocatedTips", "DependentCare", "NonqualifiedPlans"}
        ' Each box yields two sums, for example f.WagesReported and f.WagesCorrect as
        ' WagesReported and WagesCorrect. Together with W2CNum and YearCorrected that makes 22
        ' columns.
        Dim sums = {"COUNT(f.Id) AS W2CNum", "f.YearCorrected AS YearCorrected"}.Concat(boxes.SelectMany(Function(b) {"CAST(COALESCE(SUM(f." & b & "Reported), 0) AS REAL) AS " & b & "Reported", "CAST(COALESCE(SUM(f." & b & "Correct), 0) AS REAL) AS " & b & "Correct"}))
        Dim where = " AND f.YearCorrected = @Year"
        ' An empty, Nothing or "X" state totals all states. @State is still bound but unused in
        ' that case.
        If Not String.IsNullOrEmpty(stateCodeCorrect) AndAlso stateCodeCorrect <> "X" Then where &= " AND f.StateCode1Correct = @State"
        PrepareSummary(compId, Totals("IrsFormDataW2c", sums, where, New SQLiteParameter("@Year", year), New SQLiteParameter("@State", stateCodeCorrect)))
    End Sub

    Public Sub PrintW3C(output As String, copy As String, upDown As String, leftRight As String, formsFormat As String)
        PrintBatch(output, copy, upDown, leftRight, "0", formsFormat, 1)
    End Sub
End Class

''' <summary>1095-B and 1095-C print one form a page, in the orientation chosen.</summary>
Public MustInherit Class PrintTax1095Base(Of TSelf)
    Inherits PrintTaxBase(Of TSelf)

    ''' <summary>
    ''' Forms built by this base print one a page; the recipient lists and printed flags use this
    ''' form's own table.
    ''' </summary>
    Protected Sub New(host As MdiHostVm, formName As String, tableName As String)
        MyBase.New(host, formName, tableName)
    End Sub

    ''' <summary>
    ''' The portrait flag is dropped, and the call goes to the base overload with the same lists and
    ''' filters.
    ''' </summary>
    Public Overloads Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, portrait As Boolean, isCorrected As Boolean, method As Integer, printTopHalf As Boolean)
        PopulateRecipientsForPrinting(filerId, payees, printed, taxForm, sort, search, isCorrected, method, printTopHalf)
    End Sub

    ''' <summary>The continuation sheets list the same forms.</summary>
    Public Sub PopulateRecipientsForContinuation(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, isCorrected As Boolean, method As Integer, printTopHalf As Boolean)
        ' Continuation sheets fill the same lists as the forms themselves, so the same recipients
        ' are offered.
        PopulateRecipientsForPrinting(filerId, payees, printed, taxForm, sort, search, isCorrected, method, printTopHalf)
    End Sub

    Public Sub PopulateRecipientsForContinuation(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, portrait As Boolean, isCorrected As Boolean, method As Integer, printTopHalf As Boolean)
        PopulateRecipientsForPrinting(filerId, payees, printed, taxForm, sort, search, isCorrected, method, printTopHalf)
    End Sub

    Protected Sub Print1095(output As String, orientation As String, formsFormat As String, copy As String, continuation As String, upDown As String, leftRight As String)
        ' One form a page, with "0" as the second-form argument.
        PrintBatch(output, copy, upDown, leftRight, "0", formsFormat, 1)
    End Sub

    Protected Sub SetPrinted1095(recipId As String, trans As String, printed As Boolean)
        SetPrintedFlag(TableName, recipId, trans, printed)
    End Sub
End Class

Public Class PrintTax1095B
    Inherits PrintTax1095Base(Of PrintTax1095B)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1095-B", "IrsFormData1095B")
    End Sub

    Public Sub Prepare1095B(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Print1095B(output As String, orientation As String, formsFormat As String, copy As String, continuation As String, upDown As String, leftRight As String)
        Print1095(output, orientation, formsFormat, copy, continuation, upDown, leftRight)
    End Sub

    Public Sub Print1095BInstructions(output As String, copy As String, orientation As String)
        PrintInstructions(output, copy, orientation)
    End Sub

    Public Sub SetPrinted1095B(recipId As String, trans As String)
        SetPrinted1095(recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1095B(recipId As String, trans As String)
        SetPrinted1095(recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1095C
    Inherits PrintTax1095Base(Of PrintTax1095C)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1095-C", "IrsFormData1095C")
    End Sub

    Public Sub Prepare1095C(compId As String, recipId As String, trans As String)
        PrepareForm(compId, recipId, trans)
    End Sub

    Public Sub Print1095C(output As String, orientation As String, formsFormat As String, copy As String, continuation As String, upDown As String, leftRight As String)
        Print1095(output, orientation, formsFormat, copy, continuation, upDown, leftRight)
    End Sub

    Public Sub Print1095CInstructions(output As String, copy As String, orientation As String)
        PrintInstructions(output, copy, orientation)
    End Sub

    Public Sub SetPrinted1095C(recipId As String, trans As String)
        SetPrinted1095(recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1095C(recipId As String, trans As String)
        SetPrinted1095(recipId, trans, False)
    End Sub
End Class

''' <summary>
''' The 1094 transmittals list the payer's 1095 forms; the sheet carries the payer's saved 1094 and
''' the number of forms chosen, and those forms move to the printed list.
''' </summary>
Public MustInherit Class PrintTax1094Base(Of TSelf)
    Inherits PrintTaxSummaryBase(Of TSelf)

    ''' <summary>
    ''' The 1095 table whose forms are listed and flagged printed. TableName is the 1094 table
    ''' holding the saved transmittal.
    ''' </summary>
    Private ReadOnly _listTable As String

    Protected Sub New(host As MdiHostVm, formName As String, tableName As String, listTable As String)
        MyBase.New(host, formName, tableName)
        _listTable = listTable
    End Sub

    Public Overrides Sub PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, isCorrected As Boolean, method As Integer, printTopHalf As Boolean)
        ' Lists _listTable's forms, not the 1094 table, with isCorrected and method as filters and
        ' no extra column filter.
        FillLists(_listTable, filerId, payees, printed, sort, search, isCorrected, method, Nothing, Nothing)
    End Sub

    Protected Sub Prepare1094(compId As String, count As Integer)
        ' Takes the payer's most recent saved 1094 (highest Id). The 1094 table carries FilerId
        ' itself, so no Recipient join is needed.
        Dim boxes = Query("SELECT * FROM " & TableName & " WHERE FilerId = @FilerId ORDER BY Id DESC LIMIT 1", New SQLiteParameter("@FilerId", CInt(Val(compId))))
        ' With nothing saved, a blank row, all DBNull, is added so the sheet still prints with
        ' just the count.
        If boxes.Rows.Count = 0 Then boxes.Rows.Add(boxes.NewRow())
        ' Requires a TotalFormCount column. It is made writable so the caller's count can be
        ' written over the loaded value.
        boxes.Columns("TotalFormCount").ReadOnly = False
        boxes.Rows(0)("TotalFormCount") = count
        PrepareSummary(compId, boxes)
    End Sub

    Protected Sub SetPrinted1094(recipId As String, trans As String, printed As Boolean)
        ' The printed flag is set on the listed 1095 form, not on the 1094.
        SetPrintedFlag(_listTable, recipId, trans, printed)
    End Sub
End Class

Public Class PrintTax1094B
    Inherits PrintTax1094Base(Of PrintTax1094B)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1094-B", "IrsFormData1094B", "IrsFormData1095B")
    End Sub

    Public Sub Prepare1094B(compId As String, count As Integer)
        Prepare1094(compId, count)
    End Sub

    Public Sub Print1094B(output As String, copy As String, upDown As String, leftRight As String, formsFormat As String)
        PrintBatch(output, copy, upDown, leftRight, "0", formsFormat, 1)
    End Sub

    Public Sub SetPrinted1094B(recipId As String, trans As String)
        SetPrinted1094(recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1094B(recipId As String, trans As String)
        SetPrinted1094(recipId, trans, False)
    End Sub
End Class

Public Class PrintTax1094C
    Inherits PrintTax1094Base(Of PrintTax1094C)

    Public Sub New(host As MdiHostVm)
        MyBase.New(host, "1094-C", "IrsFormData1094C", "IrsFormData1095C")
    End Sub

    ''' <summary>Fills the lists of the payer's 1095-C forms; returns "Nothing" when there are none.</summary>
    Public Shadows Function PopulateRecipientsForPrinting(filerId As Integer, payees As ListBox, printed As ListBox, taxForm As String, sort As String, search As String, isCorrected As Boolean, method As Integer, printTopHalf As Boolean) As String
        MyBase.PopulateRecipientsForPrinting(filerId, payees, printed, taxForm, sort, search, isCorrected, method, printTopHalf)
        ' The text "Nothing" (not a null) signals that neither list received a form; otherwise the
        ' result is String.Empty. Shadows hides the base Sub for callers typed as PrintTax1094C.
        Return If(payees.Items.Count + printed.Items.Count = 0, "Nothing", String.Empty)
    End Function

    ''' <summary>authoritative tells the authoritative transmittal from the others.</summary>
    Public Sub Prepare1094C(compId As String, count As Integer, authoritative As Boolean)
        Prepare1094(compId, count)
    End Sub

    Public Sub Print1094C(output As String, upDown As String, leftRight As String, formsFormat As String, page As String)
        ' page is passed in the copy position of PrintBatch.
        PrintBatch(output, page, upDown, leftRight, "0", formsFormat, 1)
    End Sub

    Public Sub SetPrinted1094C(recipId As String, trans As String)
        SetPrinted1094(recipId, trans, True)
    End Sub

    Public Sub SetNotPrinted1094C(recipId As String, trans As String)
        SetPrinted1094(recipId, trans, False)
    End Sub
End Class

''' <summary>The print error flag of the 1099-MISC e-file copy, cleared by TaxPrint with the print flag.</summary>
Public Class EfileTax1099Misc
    ''' <summary>
    ''' Shared, so a single flag serves every instance in the process.
    ''' </summary>
    Public Shared Property BPrintError As Boolean

    ''' <summary>
    ''' The host this instance was created for, kept for its lifetime.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm

    Public Sub New(host As MdiHostVm)
        _currMdiHostVm = host
    End Sub
End Class
