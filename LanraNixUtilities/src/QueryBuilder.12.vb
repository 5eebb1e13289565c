' Builds SQLite scripts and returns them as plain strings. One script replaces the 1099-DIV rows
' of TemplateRelation. The others drop and recreate reporting views over the 1098, 1098-T, 1099-B,
' 1099-C, 1099-DIV, 1099-G and 1099-INT form tables, plus one view that totals finished 1098 forms
' per filer. No function opens a connection, so the caller must run each returned string as a
' multi-statement script. The per-recipient views share one join chain, the same alias names
' (COMPFEDID, P_NAME, R_SSN, PERSID), a finished-only filter and one sort order, so code reading
' them can treat the views alike.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' Returns a script that deletes every TemplateRelation row with FormType '1099-DIV' and then
    ''' inserts 23 new ones. Each new row ties an ExcelName key to a FormBoxName column of
    ''' IrsFormData1099Div. Because the delete comes first, the script can be run again safely: a
    ''' second run still leaves 23 rows, not 46. BEGIN/COMMIT groups the delete and all inserts, so
    ''' the caller can roll back the whole set if one statement fails. Only the first state set
    ''' (State1, StateIDNo1, StateTaxWithheld1) is mapped. The FormBoxName values are the d99 column
    ''' names that CreateView1099Div selects.
    ''' </summary>
    Public Shared Function UpdateForm1099DivTemplateRelation() As String
        Return "BEGIN TRANSACTION;
				DELETE FROM TemplateRelation WHERE FormType = '1099-DIV';
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'raccountno', 'AccountNumber');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'rfatca', 'IsFATCA');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'r2notice', 'IsSecondTaxIdNoted');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f1a', 'AmtTotalDividends');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f1b', 'AmtQualifiedDividends');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f2a', 'AmtTotalCapital');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f2b', 'AmtSec1250Gain');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f2c', 'AmtSec1202Gain');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f2d', 'AmtCollectibles');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f3', 'AmtNonDividend');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f4', 'AmtFederalTax');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f5', 'AmtSection199A');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f6', 'AmtExpenses');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f7', 'AmtForeignTax');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f8', 'CountryPossession');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f9', 'AmtCashLiquidation');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f10', 'AmtNonCashLiquidation');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f11', 'AmtExemptInterest');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f12', 'AmtBondInterest');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f13a', 'State1');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f14a', 'StateIDNo1');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'f15a', 'StateTaxWithheld1');
                INSERT INTO TemplateRelation (FormDBName, FormType, ExcelName, FormBoxName) values ('IrsFormData1099Div', '1099-DIV', 'IsCorrectionForm', 'IsCorrected');
				COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that drops viewForm1098PerRecipientPerFiler and creates it again. The new
    ''' view has one row per 1098 form with IsFinished = 1, so a recipient with two finished forms
    ''' appears twice. The DROP VIEW has no IF EXISTS, so the view must already exist or the script
    ''' stops at its first statement. The lkupCountry join selects no columns; it only removes
    ''' recipients whose AddressCountryCode has no matching Code. FilerZip and RecZip join country
    ''' and postal code with a comma and two spaces: 'US' and '12345' give 'US,  12345'. A NULL in
    ''' either part makes the whole value NULL. NULL origination or acquisition dates are returned
    ''' as ''.
    ''' </summary>
    Public Shared Function CreateView1098() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1098PerRecipientPerFiler;
            CREATE VIEW viewForm1098PerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
               FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
               FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
               FilerEntity.AddressStateOrProvince AS FilerState,
               FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
               FilerEntity.Phone,
               RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
               RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
               RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
               t1098.IsFinished AS FINISHED, Recipient.Id AS PERSID,
               RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
               RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
               RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
               t1098.ClientId AS ID_CLIENT, t1098.AccountNumber AS ACCT_NO,
               t1098.AmtMortgageInterest AS INTEREST, t1098.AmtOutstanding AS OutstandingMortgage,
               ifnull(t1098.OriginationDate, '') AS OriginationDate,
               t1098.AmtOverPaid AS OVERPAID, t1098.AmtInsurance AS INSURANCE,
               t1098.AmtPointPaid AS POINTPAID, t1098.IsSameAddress AS SameAddress,
               t1098.PropertyAddress1, t1098.PropertyAddress2, t1098.PropertyAddress3,
               t1098.PropertyDesc1 AS DESC1, t1098.PropertyDesc2 AS DESC2,
               t1098.PropertyDesc3 AS DESC3, t1098.PropertyDesc4 AS DESC4,
               t1098.NumberOfMortgage AS NUMBERMORTGAGE,
               t1098.Other1, t1098.Other2, ifnull(t1098.AcquisitionDate, '') AS AcquisitionDate, 
               t1098.IsVoid, t1098.IsCorrected, t1098.Id, t1098.IsEFile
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
           IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
         WHERE t1098.IsFinished = 1 
         ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
        COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds IrsForm1098Totals, which has one row per filer summing its
    ''' finished 1098 forms. Each money sum goes through Printf, with the text of the DecimalString
    ''' member spliced in as the format argument. So the totals come out as text, not numbers, and
    ''' their format is fixed when this string is built. Filer.Id is one of the grouping keys, so
    ''' two filers with identical names, office code and tax id still get separate rows. This view
    ''' has no lkupCountry join, unlike CreateView1098. Its totals can therefore include forms whose
    ''' recipients the per-recipient view leaves out.
    ''' </summary>
    Public Shared Function ModifyView1098Totals() As String
        ' Recipients are left-joined to their 1098 forms, but IsFinished is a grouping key and
        ' the HAVING keeps only the group where it equals 1. Recipients with no form (NULL
        ' IsFinished) and unfinished forms therefore never reach the output, which has one row
        ' per filer with at least one finished 1098. NumberMortgage counts a form with a NULL
        ' mortgage count as one: counts of 2, NULL and 1 sum to 4. CountOfCOMPFEDID counts
        ' the finished forms.
        Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1098Totals;
            CREATE VIEW IrsForm1098Totals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, t1098.IsFinished AS FINISHED,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
               Printf(" & DecimalString & ", SUM(t1098.AmtMortgageInterest)) AS INTEREST,
               Printf(" & DecimalString & ",  SUM(t1098.AmtOutstanding)) AS OutstandingMortgage,
               Printf(" & DecimalString & ", SUM(t1098.AmtOverPaid)) AS OVERPAID,
               Printf(" & DecimalString & ", SUM(t1098.AmtInsurance)) AS INSURANCE,
               Printf(" & DecimalString & ", SUM(t1098.AmtPointPaid)) AS POINTPAID,
               SUM(IfNull(t1098.NumberOfMortgage, 1)) AS NumberMortgage,
               COUNT(*) AS CountOfCOMPFEDID
            FROM Filer
               INNER JOIN
               Recipient ON Filer.Id = Recipient.FilerId
               INNER JOIN
               BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
               LEFT OUTER JOIN
               IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode,
                  FilerEntity.TaxId, t1098.IsFinished, Filer.Id
            HAVING t1098.IsFinished = 1;
            COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1098tPerRecipientPerFiler from IrsFormData1098t. It
    ''' uses the same join chain, finished-only filter, shared aliases and sort as the 1098 view.
    ''' Rows are per finished form, and recipients whose country code has no lkupCountry match are
    ''' dropped. The DROP VIEW again requires the view to exist already. Several columns appear
    ''' under other names: IsSolicitedTIN as IsValidSsn, AmtTuition as Tuition, AmtAdjustments as
    ''' Adjusted. Anything reading the view must use these aliases, not the table's column names. No
    ''' date column is read, so nothing passes through ifnull.
    ''' </summary>
    Public Shared Function CreateView1098T() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1098tPerRecipientPerFiler;
            CREATE VIEW viewForm1098tPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
            RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, t1098t.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           t1098t.ClientId AS ID_CLIENT, t1098t.AccountNumber AS ACCT_NO,
           t1098t.IsSolicitedTIN AS IsValidSsn, t1098t.ServiceProvider,
           t1098t.AmtTuition AS Tuition, t1098t.AmtRelatedExpenses AS RelatedExpenses,
           t1098t.IsReportMethod, t1098t.AmtAdjustments AS Adjusted,
           t1098t.AmtGrants AS Grants, t1098t.AmtAdjustPriorYear,
           t1098t.IsAcademicPeriod, t1098t.IsHalfTime, t1098t.IsGraduate,
           t1098t.AmtRefund, t1098t.IsVoid, t1098t.IsCorrected, t1098t.Id, t1098t.IsEFile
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
           IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
     WHERE t1098t.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1099bPerRecipientPerFiler from IrsFormData1099b, with
    ''' the same joins, finished-only filter and sort as the other per-recipient views. Each
    ''' finished form is its own row, so a recipient with several finished forms appears once per
    ''' form. DateAcquired and DateSold pass through ifnull, so a missing date reads as '' rather
    ''' than NULL. Most Amt and Is columns lose their prefix (AmtProceeds as Proceeds, AmtCost as
    ''' Costs, IsShortTerm as ShortTerm), and StateTaxWithheld1/2 become StateTax1/2. State1/2 and
    ''' StateIdNo1/2 keep their table names. The DROP VIEW needs the view to exist already.
    ''' </summary>
    Public Shared Function CreateView1099B() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1099bPerRecipientPerFiler;
            CREATE VIEW viewForm1099bPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameFirst AS R_FNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, b99.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           b99.ClientId AS ID_CLIENT, b99.AccountNumber AS ACCT_NO,
           b99.IsFATCA AS FATCA, b99.IsSecondTaxIdNoted AS TIN_2,
           b99.CUSIP, b99.FORM8949Code, b99.FORM8949CodeDescription, b99.PropertyDescription,
           ifnull(b99.DateAcquired, '') AS DateAcquired, ifnull(b99.DateSold, '') AS DateSold,
           b99.AmtProceeds AS Proceeds, b99.AmtCost AS Costs,
           b99.AmtMarketDiscount AS Market, b99.AmtWashSales AS WashSales,
           b99.IsShortTerm AS ShortTerm, b99.IsLongTerm AS LongTerm,
           b99.IsOrdinary AS Ordinary, b99.IsIrsReported AS IrsReported,
           b99.AmtFederalTax AS FedTax, b99.IsNoncovered AS Noncovered,
           b99.IsGrossProceeds AS GrossProceeds, b99.IsNetProceeds AS NetProceeds,
           b99.IsLossNotAllowed AS LossNotAllowed, b99.AmtCurrentClosedContract AS CurrentClosedContract,
           b99.AmtPriorOpenContract AS PriorOpenContract, b99.AmtCurrentOpenContract AS CurrentOpenContract,
           b99.AmtAggregateProfit AS AggregateProfit, b99.IsCollectibles AS Collectibles, b99.IsQOF AS QOF, 
           b99.AmtBartering AS Bartering,
           b99.State1, b99.State2, b99.StateIdNo1, b99.StateIdNo2,
           b99.StateTaxWithheld1 AS StateTax1, b99.StateTaxWithheld2 AS StateTax2,
           b99.IsVoid, b99.IsCorrected, b99.Id, b99.IsEFile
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
           IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
     WHERE b99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1099cPerRecipientPerFiler from IrsFormData1099c, with
    ''' one row per finished form. It uses the same joins, country-code filtering, shared aliases
    ''' and sort as the other per-recipient views. EventDate passes through ifnull, so a NULL date
    ''' comes out as ''. Renaming is uneven: AmtDebt keeps its name, but AmtInterest becomes
    ''' Interest and AmtFairMarket becomes Market. Code reading the view must use those aliases. As
    ''' with the other scripts, DROP VIEW has no IF EXISTS, so the view must be present before this
    ''' runs.
    ''' </summary>
    Public Shared Function CreateView1099C() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1099cPerRecipientPerFiler;
            CREATE VIEW viewForm1099cPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, c99.IsFinished AS FINISHED,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           c99.ClientId AS ID_CLIENT, c99.AccountNumber AS ACCT_NO,
           ifnull(c99.EventDate, '') AS EventDate, c99.AmtDebt,
           c99.AmtInterest AS Interest, c99.Description1, c99.Description2, c99.IsLiable, c99.EventCode,
           c99.AmtFairMarket AS Market, c99.IsVoid, c99.IsCorrected, c99.Id, c99.IsEFile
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
           IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
     WHERE c99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1099divPerRecipientPerFiler from IrsFormData1099Div,
    ''' with one row per finished form and the shared joins and sort. Amount columns keep their
    ''' table names, matching the FormBoxName values written by UpdateForm1099DivTemplateRelation.
    ''' AccountNumber, IsFATCA and IsSecondTaxIdNoted are the exceptions: they appear as ACCT_NO,
    ''' FATCA and TIN_2, so those three mapped names cannot be read from the view directly. The view
    ''' also selects State2, StateIDNo2 and StateTaxWithheld2, which the template mapping gives no
    ''' ExcelName.
    ''' </summary>
    Public Shared Function CreateView1099Div() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1099divPerRecipientPerFiler;
            CREATE VIEW viewForm1099divPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, d99.IsFinished AS FINISHED, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           d99.ClientId AS ID_CLIENT, d99.AccountNumber AS ACCT_NO,
           d99.IsFATCA AS FATCA, d99.IsSecondTaxIdNoted AS TIN_2,
           d99.AmtTotalDividends, d99.AmtQualifiedDividends,
           d99.AmtTotalCapital, d99.AmtSec1250Gain, d99.AmtSec1202Gain, d99.AmtCollectibles,
           d99.AmtNonDividend, d99.AmtFederalTax, d99.AmtSection199A, d99.AmtExpenses,
           d99.AmtForeignTax, d99.CountryPossession,
           d99.AmtCashLiquidation, d99.AmtNonCashLiquidation,
           d99.AmtExemptInterest, d99.AmtBondInterest,
           d99.State1, d99.State2, d99.StateIDNo1, d99.StateIDNo2,
           d99.StateTaxWithheld1, d99.StateTaxWithheld2, d99.IsVoid, d99.IsCorrected, d99.Id, d99.IsEFile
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
           IrsFormData1099Div AS d99 ON Recipient.Id = d99.RecipientId
     WHERE d99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1099gPerRecipientPerFiler from IrsFormData1099G.
    ''' Unlike the other view scripts, it has no BEGIN TRANSACTION or COMMIT. The drop and create
    ''' therefore run under whatever transaction the caller has open, and if the CREATE fails
    ''' outside a transaction, the view stays dropped. This view selects neither the form's Id nor
    ''' IsEFile, so code that reads those from the other per-recipient views cannot read them here.
    ''' Filtering, the lkupCountry join that removes unmatched country codes, and the sort match the
    ''' other views.
    ''' </summary>
    Public Shared Function CreateView1099G() As String
        Return "Drop View viewForm1099gPerRecipientPerFiler;
            CREATE VIEW viewForm1099gPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2, 
             FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
             FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity, 
             FilerEntity.AddressStateOrProvince AS FilerState, FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
             RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
             RecipientEntity.PersNameMiddle AS R_MNAME, Recipient.Id AS PERSID, g99.ClientId AS ID_CLIENT, 
             RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity, 
             RecipientEntity.AddressStateOrProvince AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip, 
             g99.AccountNumber AS ACCT_NO, g99.AmtUnemployment AS Unemployment, 
             g99.AmtStateRefunds AS StateRefunds, g99.Box2TaxYear, g99.AmtFederalTax AS FederalTax, g99.AmtRTAA AS RTAA, g99.AmtGrants AS Grants, 
             g99.AmtAgriculture AS Agriculture, g99.IsTradeIncome, g99.IsSecondTaxIdNoted AS TIN_2, g99.AmtMarketGain AS MarketGain, g99.State1, g99.State2, 
             g99.StateIDNo1, g99.StateIDNo2, g99.StateTaxWithheld1, g99.StateTaxWithheld2, g99.IsVoid, g99.IsCorrected, g99.IsFinished AS FINISHED
            FROM BusinessEntity AS RecipientEntity INNER JOIN
             Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN
             Filer ON Recipient.FilerId = Filer.Id INNER JOIN
             BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id INNER JOIN
             lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code INNER JOIN
             IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
            WHERE (g99.IsFinished = 1)
            ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;"
    End Function

    ''' <summary>
    ''' Returns a script that rebuilds viewForm1099intPerRecipientPerFiler from IrsFormData1099Int,
    ''' with one row per finished form and the shared joins, aliases and sort. The form's money
    ''' columns carry no Amt prefix and are selected under their own names (InterestIncome,
    ''' EarlyWithdrawal, BondPremium and so on), without aliases or ifnull. NULL amounts therefore
    ''' stay NULL in the view. PayerRTN and TaxExemptAndCUSIPNo are passed through unchanged. The
    ''' DROP VIEW has no IF EXISTS, so the view must exist before the script runs.
    ''' </summary>
    Public Shared Function CreateView1099Int() As String
        Return "BEGIN TRANSACTION;
            Drop View viewForm1099intPerRecipientPerFiler;
            CREATE VIEW viewForm1099intPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameMiddle AS R_MNAME,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           Recipient.Id AS PERSID, i99.ClientId AS ID_CLIENT,
           i99.AccountNumber AS ACCT_NO, i99.IsFATCA AS FATCA,
           i99.IsSecondTaxIdNoted AS TIN_2, i99.PayerRTN,
           i99.InterestIncome, i99.EarlyWithdrawal, i99.USSavingsAndTreas,
           i99.FederalIncome, i99.Investment, i99.ForeignTax, i99.ForeignOrUSpossession,
           i99.TaxExempt, i99.SpecifiedPrivate, i99.MarketDiscount, i99.BondPremium,
           i99.BondPremiumOnTreasury, i99.BondPremiumOnTaxExempt, i99.TaxExemptAndCUSIPNo,
           i99.State1, i99.State2, i99.StateIDNo1, i99.StateIDNo2, i99.StateTaxWithheld1, i99.StateTaxWithheld2,
           i99.IsVoid, i99.IsCorrected, i99.IsFinished AS FINISHED, i99.Id, i99.IsEFile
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
           IrsFormData1099Int AS i99 ON Recipient.Id = i99.RecipientId
     WHERE i99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"
    End Function

End Class
