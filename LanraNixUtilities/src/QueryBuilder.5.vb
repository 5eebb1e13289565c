' Builds SQLite statement text for several IRS form types; nothing here runs it, so callers
' execute what these shared functions return. The view builders return multi-statement batches
' that drop and recreate one per-filer totals view inside a transaction, and ModifyTable5498Esa
' rebuilds a table the same way. The per-form DataForAll functions return one aggregate query
' whose @FilerId the caller must bind, plus an optional e-file filter chosen by filingMethod.
' Every view batch splices the class's DecimalString into each Printf call, so changing that
' member changes all these views at once.
Imports System.Data.SQLite

Partial Public Class QueryBuilder ' Partial allows code for the class to be split among multiple files

    ''' <summary>
    ''' The LEFT OUTER JOIN keeps recipients with no form row, but their f21 columns are NULL, so
    ''' HAVING f21.IsFinished = 1 drops them along with unfinished forms. Because IsFinished is also
    ''' a GROUP BY key, a filer's finished and unfinished forms fall into separate groups and only
    ''' the finished group remains, so a filer with no finished form has no row.
    ''' </summary>
    Public Shared Function ModifyView3921Totals() As String
        ' DROP VIEW has no IF EXISTS, so the view must already exist. The string holds several
        ' statements and must run as one batch so the drop and the create share the transaction.
        ' COUNT(*) counts the joined form rows, so three finished forms give 3.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm3921Totals;
                CREATE VIEW IrsForm3921Totals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, f21.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" + DecimalString + ", SUM(f21.AmtExercisePrice)) AS ExercisePrice, Printf(" + DecimalString + ", SUM(f21.AmtFairMarket)) AS FairMaket, 
                         SUM(f21.NumberOfShares) AS Shares, COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData3921 AS f21 ON Recipient.Id = f21.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, f21.IsFinished, Filer.Id
                HAVING f21.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a per-filer summary of 3922 forms in the same five columns (Id, totalForms,
    ''' FederalIncomeTaxWithheld, TotalAmount, WithNEC) as the other DataForAll queries here, so one
    ''' reader can consume any of them.
    ''' </summary>
    Public Shared Function Get3922DataForAll(ByRef filingMethod As String) As String
        Dim whereExt As String = String.Empty
        ' Aggregates without GROUP BY, so exactly one row comes back. Example: form A has grant
        ' 100, exercise 150 and price 50, and form B has grant 200, exercise NULL and price 30.
        ' totalForms is 2 and TotalAmount is 300 + 150 + 80 = 530. With no matching forms SQLite
        ' still returns a row, with Id and the sums NULL and totalForms 0.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                SUM(IfNull(frm.AmtFMVGrant, 0)) +
                                SUM(IfNull(frm.AmtFMVExercise, 0)) +
                                SUM(IfNull(frm.AmtExercisePrice, 0)) AS TotalAmount,
                                0 AS WithNEC
                                FROM Filer f 
                                INNER JOIN Recipient r ON f.Id = r.FilerId 
                                INNER JOIN IrsFormData3922 frm ON r.Id = frm.RecipientId
                                WHERE f.Id = @FilerId "

        ' "0" keeps only e-filed forms and "1" keeps only paper forms; any other value, including
        ' Nothing, adds no filter, so both kinds are counted.
        If filingMethod = "0" Then
            whereExt = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            whereExt = " and frm.IsEFile = 0 "
        End If

        ' sql ends with a space after @FilerId and whereExt starts with one, so the joined text
        ' stays valid whether or not a filter was added.
        Return sql & whereExt
    End Function

    ''' <summary>
    ''' Drops and recreates IrsForm3922Totals as a batch. It has the same finished-only filtering as
    ''' the 3921 view, and DROP VIEW again requires the view to exist.
    ''' </summary>
    Public Shared Function ModifyView3922Totals() As String
        ' DecimalString is concatenated in unquoted, so its own text must already be a valid SQL
        ' format argument for Printf. Each Printf result is text, and the raw SUM is used only for
        ' Shares.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm3922Totals;
                CREATE VIEW IrsForm3922Totals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, f22.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(f22.AmtFMVGrant)) AS FMVGrant, Printf(" + DecimalString + ", SUM(f22.AmtFMVExercise)) AS FMVExercise, 
                        Printf(" + DecimalString + ", SUM(f22.AmtExercisePrice)) AS ExercisePrice, 
                        SUM(f22.NumberOfShares) AS Shares, 
                        Printf(" + DecimalString + ", SUM(f22.AmtDeterminedOption)) AS DeterminedOption, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData3922 AS f22 ON Recipient.Id = f22.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, f22.IsFinished, Filer.Id
                HAVING f22.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Returns the per-filer 5498 summary in the shared five-column shape; FederalIncomeTaxWithheld
    ''' is always 0 for rows found, since it sums a constant.
    ''' </summary>
    Public Shared Function Get5498DataForAll(ByRef filingMethod As String) As String
        Dim whereExt As String = String.Empty
        ' TotalAmount adds eleven amount columns; AmtLifeInsurance and AmtAssetFairMarket, which
        ' the 5498 view totals separately, are not part of it. IfNull turns a missing amount into
        ' 0, so one NULL box does not blank the whole total.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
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
                                            SUM(IfNull(frm.AmtRepayments, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData5498 frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' Same filingMethod mapping as the other DataForAll functions: "0" is e-file only, "1" is
        ' paper only, anything else is both.
        If filingMethod = "0" Then
            whereExt = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            whereExt = " and frm.IsEFile = 0 "
        End If

        Return sql & whereExt
    End Function

    ''' <summary>
    ''' Rebuilds IrsForm5498Totals, formatting fifteen summed amounts with DecimalString. Only
    ''' finished forms are counted, as in the other views, and the view must already exist for the
    ''' DROP to succeed.
    ''' </summary>
    Public Shared Function ModifyView5498Totals() As String
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm5498Totals;
                CREATE VIEW IrsForm5498Totals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, f5498.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtIraContributions)) AS IraContributions, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtRollover)) AS Rollover, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtRothIraConversion)) AS RothIraConversion, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtRecharacterized)) AS Recharacterized, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtFairMarket)) AS FairMarket, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtLifeInsurance)) AS LifeInsurance, Printf(" + DecimalString + ", SUM(f5498.AmtSEP)) AS SEP, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtSIMPLE)) AS AmtSIMPLE, Printf(" + DecimalString + ", SUM(f5498.AmtRothIRA)) AS RothIRA, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtRMD)) AS AmtRMD, Printf(" + DecimalString + ", SUM(f5498.AmtPostponed)) AS Postponed, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtRepayments)) AS Repayments, 
                        Printf(" + DecimalString + ", SUM(f5498.AmtAssetFairMarket)) AS AssetFairMarket, COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData5498 AS f5498 ON Recipient.Id = f5498.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, f5498.IsFinished, Filer.Id
                HAVING f5498.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Rebuilds IrsFormData5498Esa with the column list below while keeping its rows, using a
    ''' copy-out, drop, recreate, copy-back sequence in one batch.
    ''' </summary>
    Public Shared Function ModifyTable5498Esa() As String
        Return "PRAGMA foreign_keys = 0;
				BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
                CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormData5498Esa;

                DROP TABLE IrsFormData5498Esa;

                CREATE TABLE IrsFormData5498Esa (
                    Id                     INTEGER         PRIMARY KEY AUTOINCREMENT
                                                           NOT NULL,
                    RecipientId            INTEGER         NOT NULL,
                    RecipientIrsFormDataId INT,
                    IrsForm1096Id          INT,
                    AccountNumber          VARCHAR (20)    COLLATE NOCASE,
                    AmtESA                 DECIMAL (13, 2),
                    AmtRollover            DECIMAL (13, 2),
                    IsVoid                 BOOLEAN         NOT NULL,
                    IsCorrected            BOOLEAN         NOT NULL,
                    TaxYear                INT             NOT NULL,
                    IsPrinted              BOOLEAN         NOT NULL,
                    ClientId               VARCHAR (2)     NOT NULL COLLATE NOCASE,
                    IsEFile                BOOLEAN         NOT NULL,
                    IsFinished             BOOLEAN         NOT NULL,
                    CONSTRAINT FK_IrsFormData5498EsaRecipient FOREIGN KEY (RecipientId)
                    REFERENCES Recipient (Id) ON DELETE NO ACTION
                                              ON UPDATE NO ACTION);

                    INSERT INTO IrsFormData5498Esa (
                                   Id, RecipientId, RecipientIrsFormDataId, IrsForm1096Id, AccountNumber,
                                   AmtESA, AmtRollover, IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished)
                               SELECT Id, RecipientId, RecipientIrsFormDataId, IrsForm1096Id, AccountNumber, AmtESA,
                                      AmtRollover, IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished
                                 FROM sqlitestudio_temp_table;

                    DROP TABLE sqlitestudio_temp_table;
		            COMMIT;
                    PRAGMA foreign_keys = 1;"
    End Function

    ''' <summary>
    ''' Returns the per-filer 5498-ESA summary. IrsFormData5498ESA matches the IrsFormData5498Esa
    ''' table because SQLite table names are case-insensitive.
    ''' </summary>
    Public Shared Function Get5498EsaDataForAll(ByRef filingMethod As String) As String
        Dim whereExt As String = String.Empty
        ' TotalAmount is the sum of AmtESA and AmtRollover across the filer's forms. For example,
        ' two forms with ESA 500 and 250 and rollovers 0 and NULL give 750.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtESA, 0)) +
                                            SUM(IfNull(frm.AmtRollover, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData5498ESA frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" limits to e-filed forms and "1" to paper forms; other values leave the filter off.
        If filingMethod = "0" Then
            whereExt = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            whereExt = " and frm.IsEFile = 0 "
        End If

        Return sql & whereExt
    End Function

    ''' <summary>
    ''' Returns the per-filer 5498-SA summary, with TotalAmount taken from AmtTotalContributions
    ''' alone. The current-year, next-year, rollover and fair-market amounts the view reports are
    ''' not added in.
    ''' </summary>
    Public Shared Function Get5498SaDataForAll(ByRef filingMethod As String) As String
        Dim whereExt As String = String.Empty
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtTotalContributions, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData5498SA frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' Same filingMethod mapping as the other DataForAll functions; an unrecognized value
        ' counts both e-filed and paper forms.
        If filingMethod = "0" Then
            whereExt = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            whereExt = " and frm.IsEFile = 0 "
        End If

        Return sql & whereExt
    End Function

    ''' <summary>
    ''' Rebuilds IrsForm5498SaTotals; the view name in DROP VIEW must already exist, and only filers
    ''' with finished SA forms produce a row.
    ''' </summary>
    Public Shared Function ModifyView5498SaTotals() As String
        ' COUNT(*) counts the finished SA form rows per filer. For example, four finished forms
        ' and one unfinished form for the same filer give a CountOfCOMPFEDID of 4.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm5498SaTotals;
                CREATE VIEW IrsForm5498SaTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, sa98.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(sa98.AmtTotalContributions)) AS TotalContributions, 
                        Printf(" + DecimalString + ", SUM(sa98.AmtContributionCurrentYear)) AS ContributionCurrentYear, 
                        Printf(" + DecimalString + ", SUM(sa98.AmtContributionNextYear)) AS ContributionNextYear, 
                        Printf(" + DecimalString + ", SUM(sa98.AmtRollover)) AS Rollover, Printf(" + DecimalString + ", SUM(sa98.AmtFairMarket)) AS FairMarket, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData5498Sa AS sa98 ON Recipient.Id = sa98.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, sa98.IsFinished, Filer.Id
                HAVING sa98.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Returns the per-filer W-2G summary. Unlike the 3922 and 5498 queries,
    ''' FederalIncomeTaxWithheld here sums a real column, AmtFederalTax, with NULL treated as 0.
    ''' </summary>
    Public Shared Function GetW2GDataForAll(ByRef filingMethod As String) As String
        Dim whereExt As String = String.Empty
        ' TotalAmount counts only AmtReportWinnings; wager, state and local winnings appear in the
        ' totals view but not here. Example: three forms reporting 1200, 600 and NULL give a
        ' TotalAmount of 1800.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtReportWinnings, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormDataW2G frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" selects e-filed W-2G forms and "1" selects paper ones; otherwise no IsEFile
        ' condition is appended.
        If filingMethod = "0" Then
            whereExt = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            whereExt = " and frm.IsEFile = 0 "
        End If

        Return sql & whereExt
    End Function

    ''' <summary>
    ''' Rebuilds IrsFormW2gTotals. IrsFormDataW2g and IrsFormDataW2G name the same table, since
    ''' SQLite ignores case in identifiers.
    ''' </summary>
    Public Shared Function ModifyViewW2gTotals() As String
        ' State and local columns here carry no Amt prefix, unlike the federal amounts, so any
        ' rename of those table columns must be matched in this SELECT. SUM skips NULL amounts,
        ' and Printf formats each total with DecimalString.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsFormW2gTotals;
                CREATE VIEW IrsFormW2gTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, w2g.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" + DecimalString + ", SUM(w2g.AmtReportWinnings)) AS ReportWinnings, 
                        Printf(" + DecimalString + ", SUM(w2g.AmtFederalTax)) AS FederalTax, 
                        Printf(" + DecimalString + ", SUM(w2g.AmtWagerWinnings)) AS WagerWinnings, 
                        Printf(" + DecimalString + ", SUM(w2g.StateWinnings)) AS StateWinnings, 
                        Printf(" + DecimalString + ", SUM(w2g.StateTaxWithheld)) AS StateTaxWithheld, 
                        Printf(" + DecimalString + ", SUM(w2g.LocalWinnings)) AS LocalWinnings, 
                        Printf(" + DecimalString + ", SUM(w2g.LocalTaxWithheld)) AS LocalTaxWithheld, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormDataW2g AS w2g ON Recipient.Id = w2g.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, w2g.IsFinished, Filer.Id
                HAVING w2g.IsFinished = 1;
                COMMIT;"
    End Function

End Class
