Imports System.Data.SQLite

''' <summary>
''' The W-3 of one payer: the totals of its saved W-2s (all states, or those of one state), with
''' the payer's W-3 row (control number, establishment, other EIN, kind of payer and employer,
''' third-party sick pay) in IrsFormDataW3.
''' </summary>
Public Class IrsFormW3Vm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormDataW3),
            "SumAllocatedTips=AllocatedTips;ControlNo;SumDeferred=DeferredCompensation;" &
            "SumDependentCareBenefits=DependentCareBenefits;Establishment;EmployerFaxNum=FaxNum;" &
            "SumFedIncomeTWH=FedTax;AmtThirdPartyIncomeTax=IncomeBySickPay;" &
            "IsSickPay=IsThirdPartySickPay;SumLocalTax=LocalIncome;SumLocalWages=LocalWages;" &
            "SumMedicareTWH=MedicareTax;SumMedicareWagesTips=MedicareWagesTips;" &
            "SumNonqualifiedPlans=NonqualifiedPlans;OfficeOnly;OtherEIN;SumSSTWH=SsTax;SumSSTips=SsTips;" &
            "SumSSWages=SsWages;StateCode;SumStateTax=StateIncome;SumStateWages=StateWages;" &
            "W2Num=TotalW2;SumWages=Wages;")
    End Sub

    Public Property Id As Integer
    Public Property DtTaxStates As New DataTable
    Public Property AllocatedTips As String
    Public Property ContactPerson As String
    Public Property ControlNo As String
    Public Property DeferredCompensation As String
    Public Property DependentCareBenefits As String
    Public Property Email As String
    Public Property Establishment As String
    Public Property FaxNum As String
    Public Property FedTax As String
    Public Property IncomeBySickPay As String
    Public Property IsThirdPartySickPay As Boolean
    Public Property KindOfEmployer As String
    Public Property KindOfPayer As String
    Public Property LocalIncome As String
    Public Property LocalWages As String
    Public Property MedicareTax As String
    Public Property MedicareWagesTips As String
    Public Property NonqualifiedPlans As String
    Public Property OfficeOnly As String
    Public Property OtherEin As String
    Public Property PhoneNum As String
    Public Property SsTax As String
    Public Property SsTips As String
    Public Property SsWages As String
    Public Property StateCode As String
    Public Property StateIncome As String
    Public Property StateWages As String
    Public Property TotalW2 As String
    Public Property Wages As String

    ''' <summary>The flag columns of box b (kind of payer) and box c (kind of employer), by the texts the lists show.</summary>
    Friend Shared ReadOnly PayerFlags As String()() = {
        New String() {"941", "is941"}, New String() {"Military", "isMilitary"}, New String() {"943", "is943"},
        New String() {"944", "is944"}, New String() {"CT-1", "isCT1"}, New String() {"Hshld", "isHousehold"},
        New String() {"Household", "isHousehold"}, New String() {"Medicare", "isMedicare"}}
    Friend Shared ReadOnly EmployerFlags As String()() = {
        New String() {"None Apply", "isNoneApply"}, New String() {"501c non-govt.", "is501c"},
        New String() {"State/local non-501c", "isNon501c"}, New String() {"State/local 501c", "isStateLocal"},
        New String() {"Federal govt.", "isFederal"}}

    ''' <summary>Each flag column set to whether its text is the one chosen.</summary>
    Friend Shared Sub AddFlags(values As Dictionary(Of String, Object), flags As String()(), chosen As String)
        For Each f In flags
            If Not values.ContainsKey(f(1)) OrElse Not CBool(values(f(1))) Then
                values(f(1)) = If(chosen, "").IndexOf(f(0), StringComparison.OrdinalIgnoreCase) >= 0
            End If
        Next
    End Sub

    ''' <summary>Boxes 12 codes that count as deferred compensation (W-3 box 12a).</summary>
    Friend Const Deferred As String = "('D','E','F','G','H','S','Y','AA','BB','EE')"

    Private Shared Function W2Where(filing As Integer) As String
        Return " FROM Recipient r INNER JOIN IrsFormDataW2 w ON w.RecipientId = r.Id WHERE r.FilerId = @FilerId AND w.IsFinished = 1" & FilingFilter(filing, "w")
    End Function

    ''' <summary>
    ''' Fills DtTax with the totals of the payer's W-2s and its saved W-3 row; with a state code,
    ''' only the W-2s that report that state.
    ''' </summary>
    Public Overloads Function RetrieveTaxData(filerId As Integer, filing As Integer, stateCode As String, stateId As String) As DataTable
        CurrFilerId = filerId
        Dim stateFilter = If(String.IsNullOrEmpty(stateCode), "", " AND (w.StateCode1 = @State OR w.StateCode2 = @State)")
        Dim amt = Function(col As String) "SUM(CASE WHEN w.Code" & col & " IN " & Deferred & " THEN IfNull(w.Amt" & col & ", 0) ELSE 0 END)"
        DtTax = Query("SELECT t.*, w3.ControlNo, w3.Establishment, w3.OtherEIN, w3.OfficeOnly, w3.EmployerFaxNum, w3.ThirdPartySickPay, IfNull(w3.IsSickPay, 0) AS IsSickPay, " &
                      "w3.AmtThirdPartyIncomeTax, w3.is941, w3.isMilitary, w3.is943, w3.is944, w3.isCT1, w3.isHousehold, w3.isMedicare, " &
                      "w3.isNoneApply, w3.is501c, w3.isNon501c, w3.isStateLocal, w3.isFederal FROM (SELECT @FilerId AS FilerId, COUNT(1) AS W2Num, " &
                      "SUM(w.AmtWages) AS SumWages, SUM(w.AmtFedIncomeTWH) AS SumFedIncomeTWH, SUM(w.AmtSSWages) AS SumSSWages, " &
                      "SUM(w.AmtSSTWH) AS SumSSTWH, SUM(w.AmtMedicareWagesTips) AS SumMedicareWagesTips, SUM(w.AmtMedicareTWH) AS SumMedicareTWH, " &
                      "SUM(w.AmtSSTips) AS SumSSTips, SUM(w.AmtAllocatedTips) AS SumAllocatedTips, SUM(w.AmtDependentCareBenefits) AS SumDependentCareBenefits, " &
                      "SUM(w.AmtNonqualifiedPlans) AS SumNonqualifiedPlans, " & amt("A") & " + " & amt("B") & " + " & amt("C") & " + " & amt("D") & " AS SumDeferred" &
                      W2Where(filing) & stateFilter & ") t LEFT JOIN IrsFormDataW3 w3 ON w3.FilerId = t.FilerId",
                      New SQLiteParameter("@FilerId", filerId), New SQLiteParameter("@State", If(stateCode, "")))
        Return DtTax
    End Function

    ''' <summary>
    ''' Fills DtTaxStates with Id 0 for all states, then one row a state the W-2s report, with the
    ''' state and local wages and taxes of that state (StateWages, StateTax, LocalWages, LocalTax).
    ''' </summary>
    Public Sub RetrieveTaxStates(filerId As Integer, filing As Integer)
        Dim slots = "WITH s AS (SELECT w.StateCode1 AS StateCode, w.StateId1 AS StateId, w.AmtStateWages1 AS StateWages, w.AmtStateIncome1 AS StateTax, " &
                    "w.AmtLocalWages1 AS LocalWages, w.AmtLocalIncome1 AS LocalTax" & W2Where(filing) &
                    " UNION ALL SELECT w.StateCode2, w.StateId2, w.AmtStateWages2, w.AmtStateIncome2, w.AmtLocalWages2, w.AmtLocalIncome2" & W2Where(filing) & ") "
        Dim sums = "SUM(StateWages) AS StateWages, SUM(StateTax) AS StateTax, SUM(LocalWages) AS LocalWages, SUM(LocalTax) AS LocalTax"
        DtTaxStates = Query(slots & "SELECT 0 AS Id, 'All' AS StateCode, '' AS StateId, " & sums & " FROM s UNION ALL " &
                            "SELECT ROW_NUMBER() OVER (ORDER BY StateCode), StateCode, MAX(StateId), " & sums &
                            " FROM s WHERE IfNull(StateCode, '') <> '' GROUP BY StateCode", New SQLiteParameter("@FilerId", filerId))
    End Sub

    ''' <summary>Saves the payer's W-3 row and the contact typed on it.</summary>
    Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
        Dim flags As New Dictionary(Of String, Object)
        AddFlags(flags, PayerFlags, KindOfPayer)
        AddFlags(flags, EmployerFlags, KindOfEmployer)
        Dim result = SaveForFiler(CurrFilerId, flags)
        If result.Count = 0 Then SaveFilerContact(CurrFilerId, ContactPerson, PhoneNum, FaxNum, Email)
        Return result
    End Function

End Class
