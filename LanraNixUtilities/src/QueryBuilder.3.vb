Imports System.Data.SQLite
Imports LanraNix.Common.OfficeProductConstants

Partial Public Class QueryBuilder

    ''' <summary>
    ''' Replaces the 1099-B totals view inside one transaction. The view must already exist,
    ''' because DROP VIEW without IF EXISTS raises an error.
    ''' </summary>
    Shared Function ModifyView1099bTotals() As String

        ' GROUP BY includes IsFinished, so a filer's finished and unfinished forms fall into
        ' separate groups and HAVING keeps only the finished one. Recipients with no 1099-B
        ' row form a NULL IsFinished group, which HAVING also drops, so the LEFT JOIN adds no
        ' rows. Example: 3 finished and 2 unfinished forms give one row summing the 3. Printf
        ' returns text, so the amount columns are strings. COUNT(*) counts the group's rows.
        Return ("BEGIN TRANSACTION;
			DROP VIEW IrsForm1099bTotals;
            CREATE VIEW IrsForm1099bTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, b99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" + DecimalString + ", SUM(b99.AmtProceeds)) AS Proceeds, Printf(" + DecimalString + ", SUM(b99.AmtCost)) AS Cost, 
                         Printf(" + DecimalString + ", SUM(b99.AmtMarketDiscount)) AS MarketDiscount, Printf(" + DecimalString + ", SUM(b99.AmtWashSales)) AS WashSales, 
                         Printf(" + DecimalString + ", SUM(b99.AmtFederalTax)) AS FederalTax, 
                         Printf(" + DecimalString + ", SUM(b99.AmtCurrentClosedContract)) AS CurrentClosedContract, 
                         Printf(" + DecimalString + ", SUM(b99.AmtPriorOpenContract)) AS PriorOpenContract, 
                         Printf(" + DecimalString + ", SUM(b99.AmtCurrentOpenContract)) AS CurrentOpenContract, 
                         Printf(" + DecimalString + ", SUM(b99.AmtAggregateProfit)) AS AggregateProfit, 
                         Printf(" + DecimalString + ", SUM(b99.AmtBartering)) AS Bartering, 
                         Printf(" + DecimalString + ", SUM(b99.StateTaxWithheld1)) AS StateTax1, Printf(" + DecimalString + ", SUM(b99.StateTaxWithheld2)) AS StateTax2, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM            Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, b99.IsFinished, Filer.Id
            HAVING b99.IsFinished = 1;
            COMMIT;")


    End Function

    Shared Function Get1099CDataForAll(ByRef filingMethod As String) As String
        ' Starting empty means any value other than "0" or "1" adds no filter, and the query
        ' covers both e-filed and non-e-filed forms. A Nothing argument compares equal to an empty
        ' string in Visual Basic, so it also falls through unfiltered.
        Dim FilingMethodSQL As String = String.Empty
        ' With aggregates and no GROUP BY, this always returns exactly one row. When no form
        ' matches, totalForms is 0 while Id and every SUM are NULL. SUM(IfNull(0, 0)) and 0 AS
        ' WithNEC are constant columns, so this query returns the same five columns as the
        ' other form queries.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtDebt, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099C frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' The SQL text ends inside the WHERE clause, so each filter begins with "and".
        If (filingMethod = "0") Then
            ' "0" keeps only forms flagged for electronic filing.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' "1" keeps only forms whose IsEFile flag is 0.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' The filter is appended last, which works only because nothing follows the WHERE clause.
        ' Any ORDER BY or GROUP BY added to sql would have to go after this fragment, not inside
        ' the base text. The trailing space in sql keeps the two pieces from running together.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' Same existence, grouping and finished-only rules as ModifyView1099bTotals.
    ''' </summary>
    Shared Function ModifyView1099CTotals() As String
        ' The script holds several statements, so it needs an executor that runs each in turn
        ' rather than only the first. DecimalString is spliced in as raw SQL text as the first
        ' Printf argument, so it must be a complete SQL expression there, such as a quoted format
        ' literal. Grouping by Filer.Id as well as the name columns keeps two filers with
        ' identical names and tax ids in separate rows.
        Return ("BEGIN TRANSACTION;
				DROP VIEW IrsForm1099cTotals;
                CREATE VIEW IrsForm1099cTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, c99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                    Printf(" + DecimalString + ", SUM(c99.AmtDebt)) AS Debt, Printf(" + DecimalString + ", SUM(c99.AmtInterest)) AS Interest, 
                    Printf(" + DecimalString + ", SUM(c99.AmtFairMarket)) AS FairMarket, 
                    COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, c99.IsFinished, Filer.Id
                HAVING c99.IsFinished = 1;
                COMMIT;")


    End Function

    ''' <summary>
    ''' Same filter and parameter rules as Get1099CDataForAll. TotalAmount is the AmtAggregate
    ''' sum and withholding is a constant zero.
    ''' </summary>
    Shared Function Get1099CapDataForAll(ByRef filingMethod As String) As String
        ' Same role as the FilingMethodSQL variable in Get1099CDataForAll: it stays empty unless
        ' the argument is exactly "0" or "1".
        Dim FilingMethodSQL As String = String.Empty
        ' AmtAggregate is summed with NULL read as 0. Forms at 300 and 450 give TotalAmount 750.
        ' FederalIncomeTaxWithheld is 0 once any row matches and NULL when none do, because SUM
        ' over zero rows yields NULL.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtAggregate, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099CAP frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' The comparison is an exact, case-sensitive string match, so " 0" or "00" fall through to
        ' the unfiltered query.
        If (filingMethod = "0") Then
            ' Appended after the @FilerId test, so the filter narrows within the single filer.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' IsEFile = 0 selects forms not marked for electronic filing.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' Returns the base text plus at most one filter fragment, with no terminating semicolon,
        ' so the caller can run it as a single statement.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' Same existence, grouping and finished-only rules as ModifyView1099bTotals.
    ''' </summary>
    Shared Function ModifyView1099CapTotals() As String
        ' NumberOfShares is summed without Printf, so it stays numeric while AmtAggregate comes
        ' back as formatted text. A reader of this view that treats all totals alike must allow
        ' for the mixed types. The view is keyed on Filer.Id, which other code can join back to
        ' Filer.
        Return ("BEGIN TRANSACTION;
				DROP VIEW IrsForm1099CapTotals;
                CREATE VIEW IrsForm1099CapTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, Cap99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(Cap99.AmtAggregate)) AS AmtAggregate, SUM(Cap99.NumberOfShares) AS NumberOfShares, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Cap AS Cap99 ON Recipient.Id = Cap99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, Cap99.IsFinished, Filer.Id
                HAVING Cap99.IsFinished = 1;
                COMMIT;")


    End Function

    ''' <summary>
    ''' Same filter and parameter rules as Get1099CDataForAll. Withholding comes from
    ''' AmtFederalTax.
    ''' </summary>
    Shared Function Get1099DivDataForAll(ByRef filingMethod As String) As String
        ' Stays empty for unrecognised filing methods, leaving every 1099-DIV form of the filer in
        ' the totals.
        Dim FilingMethodSQL As String = String.Empty
        ' TotalAmount adds six separate column sums. IfNull turns each missing amount into 0,
        ' so a form with TotalDividends 100, NonDividend 20 and the rest NULL adds 120. With
        ' no matching rows, every SUM is NULL and so is the total.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtTotalDividends, 0)) +
                                            SUM(IfNull(frm.AmtTotalCapital, 0)) +
                                            SUM(IfNull(frm.AmtNonDividend, 0)) +
                                            SUM(IfNull(frm.AmtCashLiquidation, 0)) +
                                            SUM(IfNull(frm.AmtNonCashLiquidation, 0)) +
                                            SUM(IfNull(frm.AmtExemptInterest, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099Div frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" narrows the totals to e-filed forms, "1" to the others, exactly as in the other
        ' DataForAll builders.
        If (filingMethod = "0") Then
            ' Leading and trailing spaces keep the fragment separated from the @FilerId
            ' placeholder it follows.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' Forms flagged 0 for IsEFile.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' The six summed amounts and the federal tax sum are computed over whichever rows survive
        ' this filter, so totalForms and both totals always describe the same set of forms.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' QualifiedDividend, the Section 1250 and 1202 gains, Collectibles, Expenses, ForeignTax,
    ''' Section199A and BondInterest appear here but are not part of TotalAmount in
    ''' Get1099DivDataForAll. The view and that query therefore need not agree on a single overall
    ''' figure.
    ''' </summary>
    Shared Function ModifyView1099DivTotals() As String
        ' Same existence, grouping and finished-only rules as ModifyView1099bTotals. All
        ' seventeen amount columns take their format from DecimalString.
        Return ("BEGIN TRANSACTION;
				DROP VIEW IrsForm1099DivTotals;
                CREATE VIEW IrsForm1099DivTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, div.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                Printf(" + DecimalString + ", SUM(div.AmtTotalDividends)) AS TotalDividend, Printf(" + DecimalString + ", SUM(div.AmtQualifiedDividends)) AS QualifiedDividend, 
                Printf(" + DecimalString + ", SUM(div.AmtTotalCapital)) AS TotalCapital, Printf(" + DecimalString + ", SUM(div.AmtSec1250Gain)) AS Sec1250Gain, 
                Printf(" + DecimalString + ", SUM(div.AmtSec1202Gain)) AS Sec1202Gain, Printf(" + DecimalString + ", SUM(div.AmtCollectibles)) AS Collectibles, 
                Printf(" + DecimalString + ", SUM(div.AmtNonDividend)) AS NonDividend, Printf(" + DecimalString + ", SUM(div.AmtFederalTax)) AS FederalTax, 
                Printf(" + DecimalString + ", SUM(div.AmtSection199A)) AS Section199A, Printf(" + DecimalString + ", SUM(div.AmtExpenses)) AS Expenses, 
                Printf(" + DecimalString + ", SUM(div.AmtForeignTax)) AS ForeignTax, Printf(" + DecimalString + ", SUM(div.AmtCashLiquidation)) AS Cash, 
                Printf(" + DecimalString + ", SUM(div.AmtNonCashLiquidation)) AS NonCash, Printf(" + DecimalString + ", SUM(div.AmtExemptInterest)) AS ExemptInterest, 
                Printf(" + DecimalString + ", SUM(div.AmtBondInterest)) AS BondInterest, Printf(" + DecimalString + ", SUM(div.StateTaxWithheld1)) AS StateTax1, 
                Printf(" + DecimalString + ", SUM(div.StateTaxWithheld2)) AS StateTax2, 
                COUNT(*) AS CountOfCOMPFEDID 
            FROM Filer INNER JOIN Recipient ON Filer.Id = Recipient.FilerId 
            INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id 
            LEFT OUTER JOIN IrsFormData1099Div AS div ON Recipient.Id = div.RecipientId 
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, div.IsFinished, Filer.Id 
            HAVING div.IsFinished = 1;
            COMMIT;")



    End Function

    ''' <summary>
    ''' Selecting a column checks the schema when the statement is prepared. An empty table still
    ''' succeeds, so the result rows carry no meaning and only success or failure matters to the
    ''' caller.
    ''' </summary>
    Shared Function Check1099Gtable() As String
        ' Fails with a no-such-column error on a database that lacks IsSecondTaxIdNoted, so a
        ' successful run shows the column exists.
        Return "Select IsSecondTaxIdNoted from IrsFormData1099G;"

    End Function

    ''' <summary>
    ''' Adds one column inside a transaction and leaves every existing row and column in place. It
    ''' is the upgrade step paired with Check1099Gtable, and a second run after success raises a
    ''' duplicate-column error.
    ''' </summary>
    Shared Function CreateTable1099G() As String
        ' ADD COLUMN errors if the column is already present, so run this only after
        ' Check1099Gtable fails. Existing rows read the default 0.
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099G ADD COLUMN IsSecondTaxIdNoted BIT DEFAULT 0;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Same filter and parameter rules as Get1099CDataForAll.
    ''' </summary>
    Shared Function Get1099GDataForAll(ByRef filingMethod As String) As String
        ' Empty unless the argument is "0" or "1", so the query otherwise spans every 1099-G form
        ' of the filer.
        Dim FilingMethodSQL As String = String.Empty
        ' TotalAmount is SUM(0) per row: it reads 0 whenever at least one form matches and NULL
        ' when none do. Only the federal withholding column carries real amounts for this form
        ' type. Three forms withholding 50, NULL and 25 give FederalIncomeTaxWithheld 75.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(0, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099G frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' Same exact-match test as the other builders.
        If (filingMethod = "0") Then
            ' E-filed forms only.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' Forms not flagged for electronic filing.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' The result ends after the optional filter, so the caller can still add nothing but
        ' parameters before running it.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' Same existence, grouping and finished-only rules as ModifyView1099bTotals.
    ''' </summary>
    Shared Function ModifyView1099gTotals() As String
        ' Nine amount columns are formatted through DecimalString, including both state
        ' withholding slots. A filer whose recipients all lack a finished 1099-G gets no row in
        ' this view rather than a row of zeros, because HAVING removes the NULL and unfinished
        ' groups.
        Return ("BEGIN TRANSACTION;
				DROP VIEW IrsForm1099GTotals;
                CREATE VIEW IrsForm1099GTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, g99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(g99.AmtUnemployment)) AS Unemployment, Printf(" + DecimalString + ", SUM(g99.AmtStateRefunds)) AS StateRefunds, 
                        Printf(" + DecimalString + ", SUM(g99.AmtFederalTax)) AS FederalTax, Printf(" + DecimalString + ", SUM(g99.AmtRTAA)) AS RTAA, 
                        Printf(" + DecimalString + ", SUM(g99.AmtGrants)) AS Grants, Printf(" + DecimalString + ", SUM(g99.AmtAgriculture)) AS Agriculture, 
                        Printf(" + DecimalString + ", SUM(g99.AmtMarketGain)) AS MarketGain, Printf(" + DecimalString + ", SUM(g99.StateTaxWithheld1)) AS StateTaxWithheld1, 
                        Printf(" + DecimalString + ", SUM(g99.StateTaxWithheld2)) AS StateTaxWithheld2, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, g99.IsFinished, Filer.Id
                HAVING g99.IsFinished = 1;
                COMMIT;")


    End Function

    Shared Function Get1099IntDataForAll(ByRef filingMethod As String) As String
        ' Empty by default, so unrecognised filing methods return totals across all the filer's
        ' 1099-INT forms.
        Dim FilingMethodSQL As String = String.Empty
        ' FederalIncome feeds the withholding total. TotalAmount adds six interest fields, and
        ' EarlyWithdrawal, Investment, ForeignTax, SpecifiedPrivate and BondPremiumOnTreasury
        ' are not part of it.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.FederalIncome, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.InterestIncome, 0)) +
                                            SUM(IfNull(frm.USSavingsAndTreas, 0)) +
                                            SUM(IfNull(frm.TaxExempt, 0)) +
                                            SUM(IfNull(frm.MarketDiscount, 0)) +
                                            SUM(IfNull(frm.BondPremium, 0)) +
                                            SUM(IfNull(frm.BondPremiumOnTaxExempt, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099Int frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" and "1" are the only values that add a filter.
        If (filingMethod = "0") Then
            ' Restricts to e-filed forms.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' Restricts to forms whose IsEFile is 0.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' The WHERE clause ends with the filter, so the six interest sums and the withholding sum
        ' cover the same filtered rows.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' Same existence, grouping and finished-only rules as ModifyView1099bTotals.
    ''' </summary>
    Shared Function ModifyView1099IntTotals() As String
        ' Fourteen amount columns go through Printf, including EarlyWithdrawal under the alias
        ' Penalty and SpecifiedPrivate as Private. Readers must use the aliases, not the table
        ' column names. FederalTax here sums the same FederalIncome column that
        ' Get1099IntDataForAll reports as withholding.
        Return ("BEGIN TRANSACTION;
			DROP VIEW IrsForm1099IntTotals;
            CREATE VIEW IrsForm1099IntTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, int99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" + DecimalString + ", SUM(int99.InterestIncome)) AS Interest, Printf(" + DecimalString + ", SUM(int99.EarlyWithdrawal)) AS Penalty, 
                         Printf(" + DecimalString + ", SUM(int99.USSavingsAndTreas)) AS SavingBonds, Printf(" + DecimalString + ", SUM(int99.FederalIncome)) AS FederalTax, 
                         Printf(" + DecimalString + ", SUM(int99.Investment)) AS Investment, Printf(" + DecimalString + ", SUM(int99.ForeignTax)) AS ForeignTax, 
                         Printf(" + DecimalString + ", SUM(int99.TaxExempt)) AS TaxExempt, Printf(" + DecimalString + ", SUM(int99.SpecifiedPrivate)) AS Private, 
                         Printf(" + DecimalString + ", SUM(int99.MarketDiscount)) AS Market, Printf(" + DecimalString + ", SUM(int99.BondPremium)) AS BondPremium, 
                         Printf(" + DecimalString + ", SUM(int99.BondPremiumOnTreasury)) AS Treasury, Printf(" + DecimalString + ", SUM(int99.BondPremiumOnTaxExempt)) AS TaxExemptBond, 
                         Printf(" + DecimalString + ", SUM(int99.StateTaxWithheld1)) AS StateTax1, Printf(" + DecimalString + ", SUM(int99.StateTaxWithheld2)) AS StateTax2, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Int AS int99 ON Recipient.Id = int99.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, int99.IsFinished, Filer.Id
            HAVING int99.IsFinished = 1;
            COMMIT;")


    End Function

    ''' <summary>
    ''' The probe must be a column that only exists after the rebuild. Any of InsuredProvince,
    ''' InsuredPostal or InsuredCountry would serve, since CreateTable1099Ltc adds all three
    ''' together.
    ''' </summary>
    Shared Function Check1099Ltctable() As String
        ' Probes for InsuredProvince the same way Check1099Gtable probes its column. Failure
        ' means the table predates the rebuild in CreateTable1099Ltc.
        Return "Select InsuredProvince from IrsFormData1099Ltc;"

    End Function

    ''' <summary>
    ''' Rebuilds IrsFormData1099Ltc with the insured province, postal code and country columns.
    ''' Run it only when Check1099Ltctable fails.
    ''' </summary>
    Shared Function CreateTable1099Ltc() As String
        Return "PRAGMA foreign_keys = 0;
                CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormData1099Ltc;
                DROP TABLE IrsFormData1099Ltc;
                CREATE TABLE IrsFormData1099Ltc (
                    Id                     INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
                    RecipientId            INTEGER         NOT NULL,
                    RecipientIrsFormDataId INT,
                    IrsForm1096Id          INT,
                    AccountNumber          NCHAR (20)      COLLATE NOCASE,
                    IsQualifiedContract    BOOLEAN         NOT NULL,
                    AmtGrossBenefits       DECIMAL (13, 2),
                    AmtDeathBenefits       DECIMAL (13, 2),
                    IsPerDiem              BOOLEAN         NOT NULL,
                    IsReimbursed           BOOLEAN         NOT NULL,
                    InsuredTaxId           NCHAR (11)      COLLATE NOCASE,
                    InsuredName1           NCHAR (39)      COLLATE NOCASE,
                    InsuredName2           NCHAR (39)      COLLATE NOCASE,
                    InsuredAddress1        NCHAR (39)      COLLATE NOCASE,
                    InsuredCity            NCHAR (39)      COLLATE NOCASE,
                    InsuredProvince        NCHAR (23)      COLLATE NOCASE,
                    InsuredPostal          NCHAR (15)      COLLATE NOCASE,
                    InsuredCountry         NCHAR (2)       COLLATE NOCASE,
                    InsuredState           NCHAR (2)       COLLATE NOCASE,
                    InsuredZip             NCHAR (10)      COLLATE NOCASE,
                    IsChronically          BOOLEAN         NOT NULL,
                    IsTerminally           BOOLEAN         NOT NULL,
                    DateCertified          DATE            COLLATE NOCASE,
                    IsVoid                 BOOLEAN         NOT NULL,
                    IsCorrected            BOOLEAN         NOT NULL,
                    TaxYear                INT             NOT NULL,
                    IsPrinted              BOOLEAN         NOT NULL,
                    ClientId               NCHAR (2)       NOT NULL COLLATE NOCASE,
                    IsEFile                BOOLEAN         NOT NULL,
                    IsFinished             BOOLEAN         NOT NULL,
                    CONSTRAINT FK_IrsFormData1099LtcRecipient FOREIGN KEY (RecipientId)
                    REFERENCES Recipient (Id) ON DELETE NO ACTION
                                              ON UPDATE NO ACTION);

                INSERT INTO IrsFormData1099Ltc (
                       Id, RecipientId, RecipientIrsFormDataId, IrsForm1096Id,
                       AccountNumber, IsQualifiedContract, AmtGrossBenefits, AmtDeathBenefits,
                       IsPerDiem, IsReimbursed, InsuredTaxId, InsuredName1, InsuredName2,
                       InsuredAddress1, InsuredCity, InsuredState, InsuredZip, IsChronically, IsTerminally, DateCertified,
                       IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished)
                    SELECT Id, RecipientId, RecipientIrsFormDataId, IrsForm1096Id,
                      AccountNumber, IsQualifiedContract, AmtGrossBenefits, AmtDeathBenefits,
                      IsPerDiem, IsReimbursed, InsuredTaxId, InsuredName1, InsuredName2,
                      InsuredAddress1, InsuredCity, InsuredState, InsuredZip, IsChronically, IsTerminally, DateCertified,
                      IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished
                 FROM sqlitestudio_temp_table;

                DROP TABLE sqlitestudio_temp_table;
                PRAGMA foreign_keys = 1;"
    End Function

    ''' <summary>
    ''' Lists one row per finished 1099-LTC form, with filer and recipient name and address details,
    ''' sorted by filer name and then recipient. Unlike the totals scripts it has no BEGIN and
    ''' COMMIT. It reads InsuredProvince, InsuredPostal and InsuredCountry, so reading it needs the
    ''' schema built by CreateTable1099Ltc. No IsEFile test is applied, so e-filed and other forms
    ''' both appear. The lkupCountry join contributes no columns and only filters rows.
    ''' </summary>
    Shared Function CreateView1099Ltc() As String
        ' The view must already exist, because DROP VIEW has no IF EXISTS. The INNER JOIN to
        ' lkupCountry drops forms whose recipient country code is NULL or missing from the
        ' lookup. A missing DateCertified comes back as ''. The zip columns join country code,
        ' a comma, two spaces and the postal code, so 'US' and '12345' give 'US,  12345'. If
        ' either part is NULL, the whole value is NULL.
        Return "DROP VIEW viewForm1099LtcPerRecipientPerFiler;
                CREATE VIEW viewForm1099LtcPerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,        
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, Recipient.Id AS PERSID,
                       RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       L99.IsFinished AS FINISHED, L99.ClientId AS ID_CLIENT, L99.AccountNumber AS ACCT_NO,
                       L99.IsQualifiedContract, L99.AmtGrossBenefits AS GrossBenefits, L99.AmtDeathBenefits AS DeathBenefits,
                       L99.IsPerDiem, L99.IsReimbursed, L99.InsuredTaxId, L99.InsuredName1, L99.InsuredName2,
                       L99.InsuredAddress1, L99.InsuredCity, L99.InsuredState, L99.InsuredZip, L99.InsuredProvince, L99.InsuredPostal, L99.InsuredCountry,
                       L99.IsChronically, L99.IsTerminally, ifnull(L99.DateCertified, '') AS DateCertified,
                       L99.IsVoid, L99.IsCorrected
                  FROM BusinessEntity AS RecipientEntity
                       INNER JOIN
                       Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                       INNER JOIN
                       Filer ON Recipient.FilerId = Filer.Id
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       INNER JOIN
                       lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                       INNER JOIN
                       IrsFormData1099Ltc AS L99 ON Recipient.Id = L99.RecipientId
                 WHERE (L99.IsFinished = 1) 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;"

    End Function

    Shared Function Get1099LtcDataForAll(ByRef filingMethod As String) As String
        ' Stays empty unless the argument is "0" or "1", leaving every 1099-LTC form of the filer
        ' in the count and totals.
        Dim FilingMethodSQL As String = String.Empty
        ' TotalAmount is gross plus death benefits, so 500 and 200 give 700. Withholding is a
        ' constant zero.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossBenefits, 0)) +
                                            SUM(IfNull(frm.AmtDeathBenefits, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099LTC frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' Exact string match.
        If (filingMethod = "0") Then
            ' E-filed forms only.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' Forms with IsEFile 0.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' The benefit sums and totalForms follow the same filtered rows, and the query remains one
        ' statement with no semicolon.
        Return sql & FilingMethodSQL
    End Function

    ''' <summary>
    ''' Gross and death benefits are summed separately here, while Get1099LtcDataForAll reports
    ''' their combined total. Filers whose recipients have no finished 1099-LTC are absent from the
    ''' view.
    ''' </summary>
    Shared Function ModifyView1099LtcTotals() As String
        ' Same existence, grouping and finished-only rules as ModifyView1099bTotals.
        Return ("BEGIN TRANSACTION;
				DROP VIEW IrsForm1099LtcTotals;
                CREATE VIEW IrsForm1099LtcTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, ltc99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                    Printf(" + DecimalString + ", SUM(ltc99.AmtGrossBenefits)) AS GrossBenefits, 
                    Printf(" + DecimalString + ", SUM(ltc99.AmtDeathBenefits)) AS DeathBenefits, 
                    COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Ltc AS ltc99 ON Recipient.Id = ltc99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, ltc99.IsFinished, Filer.Id
                HAVING ltc99.IsFinished = 1;
                COMMIT;")


    End Function


    Shared Function Get1099MiscDataForAll(ByRef filingMethod As String) As String
        ' Empty by default, so unrecognised filing methods total all the filer's 1099-MISC forms.
        Dim FilingMethodSQL As String = String.Empty
        ' TotalAmount adds nine payment fields, each NULL counted as 0. Withholding comes from
        ' AmtFederalIncomeTaxWithheld, and WithNEC stays a constant 0.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                                SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) AS FederalIncomeTaxWithheld,
                                                SUM(IfNull(frm.AmtRent, 0)) + 
                                                SUM(IfNull(frm.AmtRoyalties, 0)) + 
                                                SUM(IfNull(frm.AmtOtherIncome, 0)) + 
                                                SUM(IfNull(frm.AmtFishingBoatProceeds, 0)) + 
                                                SUM(IfNull(frm.AmtMedicalPayments, 0)) + 
                                                SUM(IfNull(frm.AmtSubstitutePayInLieuDivOrInt, 0)) + 
                                                SUM(IfNull(frm.AmtCropInsuranceProceeds, 0)) + 
                                                SUM(IfNull(frm.AmtGrossProceedsPaidAttorney, 0)) + 
                                                SUM(IfNull(frm.AmtExcessGoldParachutePmt, 0)) AS TotalAmount,
                                                0 AS WithNEC 
                                                FROM Filer f 
                                                INNER JOIN Recipient r ON f.Id = r.FilerId 
                                                INNER JOIN IrsFormData1099Misc frm ON r.Id = frm.RecipientId
                                                WHERE f.Id = @FilerId "

        ' "0" adds the e-file filter, "1" the opposite, and anything else adds none.
        If (filingMethod = "0") Then
            ' Keeps only e-filed forms.
            FilingMethodSQL = " and frm.IsEFile = 1 "
        ElseIf (filingMethod = "1") Then
            ' Keeps forms whose IsEFile flag is 0.
            FilingMethodSQL = " and frm.IsEFile = 0 "
        End If

        ' With no rows matching, totalForms is 0 while every sum and the nine-part TotalAmount
        ' come back NULL, so callers must read NULL as zero.
        Return sql & FilingMethodSQL
    End Function


End Class
