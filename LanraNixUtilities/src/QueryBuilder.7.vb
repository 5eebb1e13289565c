' The shared functions here only build and return SQLite command text; the caller runs it.
' Get1096DataForPrint returns one summary row per filer for a chosen form table, with counts,
' withholding and reported totals joined to the filer's business name and address. Create1096,
' Update1096 and DeleteTax1096 maintain pending ('P') rows of IrsFormData1096, and the first two
' read a Temp1096 table that the caller must create and fill before running them. CreateTableW3
' returns a script that rebuilds IrsFormDataW3 by copying its rows out, recreating the table and
' copying them back inside one transaction.
Imports System.Data.SQLite

Partial Public Class QueryBuilder

#Region "GetDataForPrint - 1096"
    ''' <summary>
    ''' Builds a two-level query. The inner subquery groups one filer's non-void rows from the
    ''' taxForm table and computes five columns, and the outer query joins Filer and BusinessEntity
    ''' to add name, address and contact fields. For example, filerId 5, "IrsFormData1099R",
    ''' isCorrected 0 and isEfiled 2 produce WHERE f.Id = 5 and frm.IsVoid = 0, then GROUP BY with
    ''' no further filters. The ByRef arguments are read but never assigned.
    ''' </summary>
    Public Shared Function Get1096DataForPrint(ByRef filerId As Integer, ByRef taxForm As String, ByRef isCorrected As Integer, ByRef isEfiled As Integer) As String
        ' taxForm is echoed back as the FormType text literal, so its single quotes are doubled to
        ' keep the literal closed.
        Dim query As String = "SELECT t1.TotalFormCount, t1.FederalTaxWithheld, t1.TotalReportedAmount, t1.WithNEC,
            t1.Id, b.EntityName1, b.EntityName2, b.AddressStreetLine1 as AddressLine1, b.AddressStreetLine2 as AddressLine2,
            b.AddressCity, b.AddressStateOrProvince, b.AddressCountryCode, b.AddressPostalCode,
            b.TaxId, b.Phone, b.Fax, b.CompContactName, b.CompContactEmail, '" + Replace(taxForm, "'", "''") + "' AS FormType FROM ("
        ' Each case supplies only the inner select list, and every case must yield the same
        ' aliases Id, TotalFormCount, FederalTaxWithheld, TotalReportedAmount and WithNEC, because
        ' the outer query reads them through t1. Callers must pass one of these table names, since
        ' any other value appends no select list before "FROM Filer".
        Select Case taxForm
            Case "IrsFormData1098"
                ' SUM(IfNull(0, 0)) is 0 for any group, so forms without a withholding field
                ' report 0. Each amount column is summed separately with NULL read as 0. For
                ' example, rows (interest 100, points NULL) and (200, 50) give 300 + 50 = 350.
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtMortgageInterest, 0)) +
                            SUM(IfNull(frm.AmtPointPaid, 0)) As TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1098E"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtLoanInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' 1098-T, like 1099-A below, reports only a form count. Both money totals are always
            ' 0.
            Case "IrsFormData1098T"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099A"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Withholding comes from AmtFederalTax, and the reported total adds proceeds and
            ' bartering.
            Case "IrsFormData1099B"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtProceeds, 0)) + 
                            SUM(IfNull(frm.AmtBartering, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Only AmtDebt counts toward the total; withholding is 0.
            Case "IrsFormData1099C"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtDebt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Cap"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtAggregate, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Six dividend and distribution columns are added into one total, and withholding
            ' comes from AmtFederalTax.
            Case "IrsFormData1099Div"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalDividends, 0)) +
                            SUM(IfNull(frm.AmtTotalCapital, 0)) +
                            SUM(IfNull(frm.AmtNonDividend, 0)) +
                            SUM(IfNull(frm.AmtCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtNonCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtExemptInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' 1099-G reports withholding only; its reported amount is always 0.
            Case "IrsFormData1099G"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' This table's columns have no Amt prefix, and withholding is read from FederalIncome.
            Case "IrsFormData1099Int"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.FederalIncome, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.InterestIncome, 0)) +
                            SUM(IfNull(frm.USSavingsAndTreas, 0)) +
                            SUM(IfNull(frm.TaxExempt, 0)) +
                            SUM(IfNull(frm.MarketDiscount, 0)) +
                            SUM(IfNull(frm.BondPremium, 0)) +
                            SUM(IfNull(frm.BondPremiumOnTaxExempt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Gross and death benefits are added; withholding is 0.
            Case "IrsFormData1099Ltc"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossBenefits, 0)) +
                            SUM(IfNull(frm.AmtDeathBenefits, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Ten payment columns are added into the total, and the column names must match the
            ' table exactly as written.
            Case "IrsFormData1099Misc"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtRent, 0)) + 
                            SUM(IfNull(frm.AmtRoyalties, 0)) + 
                            SUM(IfNull(frm.AmtOtherIncome, 0)) + 
                            SUM(IfNull(frm.AmtFishingBoatProceeds, 0)) + 
                            SUM(IfNull(frm.AmtMedicalPayments, 0)) + 
                            SUM(IfNull(frm.AmtNONEeCompensatiON, 0)) + 
                            SUM(IfNull(frm.AmtSubstitutePayInLieuDivOrInt, 0)) + 
                            SUM(IfNull(frm.AmtCropInsuranceProceeds, 0)) + 
                            SUM(IfNull(frm.AmtExcessGoldParachutePmt, 0)) + 
                            SUM(IfNull(frm.AmtGrossProceedsPaidAttorney, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' This is the only case that sets WithNEC to 1; every other case returns 0.
            Case "IrsFormData1099Nec"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtNonECompensatiON, 0)) AS TotalReportedAmount,
                            1 AS WithNEC "

            ' The identifiers, including AmtMaketDiscount, are passed to SQLite as written and
            ' must match the table's columns.
            Case "IrsFormData1099Oid"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtOriginalIssue, 0)) +
                            SUM(IfNull(frm.AmtPeriodicInterest, 0)) +
                            SUM(IfNull(frm.AmtMaketDiscount, 0)) +
                            SUM(IfNull(frm.AmtAcquisition, 0)) +
                            SUM(IfNull(frm.AmtUsTreasury, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
            ' Four patronage-related amounts are added, with withholding from AmtFederalTax.
            Case "IrsFormData1099Patr"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtPatronage, 0)) +
                            SUM(IfNull(frm.AmtNonPatronage, 0)) +
                            SUM(IfNull(frm.AmtPerUnit, 0)) +
                            SUM(IfNull(frm.AmtDomestic, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' 1099-Q, 1099-R and 1099-SA all total AmtGrossDistribution, but only 1099-R reads a
            ' withholding column.
            Case "IrsFormData1099Q"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099R"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099S"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossProceeds, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Sa"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Exercise price and fair market value are added into one total, with no withholding.
            Case "IrsFormData3921"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtExercisePrice, 0)) +
                            SUM(IfNull(frm.AmtFairMarket, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData3922"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtFMVGrant, 0)) +
                            SUM(IfNull(frm.AmtFMVExercise, 0)) +
                            SUM(IfNull(frm.AmtExercisePrice, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Eleven contribution and value columns are added into the total.
            Case "IrsFormData5498"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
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

            ' ESA contributions and rollovers are added.
            Case "IrsFormData5498Esa"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtESA, 0)) +
                            SUM(IfNull(frm.AmtRollover, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData5498Sa"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalContributions, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Winnings form the total and AmtFederalTax the withholding.
            Case "IrsFormDataW2G"
                query = query + "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtReportWinnings, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "
        End Select

        ' The same taxForm names the joined table as a double-quoted identifier, with embedded
        ' double quotes doubled. Because the joins are inner joins, a filer with no recipients, or
        ' no non-void rows in that table, forms no group and the query returns no row.
        query = query + "FROM Filer f 
                    INNER JOIN Recipient r ON f.Id = r.FilerId 
                    INNER JOIN """ + Replace(taxForm, """", """""") + """ frm ON r.Id = frm.RecipientId
                    WHERE f.Id = " + CType(filerId, String) + " and frm.IsVoid = 0 "
        ' The corrected filter is added only when isCorrected is 1. Any other value, such as 0,
        ' includes corrected and uncorrected rows alike.
        If (isCorrected = 1) Then query = query + " And frm.IsCorrected = " + CType(isCorrected, String)
        ' An isEfiled value of 2 means no e-file filter. Any other value, for example 1, is
        ' compared directly with IsEFile.
        If (isEfiled <> 2) Then query = query + " And frm.IsEFile = " + CType(isEfiled, String)
        ' Filtering on one filer id leaves at most one group. Filer is joined again as f2 only to
        ' reach the BusinessEntity row through FilerEntityId.
        query = query + " GROUP BY f.Id) AS t1 
                    INNER JOIN Filer f2 ON t1.Id = f2.Id
                    INNER JOIN BusinessEntity b ON b.id = f2.FilerEntityId;"

        Return query
    End Function

    ''' <summary>
    ''' Inserts one pending row for each Temp1096 row. The flag column named by taxForm is set to 1,
    ''' and IsNonEeCompensationOn1099Misc is always set to 0. Here taxForm is a column of
    ''' IrsFormData1096, not a table name. Temp1096 must provide totalForms,
    ''' FederalIncomeTaxWithheld, TotalAmount and FilerId.
    ''' </summary>
    Public Shared Function Create1096(ByRef taxForm As String) As String
        Return "INSERT INTO IrsFormData1096 (TotalFormCount, FederalTaxWithheld, 
                TotalReportedAmount, IsNonEeCompensationOn1099Misc, 
                FilerId, """ + Replace(taxForm, """", """""") + """, FILING) 
                SELECT totalForms, FederalIncomeTaxWithheld, 
                TotalAmount, 0, FilerId, 1, 'P' FROM TEMP1096;"
    End Function

    ''' <summary>
    ''' Three correlated subqueries copy the totals from the Temp1096 row that has the same filer
    ''' id. The outer WHERE limits the update to pending rows whose taxForm flag column is 1 and
    ''' whose filer appears in Temp1096, so rows for other forms or other FILING values are left
    ''' alone. A filer in Temp1096 that has no such row gets nothing here; Create1096 is what adds
    ''' it.
    ''' </summary>
    Public Shared Function Update1096(ByRef taxForm As String) As String
        Return "UPDATE IrsFormData1096 SET TotalFormCount = (SELECT t2.totalForms FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.filerid),
                TotalReportedAmount = (SELECT t2.TotalAmount FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.filerid),
                FederalTaxWithheld = (SELECT t2.FederalIncomeTaxWithheld FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.filerid)    
                WHERE FilerId IN (SELECT filerId FROM Temp1096 t2 
                WHERE t2.filerid= IrsFormData1096.Filerid 
                AND irsformdata1096.""" + Replace(taxForm, """", """""") + """ = 1 and IrsFormData1096.FILING='P');"
    End Function

    ''' <summary>
    ''' Removes only one filer's pending rows for the form whose flag column is 1. Rows with any
    ''' other FILING value are kept.
    ''' </summary>
    Public Shared Function DeleteTax1096(ByRef filerId As Integer, ByRef taxForm As String) As String
        Return "DELETE From IrsFormData1096 WHERE FilerId = " + CType(filerId, String) + " AND FILING = 'P' AND """ + Replace(taxForm, """", """""") + """ = 1;"
    End Function
#End Region

#Region "Create table W3 from Sqlite studio"
    Public Shared Function CreateTableW3() As String
        Return "PRAGMA foreign_keys = 0;
				BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
				CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormDataW3;
				DROP TABLE IrsFormDataW3;
				CREATE TABLE IrsFormDataW3 (
					Id                       INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
					FilerId                  INTEGER,
					ControlNo                VARCHAR (11)    COLLATE NOCASE,
					is941                    BOOLEAN         DEFAULT (0),
					isMilitary               BOOLEAN         DEFAULT (0),
					is943                    BOOLEAN         DEFAULT (0),
					is944                    BOOLEAN         DEFAULT (0),
					isCT1                    BOOLEAN         DEFAULT (0),
					isHousehold              BOOLEAN         DEFAULT (0),
					isMedicare               BOOLEAN         DEFAULT (0),
					isNoneApply              BOOLEAN         DEFAULT (0),
					is501c                   BOOLEAN         DEFAULT (0),
					isNon501c                BOOLEAN         DEFAULT (0),
					isStateLocal             BOOLEAN         DEFAULT (0),
					isFederal                BOOLEAN         DEFAULT (0),
					IsSickPay                BIT             DEFAULT (0),
					W2Num                    INTEGER,
					Establishment            VARCHAR (30)    COLLATE NOCASE,
					OtherEIN                 VARCHAR (11)    COLLATE NOCASE,
					OfficeOnly               VARCHAR (30)    COLLATE NOCASE,
					EmployerFaxNum           VARCHAR (30)    COLLATE NOCASE,
					SumWages                 DECIMAL (16, 2),
					SumFedIncomeTWH          DECIMAL (16, 2),
					SumSSWages               DECIMAL (16, 2),
					SumSSTWH                 DECIMAL (16, 2),
					SumMedicareWagesTips     DECIMAL (16, 2),
					SumMedicareTWH           DECIMAL (16, 2),
					SumSSTips                DECIMAL (16, 2),
					SumAllocatedTips         DECIMAL (16, 2),
					SumDependentCareBenefits DECIMAL (16, 2),
					SumNonqualifiedPlans     DECIMAL (16, 2),
					SumDeferred              DECIMAL (16, 2),
					ThirdPartySickPay        VARCHAR (30)    COLLATE NOCASE,
					AmtThirdPartyIncomeTax   DECIMAL (16, 2),
					StateCode                VARCHAR (2),
					StateId                  VARCHAR (20),
					SumStateWages            DECIMAL (16, 2),
					SumStateTax              DECIMAL (16, 2),
					SumLocalWages            DECIMAL (16, 2),
					SumLocalTax              DECIMAL (16, 2),
					IsEfile                  BOOLEAN,
				CONSTRAINT FK_IrsFormW3_Filer FOREIGN KEY (FilerId)
				REFERENCES Filer (Id) ON DELETE NO ACTION
									  ON UPDATE NO ACTION);
				INSERT INTO IrsFormDataW3 (Id, FilerId, ControlNo, is941, isMilitary, is943, is944, isCT1, isHousehold, isMedicare,
                    isNoneApply, is501c, isNon501c, isStateLocal, isFederal, IsSickPay, W2Num, Establishment, OtherEIN, OfficeOnly,
                    EmployerFaxNum, SumWages, SumFedIncomeTWH, SumSSWages, SumSSTWH, SumMedicareWagesTips, SumMedicareTWH, SumSSTips,
                    SumAllocatedTips, SumDependentCareBenefits, SumNonqualifiedPlans, SumDeferred, ThirdPartySickPay,
                    AmtThirdPartyIncomeTax, StateCode, StateId, SumStateWages, SumStateTax, SumLocalWages, SumLocalTax, IsEfile)
				SELECT Id, FilerId, ControlNo, is941, isMilitary, is943, is944, isCT1, isHousehold, isMedicare,
					isNoneApply, is501c, isNon501c, isStateLocal, isFederal, IsSickPay, W2Num, Establishment, OtherEIN, OfficeOnly,
					EmployerFaxNum, SumWages, SumFedIncomeTWH, SumSSWages, SumSSTWH, SumMedicareWagesTips, SumMedicareTWH, SumSSTips,
					SumAllocatedTips, SumDependentCareBenefits, SumNonqualifiedPlans, SumDeferred, ThirdPartySickPay, AmtThirdPartyIncomeTax,
					StateCode, StateId, SumStateWages, SumStateTax, SumLocalWages, SumLocalTax, IsEfile FROM sqlitestudio_temp_table;
				DROP TABLE sqlitestudio_temp_table;
				COMMIT;
				PRAGMA foreign_keys = 1;"
    End Function
#End Region

End Class
