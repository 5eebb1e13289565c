' Builds SQL text for a SQLite database of 1099-series and 3921 form data and returns it as
' strings for a caller to execute; nothing here runs a query itself. Two patterns repeat for each
' form type. The per-filer summary methods take a filing-method code, append an IsEFile filter,
' and leave @FilerId for the caller to bind. The ModifyView methods drop and recreate a totals
' view inside one transaction, formatting each sum through SQLite printf with the shared
' DecimalString text. The 1099-PATR and 1099-R methods change table schemas instead, and the PATR
' summary reads a column that only ModifiedTable1099Patr adds.
Partial Public Class QueryBuilder

#Region "Private Members"

#End Region

#Region "Methods for 1099Misc Forms"
	''' <summary>
	''' Returns a script that rebuilds IrsForm1099miscTotals as one row per filer, summing its
	''' finished 1099-MISC amounts. The DROP VIEW has no IF EXISTS, so the script errors when the
	''' view is absent. The same holds for every ModifyView method in this class.
	''' </summary>
	Public Shared Function ModifyView1099MiscTotals() As String
		' DecimalString is spliced in raw as printf's first argument, so it must already be a SQL
		' expression that yields the format. Because printf returns text, every amount column in
		' the view is a string, not a number. The LEFT JOIN keeps recipients that have no MISC
		' row, but their IsFinished is NULL, and HAVING IsFinished = 1 discards that group just as
		' it discards unfinished forms. IsFinished is part of GROUP BY, so a filer with 3 finished
		' and 2 unfinished forms splits into two groups, and only the group with COUNT(*) = 3
		' survives.
		Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099miscTotals;
            CREATE VIEW IrsForm1099miscTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, Misc.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtRent)) AS RENTS, Printf(" & DecimalString & ", SUM(Misc.AmtRoyalties)) AS ROYALTY, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtOtherIncome)) AS OTHER_INC, Printf(" & DecimalString & ", SUM(Misc.AmtFederalIncomeTaxWithheld)) AS FEDTX_WH, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtFishingBoatProceeds)) AS FISH_BOAT, Printf(" & DecimalString & ", SUM(Misc.AmtMedicalPayments)) AS MED_PMTS, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtSubstitutePayInLieuDivOrInt)) AS SUB_PMTS, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtCropInsuranceProceeds)) AS CROP_INS, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtExcessGoldParachutePmt)) AS PARACHUTE, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtGrossProceedsPaidAttorney)) AS ATTORNEYPAID, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtSection409ADeferrals)) AS Deferral409A, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtSection409AIncome)) AS Income409A, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtTaxWithheldState01)) AS STATETX1, Printf(" & DecimalString & ", SUM(Misc.AmtTaxWithheldState02)) AS STATETX2, 
                        Printf(" & DecimalString & ", SUM(Misc.AmtIncomeState01)) AS STATEINC1, Printf(" & DecimalString & ", SUM(Misc.AmtIncomeState02)) AS STATEINC2, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, Misc.IsFinished, Filer.Id
            HAVING Misc.IsFinished = 1;
            COMMIT;"
	End Function
#End Region

#Region "Methods for 1099Nec Forms"

	Public Shared Function Get1099NecDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' With no GROUP BY, this always yields exactly one row. When no form matches, SQLite
		' returns totalForms 0 and NULL for Id and for both sums. IfNull makes a filer whose forms
		' all hold NULL amounts sum to 0 rather than NULL. WithNEC is the constant 1 here and 0 in
		' every other summary method in this class, so rows can be told apart by it. Every summary
		' method returns the same five column names in the same order.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                                SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) AS FederalIncomeTaxWithheld,
                                                SUM(IfNull(frm.AmtNonECompensation, 0)) AS TotalAmount,
                                                1 AS WithNEC 
                                                FROM Filer f 
                                                INNER JOIN Recipient r ON f.Id = r.FilerId 
                                                INNER JOIN IrsFormData1099Nec frm ON r.Id = frm.RecipientId
                                                WHERE f.Id = @FilerId "
		' The code "0" keeps only e-filed forms (IsEFile = 1) and "1" keeps only forms not e-filed
		' (IsEFile = 0). Any other value, including an empty string or Nothing, leaves whereExpr
		' empty, so every form of the filer is counted. The match is exact string equality, so "
		' 0" or "00" also falls through to all forms.
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		' The filter begins with " and", so it only works appended directly after the WHERE clause
		' that ends the query. The trailing space on the query text keeps @FilerId and "and"
		' apart.
		Return query & whereExpr
	End Function

	''' <summary>
	''' Builds the same kind of rebuild script as the MISC view, but over IrsFormData1099Nec. It
	''' keeps the identity columns and the CountOfCOMPFEDID name used there.
	''' </summary>
	Public Shared Function ModifyView1099NecTotals() As String
		' Only non-employee compensation, federal withholding and two pairs of state tax and state
		' income are summed. As with MISC, a filer with no finished NEC form gets no row at all,
		' because HAVING drops the NULL-IsFinished group that the LEFT JOIN produces.
		Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099NecTotals;
            CREATE VIEW IrsForm1099NecTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, Nec.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtNonECompensation)) AS NonECompensation, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtFederalIncomeTaxWithheld)) AS FEDTX_WH, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtTaxWithheldState01)) AS STATETX1, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtTaxWithheldState02)) AS STATETX2, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtIncomeState01)) AS STATEINC1, 
                         Printf(" & DecimalString & ", SUM(Nec.AmtIncomeState02)) AS STATEINC2, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Nec AS Nec ON Recipient.Id = Nec.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, Nec.IsFinished, Filer.Id
            HAVING Nec.IsFinished = 1;
            COMMIT;"
	End Function

#End Region

#Region "Methods for 1099 Oid Forms"
	''' <summary>
	''' Summary for 1099-OID forms, with the same five columns as the other summary methods. Here
	''' TotalAmount adds five separate sums rather than reading one column.
	''' </summary>
	Public Shared Function Get1099OidDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' Each amount is wrapped in IfNull before it is summed, so one all-NULL column cannot turn
		' the whole addition NULL while forms exist. Example: two forms with AmtOriginalIssue 100
		' and 40 and AmtPeriodicInterest 10 and NULL, with every other added column NULL, give 140
		' + 10 + 0 + 0 + 0 = 150. Penalty, expenses, bond premium and exempt OID are not part of
		' TotalAmount. Column names such as AmtMaketDiscount must match the table exactly.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtOriginalIssue, 0)) +
                                            SUM(IfNull(frm.AmtPeriodicInterest, 0)) +
                                            SUM(IfNull(frm.AmtMaketDiscount, 0)) +
                                            SUM(IfNull(frm.AmtAcquisition, 0)) +
                                            SUM(IfNull(frm.AmtUsTreasury, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099OID frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		' Applies the same mapping as the NEC summary: "0" means e-filed only, "1" means not
		' e-filed, and any other value means no filter.
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function

	''' <summary>
	''' Rebuild script for the 1099-OID totals view, with one row per filer that has finished forms.
	''' </summary>
	Public Shared Function ModifyView1099OidTotals() As String
		' Twelve amount columns are each formatted as text by printf. State withholding comes from
		' StateTaxWithheld1 and StateTaxWithheld2 rather than the AmtTaxWithheldState names that
		' MISC and NEC read, so this view exposes those sums under different column names from
		' those views.
		Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099OidTotals;
            CREATE VIEW IrsForm1099OidTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, Oid.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(Oid.AmtOriginalIssue)) AS OriginalIssue, Printf(" & DecimalString & ", SUM(Oid.AmtPeriodicInterest)) AS PeriodicInterest, 
                        Printf(" & DecimalString & ", SUM(Oid.AmtPenalty)) AS Penalty, Printf(" & DecimalString & ", SUM(Oid.AmtFederalTax)) AS FederalTax, 
                        Printf(" & DecimalString & ", SUM(Oid.AmtMaketDiscount)) AS MaketDiscount, Printf(" & DecimalString & ", SUM(Oid.AmtAcquisition)) AS Acquisition, 
                        Printf(" & DecimalString & ", SUM(Oid.AmtUsTreasury)) AS UsTreasury, Printf(" & DecimalString & ", SUM(Oid.AmtExpenses)) AS Expenses, 
                        Printf(" & DecimalString & ", SUM(Oid.AmtBondPremium)) AS BondPremium, Printf(" & DecimalString & ", SUM(Oid.AmtExemptOID)) AS ExemptOID, 
                        Printf(" & DecimalString & ", SUM(Oid.StateTaxWithheld1)) AS StateTaxWithheld1, Printf(" & DecimalString & ", SUM(Oid.StateTaxWithheld2)) AS StateTaxWithheld2,
                        COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Oid AS Oid ON Recipient.Id = Oid.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, Oid.IsFinished, Filer.Id
            HAVING Oid.IsFinished = 1;
            COMMIT;"
	End Function

#End Region

#Region "Methods for 1099 Patr Forms"
	''' <summary>
	''' Selecting IsCoop raises a no-such-column error when IrsFormData1099Patr lacks that column,
	''' so success or failure of this statement shows whether ModifiedTable1099Patr has run. An
	''' empty table still succeeds.
	''' </summary>
	Public Shared Function Check1099PatrTable() As String
		Return "Select IsCoop from IrsFormData1099Patr;"
	End Function

	''' <summary>
	''' Returns a script that adds the AmtNonqualified and IsCoop columns to IrsFormData1099Patr.
	''' Running it a second time fails on the duplicate column, so the check above belongs before
	''' it.
	''' </summary>
	Public Shared Function ModifiedTable1099Patr() As String
		' SQLite's ALTER TABLE adds only one column per statement, which is why there are two
		' statements. A NOT NULL column can only be added with a non-NULL default, so IsCoop
		' carries DEFAULT 0, and existing rows read back as 0. AmtNonqualified is nullable and
		' stays NULL on existing rows.
		Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099Patr ADD COLUMN AmtNonqualified DECIMAL(13,2) NULL;
                ALTER TABLE IrsFormData1099Patr ADD COLUMN IsCoop BOOLEAN NOT NULL DEFAULT 0;
                COMMIT;"
	End Function
	''' <summary>
	''' The PATR summary reads AmtNonqualified, so it errors on a database where
	''' ModifiedTable1099Patr has not been applied.
	''' </summary>
	Public Shared Function Get1099PatrDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' TotalAmount is the sum of patronage, non-patronage, per-unit and nonqualified amounts,
		' with each NULL counted as 0. Example: one form with 200, NULL, 5 and 0 gives 205. SQLite
		' table names are case-insensitive, so IrsFormData1099PATR here names the same table as
		' IrsFormData1099Patr above.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtPatronage, 0)) +
                                            SUM(IfNull(frm.AmtNonPatronage, 0)) +
                                            SUM(IfNull(frm.AmtPerUnit, 0)) +
                                            SUM(IfNull(frm.AmtNonqualified, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099PATR frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function
#End Region

#Region "Methods for 1099 Q"
	''' <summary>
	''' Summary for 1099-Q forms, using the same filing-method mapping and the same five columns as
	''' the other summary methods.
	''' </summary>
	Public Shared Function Get1099QDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' IfNull(0, 0) is the constant 0, so FederalIncomeTaxWithheld is 0 whenever at least one
		' form matches and NULL when none do. Only gross distribution contributes to TotalAmount.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099Q frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function

	''' <summary>
	''' Rebuild script for the 1099-Q totals view.
	''' </summary>
	Public Shared Function ModifyView1099qTotals() As String
		' Four amounts are summed. AmtFair is exposed as a column named market, so readers must
		' use that name. Forms are counted as CountOfCOMPFEDID, and only finished forms produce a
		' row.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099QTotals;
                CREATE VIEW IrsForm1099QTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, q99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" & DecimalString & ", SUM(q99.AmtGrossDistribution)) AS GrossDistribution, Printf(" & DecimalString & ", SUM(q99.AmtEarnings)) AS Earnings, 
                         Printf(" & DecimalString & ", SUM(q99.AmtBasis)) AS Basis, Printf(" & DecimalString & ", SUM(q99.AmtFair)) AS market, 
                         COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Q AS q99 ON Recipient.Id = q99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, q99.IsFinished, Filer.Id
                HAVING q99.IsFinished = 1;
                COMMIT;"
	End Function

#End Region

#Region "Methods for 1099 R"
	''' <summary>
	''' Returns a script that recreates IrsFormData1099R with the column list shown while keeping
	''' existing rows and their Id values.
	''' </summary>
	Public Shared Function CreateTable1099R() As String
		Return "PRAGMA foreign_keys = 0;
				BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
				CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormData1099R;
				DROP TABLE IrsFormData1099R;
				CREATE TABLE IrsFormData1099R (
					Id                     INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
					RecipientId            INTEGER         NOT NULL,
					IrsForm1096Id          INT,
					RecipientIrsFormDataId INT,
					AccountNumber          NCHAR (20)      COLLATE NOCASE,
					IsFATCA                BIT             NOT NULL,
					PaymentDate            DATE            COLLATE NOCASE,
					AmtGrossDistribution   DECIMAL (13, 2),
					AmtTaxable             DECIMAL (13, 2),
					IsNotDetermined        BIT             NOT NULL,
					IsTotalDistribution    BIT             NOT NULL,
					AmtCapitalGain         DECIMAL (13, 2),
					AmtFederalTax          DECIMAL (13, 2),
					AmtInsurance           DECIMAL (13, 2),
					AmtSecurities          DECIMAL (13, 2),
					DistributionCode       NCHAR (2)       COLLATE NOCASE,
					IsIRASEPSIMPLE         BIT             NOT NULL,
					AmtOther               DECIMAL (13, 2),
					PercentOther           INT,
					YourPercentage         INT,
					AmtTotalContribution   DECIMAL (13, 2),
					AmtToIRR               DECIMAL (13, 2),
					FirstYearOfRoth        INT,
					StateTaxWithheld1      DECIMAL (13, 2),
					StateTaxWithheld2      DECIMAL (13, 2),
					State1                 NCHAR (2)       COLLATE NOCASE,
					State2                 NCHAR (2)       COLLATE NOCASE,
					StateIdNo1             NCHAR (20)      COLLATE NOCASE,
					StateIdNo2             NCHAR (20)      COLLATE NOCASE,
					StateDistribution1     DECIMAL (13, 2),
					StateDistribution2     DECIMAL (13, 2),
					LocalTaxWithheld1      DECIMAL (13, 2),
					LocalTaxWithheld2      DECIMAL (13, 2),
					Local1                 NCHAR (15)      COLLATE NOCASE,
					Local2                 NCHAR (15)      COLLATE NOCASE,
					LocalDistribution1     DECIMAL (13, 2),
					LocalDistribution2     DECIMAL (13, 2),
					IsVoid                 BIT             NOT NULL,
					IsCorrected            BIT             NOT NULL,
					TaxYear                INT             NOT NULL,
					IsPrinted              BIT             NOT NULL,
					ClientId               NCHAR (2)       NOT NULL COLLATE NOCASE,
					IsEFile                BIT             NOT NULL,
					IsFinished             BIT             NOT NULL,
					CONSTRAINT FK_IrsFormData1099rRecipient FOREIGN KEY (RecipientId)
					REFERENCES Recipient (Id) ON DELETE NO ACTION
											  ON UPDATE NO ACTION);
				INSERT INTO IrsFormData1099R (Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, IsFATCA,
                    PaymentDate, AmtGrossDistribution, AmtTaxable, IsNotDetermined, IsTotalDistribution, AmtCapitalGain,
                    AmtFederalTax, AmtInsurance, AmtSecurities, DistributionCode, IsIRASEPSIMPLE, AmtOther, PercentOther,
                    YourPercentage, AmtTotalContribution, AmtToIRR, FirstYearOfRoth, StateTaxWithheld1, StateTaxWithheld2,
                    State1, State2, StateIdNo1, StateIdNo2, StateDistribution1, StateDistribution2, LocalTaxWithheld1,
                    LocalTaxWithheld2, Local1, Local2, LocalDistribution1, LocalDistribution2,
                    IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished)
                SELECT Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, IsFATCA, PaymentDate, AmtGrossDistribution,
                    AmtTaxable, IsNotDetermined, IsTotalDistribution, AmtCapitalGain, AmtFederalTax, AmtInsurance, AmtSecurities,
                    DistributionCode, IsIRASEPSIMPLE, AmtOther, PercentOther, YourPercentage, AmtTotalContribution, AmtToIRR,
                    FirstYearOfRoth, StateTaxWithheld1, StateTaxWithheld2, State1, State2, StateIdNo1, StateIdNo2,
                    StateDistribution1, StateDistribution2, LocalTaxWithheld1, LocalTaxWithheld2, Local1, Local2,
                    LocalDistribution1, LocalDistribution2, IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished
                FROM sqlitestudio_temp_table;
				DROP TABLE sqlitestudio_temp_table;
				CREATE INDEX IX_FK_IrsFormData1099RRecipient ON IrsFormData1099R (RecipientId);
				COMMIT;
				PRAGMA foreign_keys = 1;"
	End Function

	''' <summary>
	''' Summary for 1099-R forms, with the same filter mapping and the same five columns as the
	''' others.
	''' </summary>
	Public Shared Function Get1099RDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' TotalAmount is gross distribution alone; taxable, capital gain and other amounts are not
		' added. Withholding comes from AmtFederalTax, matching the column the 1099-R view sums as
		' FederalTax.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099R frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function

	''' <summary>
	''' The view must already exist. Here the form count is exposed as FormCount rather than
	''' CountOfCOMPFEDID, so readers of this view use that name.
	''' </summary>
	Public Shared Function ModifyView1099rTotals() As String
		' Seventeen amounts are summed and formatted as text. TaxableNotDetermined is the sum of
		' AmtTaxable; the IsNotDetermined flag is not read. As in the other views, a filer appears
		' only when it has finished 1099-R forms.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099rTotals;
                CREATE VIEW IrsForm1099rTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, r99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(r99.AmtGrossDistribution)) AS GrossDistribution, 
                        Printf(" & DecimalString & ", SUM(r99.AmtTaxable)) AS TaxableNotDetermined, 
                        Printf(" & DecimalString & ", SUM(r99.AmtCapitalGain)) AS CapitalGain, Printf(" & DecimalString & ", SUM(r99.AmtFederalTax)) AS FederalTax, 
                        Printf(" & DecimalString & ", SUM(r99.AmtInsurance)) AS Insurance, Printf(" & DecimalString & ", SUM(r99.AmtSecurities)) AS Securities, 
                        Printf(" & DecimalString & ", SUM(r99.AmtOther)) AS AmtOther, Printf(" & DecimalString & ", SUM(r99.AmtTotalContribution)) AS TotalContribution, 
                        Printf(" & DecimalString & ", SUM(r99.AmtToIRR)) AS AmtToIRR, Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld1)) AS StateTax1, 
                        Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld2)) AS StateTax2, 
                        Printf(" & DecimalString & ", SUM(r99.StateDistribution1)) AS StateDistrib1, 
                        Printf(" & DecimalString & ", SUM(r99.StateDistribution2)) AS StateDistrib2, 
                        Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld1)) AS LocalTax1, 
                        Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld2)) AS LocalTax2, 
                        Printf(" & DecimalString & ", SUM(r99.LocalDistribution1)) AS LocalDistrib1, 
                        Printf(" & DecimalString & ", SUM(r99.LocalDistribution2)) AS LocalDistrib2, 
                        COUNT(*) AS FormCount
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099R AS r99 ON Recipient.Id = r99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, r99.IsFinished, Filer.Id
                HAVING r99.IsFinished = 1;
                COMMIT;"
	End Function

#End Region

#Region "Methods for 1099 S"

	''' <summary>
	''' Summary for 1099-S forms, using the shared filing-method mapping.
	''' </summary>
	Public Shared Function Get1099SDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' Withholding is the constant 0 per form, as in the 1099-Q summary. TotalAmount is gross
		' proceeds only; real-estate tax is not added.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossProceeds, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099S frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function


	''' <summary>
	''' Rebuild script for the 1099-S totals view.
	''' </summary>
	Public Shared Function ModifyView1099sTotals() As String
		' Two amounts are summed. Like the 1099-R view, the form count is named FormCount rather
		' than CountOfCOMPFEDID, so code reading this view must use that name.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099sTotals;
                CREATE VIEW IrsForm1099sTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, s99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(s99.AmtGrossProceeds)) AS Proceeds, Printf(" & DecimalString & ", SUM(s99.AmtRealEstateTax)) AS RealEstate, 
                         COUNT(*) AS FormCount
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099S AS s99 ON Recipient.Id = s99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, s99.IsFinished, Filer.Id
                HAVING s99.IsFinished = 1;
                COMMIT;"
	End Function
#End Region

#Region "Methods for 1099 SA"
	''' <summary>
	''' Summary for 1099-SA forms, using the shared filing-method mapping.
	''' </summary>
	Public Shared Function Get1099SaDataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' Withholding is the constant 0 per form. TotalAmount is the sum of AmtGrossDistribution
		' from IrsFormData1099SA.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099SA frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function

	''' <summary>
	''' Rebuild script for the 1099-SA totals view.
	''' </summary>
	Public Shared Function ModifyView1099SaTotals() As String
		' Three amounts are summed. AmtFairMaket must match the table's column spelling, and it is
		' exposed under the same name. Forms are counted as CountOfCOMPFEDID, and only finished
		' forms produce a row.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099SaTotals;
                CREATE VIEW IrsForm1099SaTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, sa99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(sa99.AmtGrossDistribution)) AS GrossDistribution, 
                        Printf(" & DecimalString & ", SUM(sa99.AmtEarnings)) AS Earnings, Printf(" & DecimalString & ", SUM(sa99.AmtFairMaket)) AS FairMaket, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Sa AS sa99 ON Recipient.Id = sa99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, sa99.IsFinished, Filer.Id
                HAVING sa99.IsFinished = 1;
                COMMIT;"
	End Function
#End Region

	''' <summary>
	''' Summary for 3921 forms, with the same five columns and filter mapping as the 1099 summaries.
	''' </summary>
	Public Shared Function Get3921DataForAll(ByRef filingMethod As String) As String
		Dim whereExpr As String = String.Empty
		' TotalAmount adds the exercise-price sum and the fair-market-value sum. Example: forms
		' with 10.00 and 25.00 and with 12.00 and NULL give 22.00 + 25.00 = 47.00. Withholding is
		' the constant 0 per form.
		Dim query = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                    SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                    SUM(IfNull(frm.AmtExercisePrice, 0)) +
                                    SUM(IfNull(frm.AmtFairMarket, 0)) AS TotalAmount,
                                    0 AS WithNEC
                                    FROM Filer f 
                                    INNER JOIN Recipient r ON f.Id = r.FilerId 
                                    INNER JOIN IrsFormData3921 frm ON r.Id = frm.RecipientId
                                    WHERE f.Id = @FilerId "
		' "0" keeps e-filed forms, "1" keeps forms not e-filed, and any other code counts all
		' forms.
		If filingMethod = "0" Then
			whereExpr = " and frm.IsEFile = 1 "
		ElseIf filingMethod = "1" Then
			whereExpr = " and frm.IsEFile = 0 "
		End If
		Return query & whereExpr
	End Function

End Class
