' Builds SQLite command text for a tax-form database and returns it as strings; none of these
' Shared functions runs SQL itself. Schema changes come in probe-and-change pairs: a Check
' function selects a column that the matching Create function adds, so the probe fails until that
' change has been applied. UpdateTaxTableWithStateId reads the StateCode table that
' CreateNewStateIdTable creates, so that table must exist first; if it is empty the updates change
' nothing. The Get...DataForAll queries return one summary row per filer and need @FilerId bound
' by the caller, while the ModifyView functions rebuild total views whose amounts pass through the
' shared DecimalString format.
Imports System.Data
Imports System.Data.SQLite
Imports System.Linq.Expressions
Imports LanraNix.Utilities.Constants
Imports LanraNix.Utilities.Enums
Imports LanraNix.Utilities.Extensions
Partial Public Class QueryBuilder

    ''' <summary>
    ''' The value carries its own single quotes, so splicing it between "Printf(" and ", " yields a
    ''' SQL string literal. Printf('%.2f', x) renders x as text with two decimals, e.g. 1234.5
    ''' becomes '1234.50'. Editing this value changes every formatted total column in the views
    ''' built below.
    ''' </summary>
    Private Shared DecimalString As String = "'%.2f'"

#Region "up coming release 2024 changes for states"
    ''' <summary>
    ''' Runs three statements in order: blank out NULL IsDelete flags, delete the rows flagged '1',
    ''' then rename one country entry. Rows whose IsDelete was NULL become '' and so survive the
    ''' delete.
    ''' </summary>
    Public Shared Function UpdateCountryList() As String
Return $"UPDATE lkupCountry SET IsDelete = '' WHERE IsDelete is null;
                Delete From lkupCountry where IsDelete = '1';
                UPDATE lkupCountry SET Name = 'CHRISTMAS ISLAND' WHERE Name = 'CHRISTMAS ISLAND (INDIAN OCEAN)';"
End Function

#End Region

#Region "Create new UpdateTaxTableWithStateId"
    ''' <summary>
    ''' Selecting Status raises a SQLite error when StateCode or its Status column is missing, so
    ''' running this shows whether the table in the shape made by CreateNewStateIdTable is present.
    ''' </summary>
    Public Shared Function CheckStateIdStatus() As String
        Return "Select Status from StateCode;"
    End Function
    Public Shared Function CreateNewStateIdTable() As String
        Return $"PRAGMA foreign_keys = 0;
				DROP TABLE IF EXISTS StateCode;
				CREATE TABLE StateCode (
					Id        INTEGER    PRIMARY KEY AUTOINCREMENT NOT NULL,
					StateCode NCHAR (2)  COLLATE NOCASE,
					StateID   NCHAR (20) COLLATE NOCASE,
					FilerID   INT,
					Status   NCHAR (10) COLLATE NOCASE);
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
				PRAGMA foreign_keys = 1;"
    End Function
    ''' <summary>
    ''' Copies state IDs from StateCode into each form table, one UPDATE per state slot. A StateCode
    ''' row matches when its FilerId equals the form row's RecipientIrsFormDataId and its StateCode
    ''' equals that slot's state code; SQLite column names are case-insensitive, so FilerId reads
    ''' the FilerID column. Example: a 1099-INT row with RecipientIrsFormDataId 7 and State1 'NY',
    ''' plus a StateCode row (FilerID 7, StateCode 'ny', StateID 'X1'), gets StateIdNo1 = 'X1'
    ''' because the left operand's NOCASE collation applies.
    ''' </summary>
    Public Shared Function UpdateTaxTableWithStateId() As String
        ' The WHERE EXISTS clause repeats the subquery's match so rows with no StateCode match are
        ' skipped; without it the scalar subquery would return NULL and overwrite their existing
        ' IDs. If several StateCode rows match, SQLite uses the first row the subquery yields.
        ' Misc and Nec write PayerStateCode01/02 keyed by StateCode01/02, W-2 writes StateId1/2
        ' keyed by StateCode1/2, and W-2G has a single slot keyed by StateName.
        Return "UPDATE IrsFormData1099b SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099b.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099b.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099b.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099b.State1);
 
			  UPDATE IrsFormData1099b SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099b.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099b.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099b.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099b.State2);


			  UPDATE IrsFormData1099Div SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Div.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Div.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Div.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Div.State1);
 
			  UPDATE IrsFormData1099Div SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Div.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Div.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Div.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Div.State2);


			  UPDATE IrsFormData1099G SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099G.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099G.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099G.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099G.State1);
 
			  UPDATE IrsFormData1099G SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099G.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099G.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099G.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099G.State2);


			  UPDATE IrsFormData1099INT SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099INT.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099INT.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099INT.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099INT.State1);
 
			  UPDATE IrsFormData1099INT SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099INT.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099INT.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099INT.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099INT.State2);


			  UPDATE IrsFormData1099Misc SET PayerStateCode01 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Misc.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Misc.StateCode01)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Misc.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Misc.StateCode01);
 
			  UPDATE IrsFormData1099Misc SET PayerStateCode02 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Misc.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Misc.StateCode02)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Misc.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Misc.StateCode02);


			  UPDATE IrsFormData1099Nec SET PayerStateCode01 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Nec.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Nec.StateCode01)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Nec.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Nec.StateCode01);
 
			  UPDATE IrsFormData1099Nec SET PayerStateCode02 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099Nec.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099Nec.StateCode02)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099Nec.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099Nec.StateCode02);


			  UPDATE IrsFormData1099OID SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099OID.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099OID.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099OID.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099OID.State1);
 
			  UPDATE IrsFormData1099OID SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099OID.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099OID.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099OID.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099OID.State2);


			  UPDATE IrsFormData1099R SET StateIdNo1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099R.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099R.State1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099R.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099R.State1);
 
			  UPDATE IrsFormData1099R SET StateIdNo2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormData1099R.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormData1099R.State2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormData1099R.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormData1099R.State2);

			   
			  UPDATE IrsFormDataW2 SET StateId1 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormDataW2.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormDataW2.StateCode1)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormDataW2.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormDataW2.StateCode1);
 
			  UPDATE IrsFormDataW2 SET StateId2 = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormDataW2.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormDataW2.StateCode2)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormDataW2.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormDataW2.StateCode2);


			  UPDATE IrsFormDataW2g SET StateId = (SELECT StateCode.StateId FROM StateCode WHERE StateCode.FilerId = IrsFormDataW2g.RecipientIrsFormDataId 
				AND StateCode.StateCode = IrsFormDataW2g.StateName)
				WHERE EXISTS (SELECT * FROM StateCode
					WHERE StateCode.FilerId = IrsFormDataW2g.RecipientIrsFormDataId AND StateCode.StateCode = IrsFormDataW2g.StateName);"
    End Function

#End Region

#Region "Rename State Table"

    ''' <summary>
    ''' Maps a form-type label to its table and returns a select of that table's rows for one
    ''' recipient. Both parameters are ByRef but neither is assigned. Example: formType '1099-G'
    ''' with recipientId 42 gives "select * FROM IrsFormData1099G WHERE RecipientId = 42"; the
    ''' integer is concatenated as its string form, so no parameter binding is involved.
    ''' </summary>
    Public Shared Function GetFormTypeByRecipient(ByRef recipientId As Integer, ByRef formType As String) As String
        Dim tableName As String = String.Empty
        ' Only these six labels are matched; any other value, including Nothing, leaves tableName
        ' as String.Empty, so nothing follows FROM but the WHERE clause.
        Select Case formType
            Case "1099-Q"
                tableName = "IrsFormData1099Q"
            Case "1099-G"
                tableName = "IrsFormData1099G"
            Case "5498-Esa"
                tableName = "IrsFormData5498Esa"
            Case "5498-Sa"
                tableName = "IrsFormData5498Sa"
            Case "1095-B"
                tableName = "IrsFormData1095B"
            Case "1095-C"
                tableName = "IrsFormData1095C"
        End Select
        Return "select * FROM " & tableName & " WHERE RecipientId = " & recipientId
    End Function

#End Region

#Region "1098 release 2020 changes"
    Public Shared Function Check1098Table() As String
        Return "Select AcquisitionDate from IrsFormData1098;"
    End Function
    ''' <summary>
    ''' ADD COLUMN fails when AcquisitionDate already exists, and existing rows read NULL in the new
    ''' column because no default is given.
    ''' </summary>
    Public Shared Function CreateTable1098() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1098 ADD COLUMN AcquisitionDate DATE;
                COMMIT;"
    End Function
    Public Shared Function Get1098DataForAll(ByRef filingMethod As String) As String
        Dim condition As String = String.Empty
        ' IfNull(0, 0) is the constant 0, so FederalIncomeTaxWithheld is 0 whenever a form
        ' matches; with WithNEC fixed at 0 the result has the same five columns as the other
        ' Get...DataForAll queries.
        Dim sqlQuery As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtMortgageInterest, 0)) +
                                            SUM(IfNull(frm.AmtPointPaid, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1098 frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
        ' filingMethod '0' keeps e-filed forms (IsEFile = 1), '1' keeps the others, and any other
        ' value adds no filter, so every form of the filer is counted.
        Select Case filingMethod
            Case "0"
                condition = " and frm.IsEFile = 1 "
            Case "1"
                condition = " and frm.IsEFile = 0 "
        End Select
        Return sqlQuery & condition
    End Function
    ''' <summary>
    ''' Same shape as Get1098DataForAll, but TotalAmount is the sum of AmtLoanInterest from
    ''' IrsFormData1098E alone.
    ''' </summary>
    Public Shared Function Get1098EDataForAll(ByRef filingMethod As String) As String
        Dim condition As String = String.Empty
        Dim sqlQuery As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtLoanInterest, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1098E frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
        Select Case filingMethod
            Case "0"
                condition = " and frm.IsEFile = 1 "
            Case "1"
                condition = " and frm.IsEFile = 0 "
        End Select
        Return sqlQuery & condition
    End Function
    ''' <summary>
    ''' DROP VIEW has no IF EXISTS, so this needs the view to exist. The LEFT JOIN keeps
    ''' recipients without a 1098-E form, but their IsFinished is NULL and the HAVING drops
    ''' them. Only groups of finished forms remain, one per filer. COUNT(*) counts the
    ''' finished form rows.
    ''' </summary>
    Public Shared Function ModifyView1098ETotals() As String
        ' INTEREST comes out of Printf as text rather than a number; finished forms with
        ' AmtLoanInterest 100.5 and 20 give '120.50'.
        Return "BEGIN TRANSACTION;
		    DROP VIEW IrsForm1098eTotals;
            CREATE VIEW IrsForm1098eTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, t1098e.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(t1098e.AmtLoanInterest)) AS INTEREST, COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1098E AS t1098e ON Recipient.Id = t1098e.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, t1098e.IsFinished, Filer.Id
            HAVING t1098e.IsFinished = 1;
            COMMIT;"
    End Function
    ''' <summary>
    ''' Both FederalIncomeTaxWithheld and TotalAmount are the constant 0 here, so totalForms is the
    ''' only figure taken from IrsFormData1098T; the filingMethod filter works as in
    ''' Get1098DataForAll.
    ''' </summary>
    Public Shared Function Get1098TDataForAll(ByRef filingMethod As String) As String
        Dim condition As String = String.Empty
        Dim sqlQuery As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(0, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1098T frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
        Select Case filingMethod
            Case "0"
                condition = " and frm.IsEFile = 1 "
            Case "1"
                condition = " and frm.IsEFile = 0 "
        End Select
        Return sqlQuery & condition
    End Function
    ''' <summary>
    ''' Rebuilds IrsForm1098tTotals inside a transaction; DROP VIEW has no IF EXISTS, so the drop
    ''' fails unless the view already exists. The LEFT JOIN gives a NULL IsFinished to recipients
    ''' without a 1098-T, and the HAVING on IsFinished = 1 removes those groups, leaving one row per
    ''' filer built from finished forms.
    ''' </summary>
    Public Shared Function ModifyView1098TTotals() As String
        ' COUNT(FilerEntity.EntityName1) counts only rows whose EntityName1 is not NULL, unlike
        ' the COUNT(*) in the 1098-E and 1099-A views. Each of the six amounts passes through
        ' Printf and comes out as text such as '250.00'. IrsFormData1098t names the same table as
        ' IrsFormData1098T because SQLite table names are case-insensitive.
        Return "BEGIN TRANSACTION;
		    DROP VIEW IrsForm1098tTotals;
            CREATE VIEW IrsForm1098tTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, t1098t.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
            FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
            Printf(" & DecimalString & ", SUM(t1098t.AmtTuition)) AS Tuition, Printf(" & DecimalString & ", SUM(t1098t.AmtRelatedExpenses)) AS RelatedExpenses, 
            Printf(" & DecimalString & ", SUM(t1098t.AmtAdjustments)) AS Adjustments, Printf(" & DecimalString & ", SUM(t1098t.AmtGrants)) AS Grants, 
            Printf(" & DecimalString & ", SUM(t1098t.AmtAdjustPriorYear)) AS AdjustPriorYear, Printf(" & DecimalString & ", SUM(t1098t.AmtRefund)) AS Refunds, 
            COUNT(FilerEntity.EntityName1) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, t1098t.IsFinished, Filer.Id
            HAVING t1098t.IsFinished = 1;
            COMMIT;"
    End Function
    ''' <summary>
    ''' As with 1098-T, both amounts are the constant 0, so only totalForms reflects
    ''' IrsFormData1099A rows.
    ''' </summary>
    Public Shared Function Get1099ADataForAll(ByRef filingMethod As String) As String
        Dim condition As String = String.Empty
        Dim sqlQuery As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(0, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099A frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
        Select Case filingMethod
            Case "0"
                condition = " and frm.IsEFile = 1 "
            Case "1"
                condition = " and frm.IsEFile = 0 "
        End Select
        Return sqlQuery & condition
    End Function
    ''' <summary>
    ''' Same shape as the 1098-E view: needs the existing view, keeps only finished forms, and
    ''' counts the finished form rows.
    ''' </summary>
    Public Shared Function ModifyView1099aTotals() As String
        ' Balance and FairMarket are Printf output, text with two decimals; a filer whose finished
        ' forms hold AmtBalance 10 and 5.5 gets Balance '15.50'.
        Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099aTotals;
            CREATE VIEW IrsForm1099aTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, a99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" & DecimalString & ", SUM(a99.AmtBalance)) AS Balance, Printf(" & DecimalString & ", SUM(a99.AmtFairMarket)) AS FairMarket, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099A AS a99 ON Recipient.Id = a99.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, a99.IsFinished, Filer.Id
            HAVING a99.IsFinished = 1;
            COMMIT;"
    End Function

#End Region

#Region "1099B relaease 2019 changes"

    ' 1099B Update
    Public Shared Function Check1099Btable() As String
        ' Selecting IsQOF errors while IrsFormData1099b lacks that column, which shows whether
        ' CreateTable1099B has been applied.
        Dim queryString As String
        queryString = "Select IsQOF from IrsFormData1099b;"
        Return queryString
    End Function
    Public Shared Function CreateTable1099B() As String
        Return "PRAGMA foreign_keys=off;
                BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099b RENAME TO IrsFormData1099b_old;
				CREATE TABLE IrsFormData1099b (
					Id                       INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
					RecipientId              INTEGER         NOT NULL,
					IrsForm1096Id            INT,
					RecipientIrsFormDataId   INT,
					AccountNumber            NCHAR(20)      COLLATE NOCASE,
					CUSIP                    NCHAR(20)      COLLATE NOCASE,
					IsFATCA                  BIT             NOT NULL,
					IsSecondTaxIdNoted       BIT             NOT NULL,
					FORM8949Code             NCHAR(1)       COLLATE NOCASE,
					FORM8949CodeDescription  NCHAR(370)     COLLATE NOCASE,
					PropertyDescription      NCHAR(40)      COLLATE NOCASE,
					DateAcquired             DATE            COLLATE NOCASE,
					DateSold                 DATE            COLLATE NOCASE,
					AmtProceeds              DECIMAL(13, 2),
					AmtCost                  DECIMAL (13, 2),
					AmtMarketDiscount        DECIMAL(13, 2),
					AmtWashSales             DECIMAL (13, 2),
					IsShortTerm              BIT             NOT NULL,
					IsLongTerm               BIT             NOT NULL,
					IsOrdinary               BIT             NOT NULL,
					IsIrsReported            BIT             NOT NULL,
					AmtFederalTax            DECIMAL(13, 2),
					IsNoncovered             BIT             NOT NULL,
					IsGrossProceeds          BIT             NOT NULL,
					IsNetProceeds            BIT             NOT NULL,
					IsLossNotAllowed         BIT             NOT NULL,
					AmtCurrentClosedContract DECIMAL(13, 2),
					AmtPriorOpenContract     DECIMAL (13, 2),
					AmtCurrentOpenContract   DECIMAL(13, 2),
					AmtAggregateProfit       DECIMAL (13, 2),
					IsCollectibles           BIT             NOT NULL,
					IsQOF                    BIT             DEFAULT 0,
					AmtBartering             DECIMAL(13, 2),
					State1                   NCHAR (2)       COLLATE NOCASE,
					State2                   NCHAR(2)       COLLATE NOCASE,
					StateIdNo1               NCHAR(20)      COLLATE NOCASE,
					StateIdNo2               NCHAR(20)      COLLATE NOCASE,
					StateTaxWithheld1        DECIMAL(13, 2),
					StateTaxWithheld2        DECIMAL (13, 2),
					IsVoid                   BIT             NOT NULL,
					IsCorrected              BIT             NOT NULL,
					TaxYear                  INT             NOT NULL,
					IsPrinted                BIT             NOT NULL,
					ClientId                 NCHAR(2)       NOT NULL COLLATE NOCASE,
					IsEFile                  BIT             NOT NULL,
					IsFinished               BIT             NOT NULL,
					CONSTRAINT FK_IrsFormData1099BRecipient FOREIGN KEY (RecipientId)
					REFERENCES Recipient(Id) ON DELETE NO ACTION
											  ON UPDATE NO ACTION);
				INSERT INTO IrsFormData1099b (Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, CUSIP,
					IsFATCA, IsSecondTaxIdNoted, FORM8949Code, FORM8949CodeDescription, PropertyDescription, DateAcquired,
					DateSold, AmtProceeds, AmtCost, AmtMarketDiscount, AmtWashSales, IsShortTerm, IsLongTerm,
					IsOrdinary, IsIrsReported, AmtFederalTax, IsNoncovered, IsGrossProceeds, IsNetProceeds, IsLossNotAllowed,
					AmtCurrentClosedContract, AmtPriorOpenContract, AmtCurrentOpenContract, AmtAggregateProfit, IsCollectibles,
					AmtBartering, State1, State2, StateIdNo1, StateIdNo2, StateTaxWithheld1, StateTaxWithheld2,
					IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished)
				SELECT Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, CUSIP, IsFATCA, IsSecondTaxIdNoted,
                    FORM8949Code, FORM8949CodeDescription, PropertyDescription, DateAcquired, DateSold, AmtProceeds, AmtCost,
					AmtMarketDiscount, AmtWashSales, IsShortTerm, IsLongTerm, IsOrdinary, IsIrsReported, AmtFederalTax,
					IsNoncovered, IsGrossProceeds, IsNetProceeds, IsLossNotAllowed, AmtCurrentClosedContract, AmtPriorOpenContract,
					AmtCurrentOpenContract, AmtAggregateProfit, IsCollectibles, AmtBartering,
					State1, State2, StateIdNo1, StateIdNo2, StateTaxWithheld1, StateTaxWithheld2,
					IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished
				FROM IrsFormData1099b_old;
				DROP TABLE IrsFormData1099b_old;
				COMMIT;
				PRAGMA foreign_keys=on;"
    End Function

    ''' <summary>
    ''' TotalAmount adds proceeds and bartering, and FederalIncomeTaxWithheld sums AmtFederalTax,
    ''' each reading NULLs as 0. Example: forms with proceeds 2000 and 300, bartering 0 and 50, and
    ''' federal tax 100 and NULL give TotalAmount 2350 and FederalIncomeTaxWithheld 100.
    ''' </summary>
    Public Shared Function Get1099BDataForAll(ByRef filingMethod As String) As String
        Dim condition As String = String.Empty
        Dim sqlQuery As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtProceeds, 0)) + 
                                            SUM(IfNull(frm.AmtBartering, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099B frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "
        Select Case filingMethod
            Case "0"
                condition = " and frm.IsEFile = 1 "
            Case "1"
                condition = " and frm.IsEFile = 0 "
        End Select
        Return sqlQuery & condition
    End Function

#End Region

End Class
