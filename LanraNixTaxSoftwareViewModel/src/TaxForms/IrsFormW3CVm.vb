Imports System.Data.SQLite

''' <summary>
''' The W-3C of one payer for one corrected year: the totals of its saved W-2Cs of that year
''' (previously reported and correct), with the payer's W-3C row of that year in IrsFormDataW3c.
''' </summary>
Public Class IrsFormW3CVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Here the map's column names already carry the Correct or Reported side, and only
    ''' EmployerFaxNum is renamed, to FaxNum. ContactPerson, PhoneNum, Email and the two kind-of
    ''' texts have no entry. UpdateTaxData saves them another way.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormDataW3c),
            "AllocatedTipsCorrect;AllocatedTipsReported;AmtLocalTaxCorrect;AmtLocalTaxReported;" &
            "AmtLocalWagesCorrect;AmtLocalWagesReported;AmtStateTaxCorrect;AmtStateTaxReported;" &
            "AmtStateWagesCorrect;AmtStateWagesReported;DependentCareCorrect;DependentCareReported;" &
            "EinCorrect;EinReported;EstablishmentCorrect;EstablishmentReported;Explanation1;" &
            "Explanation2;EmployerFaxNum=FaxNum;FederalTaxCorrect;FederalTaxReported;IsNo;IsSickPay;" &
            "IsYes;MedicareTaxCorrect;MedicareTaxReported;MedicareWagesCorrect;MedicareWagesReported;" &
            "NonqualifiedPlansCorrect;NonqualifiedPlansReported;ReturnDate;SStaxCorrect;SStaxReported;" &
            "SStipsCorrect;SStipsReported;SSwagesCorrect;SSwagesReported;StateCodeCorrect;" &
            "StateCodeReported;StateIdCorrect;StateIdReported;ThirdPartyTaxCorrect;" &
            "ThirdPartyTaxReported;TotalFormCount;WagesCorrect;WagesReported;YearCorrected;")
    End Sub

    ''' <summary>
    ''' DtYearCorrected is the list of corrected years that RetrieveYearData fills. DtOtherData is
    ''' the saved W-3C row of one year, filled by Getw3COtherDataByYear.
    ''' </summary>
    Public Property DtYearCorrected As New DataTable
    Public Property DtTaxStates As New DataTable
    Public Property DtOtherData As New DataTable
    Public Property AllocatedTipsCorrect As String
    Public Property AllocatedTipsReported As String
    Public Property AmtLocalTaxCorrect As String
    Public Property AmtLocalTaxReported As String
    Public Property AmtLocalWagesCorrect As String
    Public Property AmtLocalWagesReported As String
    Public Property AmtStateTaxCorrect As String
    Public Property AmtStateTaxReported As String
    Public Property AmtStateWagesCorrect As String
    Public Property AmtStateWagesReported As String
    Public Property ContactPerson As String
    Public Property DependentCareCorrect As String
    Public Property DependentCareReported As String
    Public Property EinCorrect As String
    Public Property EinReported As String
    Public Property Email As String
    Public Property EstablishmentCorrect As String
    Public Property EstablishmentReported As String
    Public Property Explanation1 As String
    Public Property Explanation2 As String
    Public Property FaxNum As String
    Public Property FederalTaxCorrect As String
    Public Property FederalTaxReported As String
    Public Property IsNo As Boolean
    Public Property IsSickPay As Boolean
    Public Property IsYes As Boolean
    ''' <summary>
    ''' KindOfPayer and KindOfEmployer hold the chosen list text. UpdateTaxData turns each text into
    ''' the True or False flag columns of the row.
    ''' </summary>
    Public Property KindOfEmployer As String
    Public Property KindOfPayer As String
    Public Property MedicareTaxCorrect As String
    Public Property MedicareTaxReported As String
    Public Property MedicareWagesCorrect As String
    Public Property MedicareWagesReported As String
    Public Property NonqualifiedPlansCorrect As String
    Public Property NonqualifiedPlansReported As String
    Public Property OfficeOnly As String
    Public Property PhoneNum As String
    Public Property ReturnDate As String
    Public Property SStaxCorrect As String
    Public Property SStaxReported As String
    Public Property SStipsCorrect As String
    Public Property SStipsReported As String
    Public Property SSwagesCorrect As String
    Public Property SSwagesReported As String
    Public Property StateCodeCorrect As String
    Public Property StateCodeReported As String
    Public Property StateIdCorrect As String
    Public Property StateIdReported As String
    Public Property ThirdPartyTaxCorrect As String
    Public Property ThirdPartyTaxReported As String
    Public Property TotalFormCount As String
    Public Property WagesCorrect As String
    Public Property WagesReported As String
    Public Property YearCorrected As String

    ''' <summary>
    ''' Each name X stands for the pair of IrsFormDataW2c columns XReported and XCorrect. For
    ''' example, Wages becomes SUM(c.WagesReported) AS WagesReported and SUM(c.WagesCorrect) AS
    ''' WagesCorrect. A name belongs here only when both columns exist.
    ''' </summary>
    Private Const Pairs As String = "Wages,FederalTax,SSwages,SStax,MedicareWages,MedicareTax,SStips,AllocatedTips,DependentCare,NonqualifiedPlans"

    Private Shared Function W2cWhere(filing As Integer) As String
        Return " FROM Recipient r INNER JOIN IrsFormDataW2c c ON c.RecipientId = r.Id WHERE r.FilerId = @FilerId AND c.IsFinished = 1 AND c.YearCorrected = @Year" & FilingFilter(filing, "c")
    End Function

    ''' <summary>Fills DtYearCorrected: Id 0 for none, then each year the payer's W-2Cs correct.</summary>
    Public Sub RetrieveYearData(filerId As Integer, filing As Integer)
        ' CurrFilerId is set here so that a later UpdateTaxData saves for this payer.
        CurrFilerId = filerId
        ' Window numbering runs after GROUP BY, so each distinct year appears once. Two W-2Cs of
        ' one year and one of a later year give three rows: Id 0 blank, Id 1 the earlier year, and
        ' Id 2 the later. The cast to text keeps the column the same type as the blank first row.
        DtYearCorrected = Query("SELECT 0 AS Id, '' AS YearCorrected UNION ALL SELECT ROW_NUMBER() OVER (ORDER BY c.YearCorrected), CAST(c.YearCorrected AS TEXT)" &
                                " FROM Recipient r INNER JOIN IrsFormDataW2c c ON c.RecipientId = r.Id WHERE r.FilerId = @FilerId AND c.IsFinished = 1 AND c.YearCorrected IS NOT NULL" &
                                FilingFilter(filing, "c") & " GROUP BY c.YearCorrected", New SQLiteParameter("@FilerId", filerId))
    End Sub

    ''' <summary>Fills DtOtherData with the payer's saved W-3C row of that year.</summary>
    Public Sub Getw3COtherDataByYear(filerId As Integer, year As String)
        ' The year is matched as a text parameter. No filing filter applies, so a payer has one
        ' W-3C row for each year.
        DtOtherData = Query("SELECT * FROM IrsFormDataW3c WHERE FilerId = @FilerId AND YearCorrected = @Year",
                            New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@Year", year))
    End Sub

    ''' <summary>
    ''' Fills DtTaxStates: Id 0 with state X for all, then one row a corrected and reported state
    ''' pair of the year's W-2Cs with the reported state and local amounts.
    ''' </summary>
    Public Sub RetrieveTaxStates(filerId As Integer, filing As Integer, year As String)
        ' Slot 1 and slot 2 are renamed to common names so the two halves stack in one union. The
        ' reported state code and ID come out as StateCode and StateId.
        Dim slot = Function(n As String) "SELECT c.StateCode" & n & "Correct AS StateCodeCorrect, c.StateId" & n & "Correct AS StateIdCorrect, c.StateCode" & n &
                       "Reported AS StateCode, c.StateId" & n & "Reported AS StateId, c.AmtStateTax" & n & "Reported AS StateTax, c.AmtStateWages" & n &
                       "Reported AS StateWages, c.AmtLocalWages" & n & "Reported AS LocalWages, c.AmtLocalTax" & n & "Reported AS LocalTax" & W2cWhere(filing)
        Dim sums = "SUM(StateTax) AS StateTax, SUM(StateWages) AS StateWages, SUM(LocalWages) AS LocalWages, SUM(LocalTax) AS LocalTax"
        ' Row 0 ('X') sums every slot row, including slots with no corrected state. The numbered
        ' rows skip those slots, so row 0 can exceed their total. A W-2C moving wages from state A
        ' to B and another correcting B in place give two rows. MAX picks one ID when a pair has
        ' several.
        DtTaxStates = Query("WITH s AS (" & slot("1") & " UNION ALL " & slot("2") & ") SELECT 0 AS Id, 'X' AS StateCodeCorrect, '' AS StateIdCorrect, 'X' AS StateCode, '' AS StateId, " &
                            sums & " FROM s UNION ALL SELECT ROW_NUMBER() OVER (ORDER BY StateCodeCorrect, StateCode), StateCodeCorrect, MAX(StateIdCorrect), StateCode, MAX(StateId), " &
                            sums & " FROM s WHERE IfNull(StateCodeCorrect, '') <> '' GROUP BY StateCodeCorrect, StateCode",
                            New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@Year", year))
    End Sub

    ''' <summary>
    ''' Fills DtTax with the count and the reported and correct totals of the year's W-2Cs; with a
    ''' corrected state other than X, only those that correct that state from the reported one.
    ''' </summary>
    Public Overloads Function RetrieveTaxData(filerId As Integer, filing As Integer, stateCorrect As String, stateIdCorrect As String,
                                              stateReported As String, stateIdReported As String, year As String) As DataTable
        CurrFilerId = filerId
        ' YearCorrected is a mapped property and the key UpdateTaxData hands to SaveForFiler, so
        ' this call must come before saving.
        YearCorrected = year
        ' A blank or "X" corrected state means all W-2Cs. Otherwise a W-2C counts when either slot
        ' corrects to @State from @Reported. IfNull lets a slot with no reported state match a
        ' blank stateReported.
        Dim stateFilter = If(String.IsNullOrEmpty(stateCorrect) OrElse stateCorrect = "X", "",
            " AND ((c.StateCode1Correct = @State AND IfNull(c.StateCode1Reported, '') = @Reported) OR (c.StateCode2Correct = @State AND IfNull(c.StateCode2Reported, '') = @Reported))")
        ' The ten names of Pairs give twenty SUM expressions, reported before correct for each
        ' box.
        Dim sums = String.Join(", ", Pairs.Split(","c).SelectMany(Function(p) {"SUM(c." & p & "Reported) AS " & p & "Reported", "SUM(c." & p & "Correct) AS " & p & "Correct"}))
        ' Deferred compensation (W-3C box 12a): the box 12 amounts whose codes count as deferred.
        Dim deferred = Function(side As String) String.Join(" + ", "ABCD".Select(Function(l) "SUM(CASE WHEN c." & side & "Code" & l & " IN " & IrsFormW3Vm.Deferred & " THEN IfNull(c." & side & "Amt" & l & ", 0) ELSE 0 END)"))
        ' Each side adds four CASE sums, one per box 12 letter, for example c.ReportedCodeA with
        ' c.ReportedAmtA. Using IrsFormW3Vm.Deferred makes the W-3 and W-3C count the same codes.
        ' IfNull turns a missing amount into 0.
        sums &= ", " & deferred("Reported") & " AS DeferredCompReported, " & deferred("Correct") & " AS DeferredCompCorrect"
        ' With no GROUP BY, the query returns exactly one row. When no W-2C matches,
        ' TotalFormCount is 0 and the plain SUMs are NULL. A Nothing state is passed as "".
        DtTax = Query("SELECT @FilerId AS FilerId, COUNT(1) AS TotalFormCount, " & sums & W2cWhere(filing) & stateFilter,
                      New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@Year", year),
                      New SQLiteParameter("@State", If(stateCorrect, "")), New SQLiteParameter("@Reported", If(stateReported, "")))
        Return DtTax
    End Function

    ''' <summary>Saves the payer's W-3C row of the corrected year and the contact typed on it.</summary>
    Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
        Dim flags As New Dictionary(Of String, Object)
        Dim w3Flags As New Dictionary(Of String, Object)
        ' The flags are built under the W-3 column names first. AddFlags never turns a True back
        ' to False, so two texts naming one flag cannot undo each other. For example, KindOfPayer
        ' "943" gives is943 True and the other payer flags False.
        IrsFormW3Vm.AddFlags(w3Flags, IrsFormW3Vm.PayerFlags, KindOfPayer)
        IrsFormW3Vm.AddFlags(w3Flags, IrsFormW3Vm.EmployerFlags, KindOfEmployer)
        ' The W-3C names the same boxes a little differently.
        For Each kv In w3Flags
            ' The case-sensitive replacements run in this order. isNon501c and isStateLocal are
            ' renamed before is501c is matched, and neither result contains "is501c", so no name
            ' is renamed twice.
            Dim column = kv.Key.Replace("isHousehold", "IsHouseHold").Replace("isNon501c", "IsStateNon501c").Replace("isStateLocal", "IsState501c").
                Replace("is501c", "Is501cNon").Replace("isFederal", "IsFedGov")
            ' Only names that ColumnType returns something for are kept; the rest are dropped
            ' without error.
            If ColumnType(column) IsNot Nothing Then flags(column) = kv.Value
        Next
        Dim result = SaveForFiler(CurrFilerId, flags, {"YearCorrected"})
        ' The contact is written only when SaveForFiler returns an empty dictionary, so a failed
        ' row save leaves the contact untouched.
        If result.Count = 0 Then SaveFilerContact(CurrFilerId, ContactPerson, PhoneNum, FaxNum, Email)
        Return result
    End Function

End Class
