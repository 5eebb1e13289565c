' Builds SQL text that summarises one filer's forms of a single kind. The summary gives the form
' count, the printed count, the withheld federal tax, a total of reported amounts and a WithNEC
' flag. Get1096Data first writes the count columns that every form shares. It then appends the
' aggregate columns chosen by the form table name, adds the joins from filer through recipient to
' that form table, and applies optional correction and e-file filters. The caller runs the
' returned string, since nothing here touches a database.
Partial Public Class QueryBuilder
    ''' <summary>
    ''' taxForm serves as both the table name and the selector for which amount columns are summed.
    ''' The ByRef parameters are only read and never reassigned, so the caller's variables are left
    ''' unchanged.
    ''' </summary>
    Public Shared Function Get1096Data(ByRef filerId As Integer, ByRef taxForm As String, ByRef isCorrected As Integer, ByRef isEfiled As Integer) As String
        ' COUNT(1) counts one row per form row reached through the joins, so a filer with three
        ' recipients holding two forms each gets a TotalFormCount of 6. The CASE counts only rows
        ' whose IsPrinted is exactly 1, so 0 or NULL adds nothing. The trailing comma relies on a
        ' branch below to supply the next columns.
        Dim sQuery As String = "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                SUM(CASE when frm.IsPrinted = 1 then 1 else 0 end) TotalPrinted, "

        ' Each branch adds the same three aliases, FederalTaxWithheld, TotalReportedAmount and
        ' WithNEC, so callers can read every form's summary with one column layout.
        Select Case taxForm
            Case "IrsFormData1098"
                ' SUM(IfNull(0, 0)) adds 0 per matched row, so forms with no withholding column
                ' still return a numeric FederalTaxWithheld alias. Each amount is wrapped in
                ' IfNull so that a column that is NULL on every row contributes 0. Without this,
                ' that SUM would be NULL and the + would make TotalReportedAmount NULL. For
                ' example, interest summing to 500 with all points NULL gives 500 instead of NULL.
                sQuery &= "SUM(IfNull(0, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtMortgageInterest, 0)) +
                            SUM(IfNull(frm.AmtPointPaid, 0)) As TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1098E"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtLoanInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            ' Both 1098T and 1099A sum no amount columns, so their totals come back as 0 and only
            ' the two counts carry information.
            Case "IrsFormData1098T"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099A"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099B"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtProceeds, 0)) + 
                            SUM(IfNull(frm.AmtBartering, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099C"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtDebt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Cap"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtAggregate, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Div"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalDividends, 0)) +
                            SUM(IfNull(frm.AmtTotalCapital, 0)) +
                            SUM(IfNull(frm.AmtNonDividend, 0)) +
                            SUM(IfNull(frm.AmtCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtNonCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtExemptInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099G"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Int"
                ' This branch reads withholding from FederalIncome and uses unprefixed column
                ' names, unlike the Amt-prefixed columns of most other tables, so these names must
                ' match that table's columns exactly.
                sQuery &= "SUM(IfNull(frm.FederalIncome, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.InterestIncome, 0)) +
                            SUM(IfNull(frm.USSavingsAndTreas, 0)) +
                            SUM(IfNull(frm.TaxExempt, 0)) +
                            SUM(IfNull(frm.MarketDiscount, 0)) +
                            SUM(IfNull(frm.BondPremium, 0)) +
                            SUM(IfNull(frm.BondPremiumOnTaxExempt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Ltc"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossBenefits, 0)) +
                            SUM(IfNull(frm.AmtDeathBenefits, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Misc"
                sQuery &= "SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtRent, 0)) + 
                            SUM(IfNull(frm.AmtRoyalties, 0)) + 
                            SUM(IfNull(frm.AmtOtherIncome, 0)) + 
                            SUM(IfNull(frm.AmtFishingBoatProceeds, 0)) + 
                            SUM(IfNull(frm.AmtMedicalPayments, 0)) + 
                            SUM(IfNull(frm.AmtSubstitutePayInLieuDivOrInt, 0)) + 
                            SUM(IfNull(frm.AmtCropInsuranceProceeds, 0)) + 
                            SUM(IfNull(frm.AmtExcessGoldParachutePmt, 0)) + 
                            SUM(IfNull(frm.AmtGrossProceedsPaidAttorney, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            ' Only the NEC branch sets WithNEC to 1, which lets the caller tell this summary apart
            ' from the others that share the same layout.
            Case "IrsFormData1099Nec"
                sQuery &= "SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtNonECompensatiON, 0)) AS TotalReportedAmount,
                            1 AS WithNEC "
            Case "IrsFormData1099Oid"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtOriginalIssue, 0)) +
                            SUM(IfNull(frm.AmtPeriodicInterest, 0)) +
                            SUM(IfNull(frm.AmtMaketDiscount, 0)) +
                            SUM(IfNull(frm.AmtAcquisition, 0)) +
                            SUM(IfNull(frm.AmtUsTreasury, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Patr"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtPatronage, 0)) +
                            SUM(IfNull(frm.AmtNonPatronage, 0)) +
                            SUM(IfNull(frm.AmtPerUnit, 0)) +
                            SUM(IfNull(frm.AmtDomestic, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Q"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            ' The 1099R, 1099Q and 1099Sa branches all total AmtGrossDistribution, but only 1099R
            ' also sums withholding from AmtFederalTax.
            Case "IrsFormData1099R"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099S"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossProceeds, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData1099Sa"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData3921"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtExercisePrice, 0)) +
                            SUM(IfNull(frm.AmtFairMarket, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData3922"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtFMVGrant, 0)) +
                            SUM(IfNull(frm.AmtFMVExercise, 0)) +
                            SUM(IfNull(frm.AmtExercisePrice, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData5498"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtIraContributions, 0)) +
                            SUM(IfNull(frm.AmtRollover, 0)) +
                            SUM(IfNull(frm.AmtRothIraConversion, 0)) +
                            SUM(IfNull(frm.AmtRecharacterized, 0)) +
                            SUM(IfNull(frm.AmtFairMarket, 0)) +
                            SUM(IfNull(frm.AmtSEP, 0)) +
                            SUM(IfNull(frm.AmtSIMPLE, 0)) +
                            SUM(IfNull(frm.AmtRothIRA, 0)) +
                            SUM(IfNull(frm.AmtRMD, 0)) +
                            SUM(IfNull(frm.AmtPostponed, 0)) +
                            SUM(IfNull(frm.AmtRepayments, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData5498Esa"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtESA, 0)) +
                            SUM(IfNull(frm.AmtRollover, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormData5498Sa"
                sQuery &= "SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalContributions, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            Case "IrsFormDataW2G"
                sQuery &= "SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtReportWinnings, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
        End Select

        ' The joins run from Filer to Recipient on FilerId and then to the form table on
        ' RecipientId, so only forms belonging to this filer's recipients are counted. taxForm is
        ' wrapped in double quotes as an identifier, with any embedded quote doubled, so a name
        ' like a"b is emitted as "a""b". filerId is an Integer, so concatenating it adds digits
        ' only. No GROUP BY is added, and the aggregate yields one row for the single Id in the
        ' WHERE clause.
        sQuery = sQuery & "FROM Filer f 
                    INNER JOIN Recipient r ON f.Id = r.FilerId 
                    INNER JOIN """ & Replace(taxForm, """", """""") & """ frm ON r.Id = frm.RecipientId
                    WHERE f.Id = " & filerId

        ' Only the value 1 filters to corrected forms. A 0 or any other value adds no condition,
        ' so corrected and uncorrected forms are both counted.
        If isCorrected = 1 Then
            sQuery = sQuery & " And frm.IsCorrected = " & isCorrected
        End If

        ' A value of 2 means no e-file filter. Any other value is compared directly against
        ' IsEFile, so 0 selects rows whose IsEFile is 0 and 1 selects rows whose IsEFile is 1.
        If isEfiled <> 2 Then
            sQuery = sQuery & " And frm.IsEFile = " & isEfiled
        End If

        ' The conditions are joined with And, so both filters can apply together. For example,
        ' filerId 7 with isCorrected 1 and isEfiled 0 ends the text with WHERE f.Id = 7 And
        ' frm.IsCorrected = 1 And frm.IsEFile = 0.
        Return sQuery
    End Function

End Class
