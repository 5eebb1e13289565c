' Builds SQLite script text for upgrading a local database's schema and reseeding its reference
' tables; every method only returns a string, and the caller executes it. The methods fall into
' pairs of a single-statement probe and a multi-statement script. Each probe selects a column or
' table, and SQLite rejects it when that column or table is missing. The matching script then adds
' the missing piece, rebuilding a table by copying it aside when a column has to be added in the
' middle of its definition. The methods share no state except the database itself.
' InsertNewProductKeys writes IsAvailableQA, so it can only succeed after AddQaColumn has run. The
' scripts hold several statements inside BEGIN/COMMIT, so the caller has to run them through an
' API that executes every statement, not just the first.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' Adds the IsAvailableQA column to SoftwareProductKey in place with ALTER TABLE, so no copy or
    ''' rebuild of the table is needed.
    ''' </summary>
    Public Shared Function AddQaColumn() As String
        ' Rows that already exist read the column's DEFAULT, so they report 'No' until updated.
        ' SQLite treats NCHAR(3) as text and does not enforce the length. Running the script a
        ' second time fails with a duplicate column error, so it belongs after a negative probe.
        Return "BEGIN TRANSACTION;
                ALTER TABLE SoftwareProductKey ADD COLUMN IsAvailableQA NCHAR(3) DEFAULT 'No';
                COMMIT;"
    End Function
    ''' <summary>
    ''' Replaces the whole SoftwareProductKey table contents with a fixed list rather than merging,
    ''' so any row added locally is lost each time this runs.
    ''' </summary>
    Public Shared Function InsertNewProductKeys() As String
        ' The DELETE on sqlite_sequence drops the stored id counter, so an old larger counter does
        ' not survive the reload. Every insert gives its Id explicitly, 1 through 38, so the next
        ' automatically chosen id after this script is 39. Rows 1–15, 16–32 and 33–38 each carry
        ' one SoftwareTitle, and each group includes rows whose CodeNumber ends in TEST. The
        ' insert column list names IsAvailableQA and sets it to 'Yes' on every row, so AddQaColumn
        ' must have run first.
        Return "BEGIN TRANSACTION;
               DELETE FROM SoftwareProductKey;
               DELETE from sqlite_sequence where name='SoftwareProductKey';
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (1, '8549 2573 DM20', 'AlphaCo', 'portal-a.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (2, '8549 2573 TX20', 'BetaCo/GammaCo', 'portal-b.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (3, '8549 2573 DD20', 'BetaCo/GammaCo Digital Download', 'portal-b.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (4, '8549 2573 DX20', 'DeltaCo', 'portal-c.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (5, '8549 2573 D220', 'DeltaCo Promo Offer', 'portal-c.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (6, '8549 2573 EF20', 'EpsilonCo', 'portal-d.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (7, '8549 2573 FB20', 'ZetaCo/EtaCo', 'portal-e.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (8, '8549 2573 SG20', 'ThetaCo', 'portal-f.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (9, '8549 2573 CD20', 'LanraNix/TFP/APEX', 'portal-g.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (10, '8549 2573 SS20', 'IotaCo Tax', 'portal-h.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (11, '8549 2573 TEST', 'Testsite LSL', 'portal-test.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (12, '7951 8432 AM20', 'KappaCo', 'portal-i.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (13, '7951 8432 DD20', 'Betaco/GammaCo Digital Download', 'portal-b.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (14, '7951 8432 SA20', 'LanraNix/TFP/APEX/Betaco', 'portal-g.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (15, '7951 8432 TEST', 'Testsite LLXL', 'portal-test.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (16, '6429 8593 DM20', 'AlphaCo', 'portal-a.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (17, '6429 8593 TX20', 'BetaCo/GammaCo', 'portal-b.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (18, '6429 8593 TV20', 'GammaCo/LambdaCo brand', 'portal-b.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (19, '6429 8593 DT20', 'GammaCo Digital Download LambdaCo', 'portal-b.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (20, '6429 8593 DD20', 'Betaco/GammaCo Digital Download', 'portal-b.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (21, '6429 8593 DX20', 'DeltaCo', 'portal-c.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (22, '6429 8593 D220', 'DeltaCo Promo Offer', 'portal-c.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (23, '6429 8593 EF20', 'EpsilonCo', 'portal-d.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (24, '6429 8593 FB20', 'ZetaCo/EtaCo', 'portal-e.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (25, '6429 8593 SG20', 'ThetaCo', 'portal-f.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (26, '6429 8593 CD20', 'LanraNix/TFP/APEX', 'portal-g.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (27, '6429 8593 SS20', 'IotaCo Tax', 'portal-h.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (28, '6429 8593 AM20', 'KappaCo', 'portal-i.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (29, '5290 2730 BS20', 'MuCo', 'portal-j.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (30, '6429 8593 CC20', 'NuCo', 'portal-k.example', 'TFP', 'Yes');               
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (31, '6429 8593 DL20', 'GammaCo/LambdaCo Download', 'portal-b.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (32, '6429 8593 TEST', 'Testsite TFP', 'portal-test.example', 'TFP', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (33, '1579 5826 AC20', 'LanraNix/TFP/APEX (Generic)', 'portal-g.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (34, '1579 5826 CD20', 'XiCo - CD', 'portal-g.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (35, '1579 5826 DM20', 'AlphaCo', 'portal-a.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (36, '1579 5826 ST20', 'IotaCo', 'portal-l.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (37, '1579 5826 AM20', 'KappaCo', 'portal-i.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (38, '1579 5826 TEST', 'Testsite ACA', 'portal-test.example', 'ACA', 'Yes');
               COMMIT;"
    End Function

    ''' <summary>
    ''' Probe used with CreateTitleVersionInSetting. On a Setting table without TitleVersion, SQLite
    ''' rejects the query with a no-such-column error.
    ''' </summary>
    Public Shared Function IsExistedVersion() As String
        ' Only the column's presence matters. An empty Setting table still returns an empty result
        ' without error when the column exists.
        Return "Select TitleVersion from Setting;"
    End Function
    ''' <summary>
    ''' Adds TitleVersion to Setting by the copy, drop, recreate and copy-back sequence rather than
    ''' ALTER TABLE. Existing rows keep their Id and other values and gain the literal version given
    ''' in the SELECT.
    ''' </summary>
    Public Shared Function CreateTitleVersionInSetting() As String
        ' The copy-back names only Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName and
        ' Status from the old table, so the old Setting must have those columns, and any other
        ' column it had is dropped. For example, an existing row with Id 1 comes back as Id 1 with
        ' TitleVersion set to the fixed literal. COLLATE NOCASE makes comparisons on the text
        ' columns ignore ASCII letter case.
        Return "BEGIN TRANSACTION;
			PRAGMA foreign_keys = 0;
			CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Setting;
			DROP TABLE Setting;
			CREATE TABLE Setting (
				Id                         INTEGER       PRIMARY KEY NOT NULL,
				SoftwareId                 INT,
				SoftwareTitle              VARCHAR (50)  COLLATE NOCASE,
				PriorVersion_DirectoryName VARCHAR (300) COLLATE NOCASE,
				Status                     VARCHAR (20)  COLLATE NOCASE,
				TitleVersion               VARCHAR (10)  COLLATE NOCASE);
			INSERT INTO Setting (Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, TitleVersion)
								SELECT Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, '20.1.0.1'
								  FROM sqlitestudio_temp_table;
			DROP TABLE sqlitestudio_temp_table;
			PRAGMA foreign_keys = 1;
			COMMIT;"
    End Function
    ''' <summary>
    ''' Builds an UPDATE with no WHERE clause, so every row in Setting receives the same
    ''' TitleVersion. The version argument is only read.
    ''' </summary>
    Public Shared Function UpdateTitleVersion(ByRef version As String) As String
        ' A Nothing version becomes an empty string, giving SET TitleVersion = ''. Each single
        ' quote is doubled so it stays inside the SQL literal; for example, a'b becomes 'a''b'.
        Return "UPDATE Setting SET TitleVersion = '" + If(version, "").Replace("'", "''") + "';"
    End Function
    ''' <summary>
    ''' Moves Preparer rows from one partner website to another and clears their ErrorLink on the
    ''' way.
    ''' </summary>
    Public Shared Function UpdateEfile4Biz() As String
        ' The order of the two updates matters. Both select rows by the old PartnerWebsite value,
        ' so ErrorLink has to be cleared first; once the second statement rewrites the website,
        ' the first would match no rows. Rows already on the new website are untouched.
        Return "BEGIN TRANSACTION;
                UPDATE Preparer SET ErrorLink = '' WHERE PartnerWebsite = 'portal-m.example';
                UPDATE Preparer SET PartnerWebsite = 'portal-e.example' WHERE PartnerWebsite = 'portal-m.example';
                COMMIT;"
    End Function
    ''' <summary>
    ''' Probe used with CreateOptionToEfilePreparer. SQLite rejects it when Preparer has no
    ''' OptionToEfile column.
    ''' </summary>
    Public Shared Function IsExistedOptionToEfile() As String
        ' The result rows are not needed, and an empty Preparer still succeeds when the column
        ' exists.
        Return "Select OptionToEfile from Preparer;"
    End Function
    ''' <summary>
    ''' Rebuilds Preparer with OptionToEfile as its last column and gives every existing row the
    ''' value 'NotNow'. Copying Id explicitly keeps each preparer's identity across the rebuild.
    ''' </summary>
    Public Shared Function CreateOptionToEfilePreparer() As String
        ' The copy table is dropped first, so a copy left behind by an earlier run does not block
        ' the CREATE TABLE ... AS. The copy-back lists every new column except OptionToEfile by
        ' name, so the old Preparer must contain all of them. ProductKey is NOT NULL in the new
        ' definition, so an old row with a null ProductKey makes the insert fail. SQLite keeps the
        ' VARCHAR lengths only as type names and does not truncate. Because Id is AUTOINCREMENT
        ' and the copied rows supply their own Ids, new preparers are numbered after the largest
        ' copied Id.
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
                PRAGMA foreign_keys = 0;
                CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Preparer;
                DROP TABLE Preparer;
                CREATE TABLE Preparer (
                    Id                INTEGER       PRIMARY KEY AUTOINCREMENT NOT NULL,
                    PreparerEntityId  INT,
                    ProductKey        VARCHAR (14)  NOT NULL COLLATE NOCASE,
                    SoftwareTitle     VARCHAR (50)  COLLATE NOCASE,
                    ProductName       VARCHAR (4)   COLLATE NOCASE,
                    PreparerFirstName VARCHAR (50)  COLLATE NOCASE,
                    PreparerLastName  VARCHAR (50)  COLLATE NOCASE,
                    PreparerName2     VARCHAR (50)  COLLATE NOCASE,
                    PreparerAddress1  VARCHAR (50)  COLLATE NOCASE,
                    PreparerAddress2  VARCHAR (50)  COLLATE NOCASE,
                    PreparerCity      VARCHAR (50)  COLLATE NOCASE,
                    PreparerState     VARCHAR (2)   COLLATE NOCASE,
                    PreparerZipCode   VARCHAR (10)  COLLATE NOCASE,
                    PreparerPhone     VARCHAR (15)  COLLATE NOCASE,
                    PreparerPhoneExt  VARCHAR (10)  COLLATE NOCASE,
                    PreparerFax       VARCHAR (15)  COLLATE NOCASE,
                    PreparerEmail     VARCHAR (50)  COLLATE NOCASE,
                    UserId            VARCHAR (40)  COLLATE NOCASE,
                    PartnerWebsite    VARCHAR (200) COLLATE NOCASE,
                    IsAccountCreated  BIT,
                    hasTutorials      BIT,
                    IsEfileGuide      BIT,
                    IsTestPrint       BIT,
                    showEFileMessage  BIT,
                    isCorrectMessage  BIT,
                    IsEfilePromoted   BIT,
                    IsRegistered      BIT,
                    InstallGuid       VARCHAR (50)  COLLATE NOCASE,
                    IsUsed            BIT,
                    ErrorLink         VARCHAR (200) COLLATE NOCASE,
                    IsEfilePopUp      BIT,
                    OptionToEfile     VARCHAR (10)  COLLATE NOCASE);

            INSERT INTO Preparer (Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName,
                         PreparerFirstName, PreparerLastName, PreparerName2, PreparerAddress1, PreparerAddress2,
                         PreparerCity, PreparerState, PreparerZipCode, PreparerPhone, PreparerPhoneExt, PreparerFax, PreparerEmail,
                         UserId, PartnerWebsite, IsAccountCreated, hasTutorials, IsEfileGuide, IsTestPrint, showEFileMessage,
                         isCorrectMessage, IsEfilePromoted, IsRegistered, InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, OptionToEfile)
            SELECT Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName, PreparerFirstName, PreparerLastName, PreparerName2,
                            PreparerAddress1, PreparerAddress2, PreparerCity, PreparerState, PreparerZipCode, PreparerPhone,
                            PreparerPhoneExt, PreparerFax, PreparerEmail, UserId, PartnerWebsite, IsAccountCreated, hasTutorials,
                            IsEfileGuide, IsTestPrint, showEFileMessage, isCorrectMessage, IsEfilePromoted, IsRegistered,
                            InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, 'NotNow' FROM sqlitestudio_temp_table;
            DROP TABLE IF EXISTS sqlitestudio_temp_table;
            PRAGMA foreign_keys = 1;
			COMMIT;"
    End Function
    ''' <summary>
    ''' Probe for the FilingDeadlines table. SQLite rejects the query when the table does not exist.
    ''' When it does exist, the caller receives all of its rows.
    ''' </summary>
    Public Shared Function CheckDeadlineTable() As String
        ' Selecting every column means a result with zero rows is possible and distinguishes an
        ' empty table from a missing one.
        Return "Select * from FilingDeadlines;"
    End Function
    ''' <summary>
    ''' Reloads FilingDeadlines with a fixed set of form rows. Like the product key reload, it
    ''' replaces rather than merges.
    ''' </summary>
    Public Shared Function FillUpDeadLines() As String
        ' The inserts give no Id. Clearing the table's sqlite_sequence row first means an
        ' autoincrementing key starts again from 1 instead of continuing after the deleted rows.
        ' Deadlines and SoftwareVersion are stored as display text. Some values carry asterisks or
        ' N/A, so sorting or comparing them works on the text, not on dates or numbers.
        Return "BEGIN TRANSACTION;
               DELETE FROM FilingDeadlines;
               DELETE from sqlite_sequence where name='FilingDeadlines';
			   INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-B', 'N/A', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-C', 'N/A', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-B', 'March 2', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-C', 'March 2', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1096', 'N/A', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-E', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-T', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-A', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-B', 'February 16', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-C', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-CAP', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-DIV', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-G', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-INT', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-LTC', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-MISC', 'February 1*', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-NEC', 'February 1', 'February 1', 'February 1', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-OID', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-PATR', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-Q', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-R', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-S', 'February 16*', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-SA', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('3921', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('3922', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498', 'June 1**', 'June 1', 'June 1', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498-ESA', 'April 30', 'June 1', 'June 1', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498-SA', 'June 1**', 'June 1', 'June 1', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2G', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2', 'February 1', 'February 1', 'February 1', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-3', 'N/A', 'February 1', 'February 1', '12');
			   COMMIT;"
    End Function
    ''' <summary>
    ''' Probe for the TopDomainList table. SQLite rejects it only when the table is missing, and an
    ''' empty table returns no rows without error.
    ''' </summary>
    Public Shared Function ChecktopDomainTable() As String
        ' The query reads every column and row, but only whether it succeeds is needed to tell a
        ' missing table from an empty one.
        Return "Select * from TopDomainList;"
    End Function
    ''' <summary>
    ''' Creates TopDomainList from scratch. Because the script drops any existing TopDomainList
    ''' first, running it on a database that already has the table empties it.
    ''' </summary>
    Public Shared Function CreateTopDomainListTable() As String
        ' The new table starts with no rows, since the script inserts none. Its AUTOINCREMENT Id
        ' begins at 1 for the first row added later.
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
                PRAGMA foreign_keys = 0;
                DROP TABLE IF EXISTS TopDomainList;
				CREATE TABLE TopDomainList (
					Id        INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,
					Domain    VARCHAR (25),
					Other     VARCHAR (20));
				COMMIT;"
    End Function
End Class
