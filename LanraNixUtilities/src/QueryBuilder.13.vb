' Builds SQL scripts that drop and recreate reporting views over the form tables and the filer
' list; the functions only return the text and run nothing. Each per-form view walks the same
' chain: the recipient's BusinessEntity row, its Recipient row, the owning Filer and the filer's
' BusinessEntity, then the form table keyed by Recipient.Id. It keeps only form rows with
' IsFinished = 1 and renames columns to short report names such as P_NAME and R_SSN. The two
' totals views instead start at Filer, left-join the form table and collapse finished forms per
' filer with SUM and COUNT. Every script drops its view before creating it, so the view must
' already exist when the script runs.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' Gives one output row per finished IrsFormData1099Misc row whose recipient, filer, both
    ''' entities and recipient country code all find matches, since every join is INNER. The
    ''' lkupCountry join selects none of its columns. It only filters out recipients whose
    ''' AddressCountryCode, including NULL, has no matching Code.
    ''' </summary>
    Public Shared Function CreateView1099Misc() As String
        Dim sqlCreate As String

        ' BEGIN and COMMIT wrap the DROP and CREATE so both are committed together. The plain DROP
        ' VIEW has no IF EXISTS, so SQLite raises an error when the view is missing, as on a fresh
        ' database. R_SSN and MaskedTin both carry the same unaltered RecipientEntity.TaxId. The
        ' || concatenation turns country code US and postal code 12345 into 'US,  12345', with two
        ' spaces. If either part is NULL, the whole FilerZip or RecZip is NULL.
        sqlCreate =
            "BEGIN TRANSACTION;
            Drop View viewForm1099miscPerRecipientPerFiler;
            CREATE VIEW viewForm1099miscPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
           FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
           FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
           RecipientEntity.EntityName2 AS R_NAME2, RecipientEntity.PersNameFirst AS R_FNAME,
           RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           Misc.IsFinished AS FINISHED, Misc.Id, Misc.ClientId AS ID_CLIENT,
           Misc.AccountNumber AS ACCT_NO, Misc.IsFATCA AS FATCA, Misc.IsSecondTaxIdNoted AS TIN_2,
           Misc.AmtRent AS RENTS, Misc.AmtRoyalties AS ROYALTY, Misc.AmtOtherIncome AS OTHER_INC,
           Misc.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Misc.AmtFishingBoatProceeds AS FISH_BOAT,
           Misc.AmtMedicalPayments AS MED_PMTS, Misc.AmtSubstitutePayInLieuDivOrInt AS SUB_PMTS,
           Misc.IsSoldResaleProducts5000Plus AS DIR_SALES, Misc.AmtCropInsuranceProceeds AS CROP_INS,
           Misc.AmtExcessGoldParachutePmt AS PARACHUTE, Misc.AmtGrossProceedsPaidAttorney AS ATTORNEYPAID,
           Misc.AmtSection409ADeferrals AS Deferral409A, Misc.AmtSection409AIncome AS Income409A,
           Misc.AmtTaxWithheldState01 AS STATETX1, Misc.AmtTaxWithheldState02 AS STATETX2,
           Misc.StateCode01 AS P_STATE1, Misc.StateCode02 AS P_STATE2,
           Misc.PayerStateCode01 AS P_STATEID1, Misc.PayerStateCode02 AS P_STATEID2,
           Misc.AmtIncomeState01 AS STATEINC1, Misc.AmtIncomeState02 AS STATEINC2,
           Misc.IsVoid, Misc.IsCorrected, Misc.IsEFile, Misc.IsStateFiling1, Misc.IsStateFiling2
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
           IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
     WHERE Misc.IsFinished = 1
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"

        ' The text holds several semicolon-separated statements, so the caller must run it with a
        ' command that executes all of them. Running only the first would drop the view without
        ' recreating it.
        Return sqlCreate

    End Function

    ''' <summary>
    ''' Uses the same join chain, filters and sort as the 1099-MISC view. The form-specific amount
    ''' is Non_Emp, taken from AmtNonECompensation. The state columns use the same aliases as the
    ''' MISC view: STATETX1, P_STATE1, P_STATEID1, STATEINC1 and their 2 counterparts.
    ''' </summary>
    Public Shared Function CreateView1099Nec() As String
        Dim sqlCreate As String

        ' ORDER BY sorts by filer name, then recipient TaxId, then second entity name, then first
        ' name. Because R_SSN is the full TaxId, the name keys only order recipients who share
        ' both a filer name and a TaxId.
        sqlCreate =
            "BEGIN TRANSACTION;
            Drop View viewForm1099NecPerRecipientPerFiler;
            CREATE VIEW viewForm1099NecPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
           RecipientEntity.EntityName2 AS R_NAME2,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
           Recipient.Id AS PERSID, Nec.ClientId AS ID_CLIENT, 
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,           
           Nec.AccountNumber AS ACCT_NO, Nec.IsFATCA AS FATCA,
           Nec.IsSecondTaxIdNoted AS TIN_2,
           Nec.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Nec.AmtNonECompensation AS Non_Emp,
           Nec.AmtTaxWithheldState01 AS STATETX1, Nec.AmtTaxWithheldState02 AS STATETX2,
           Nec.StateCode01 AS P_STATE1, Nec.StateCode02 AS P_STATE2,
           Nec.PayerStateCode01 AS P_STATEID1, Nec.PayerStateCode02 AS P_STATEID2,
           Nec.AmtIncomeState01 AS STATEINC1, Nec.AmtIncomeState02 AS STATEINC2,
           Nec.IsFinished AS FINISHED, Nec.Id, Nec.IsVoid,
           Nec.IsCorrected, Nec.IsEFile, Nec.IsStateFiling1, Nec.IsStateFiling2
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
           IrsFormData1099Nec AS Nec ON Recipient.Id = Nec.RecipientId
     WHERE Nec.IsFinished = 1
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds the 1099-PATR per-recipient view with the same joins and IsFinished = 1 filter. It
    ''' exposes IsSecondTaxIdNoticed as IsSecondNoticed instead of TIN_2 and has no FATCA, IsEFile
    ''' or state-filing columns, so code reading this view cannot use those names.
    ''' </summary>
    Public Shared Function CreateView1099Patr() As String
        Dim sqlCreate As String

        ' No BEGIN TRANSACTION wraps this script, so unless the caller has opened one, SQLite in
        ' autocommit mode commits the DROP by itself. A failing CREATE would then leave no view.
        ' Take care with the aliases: AmtOtherCredits becomes OtherCredits and the column
        ' OtherCredits becomes OtherDesc, so the alias OtherCredits holds the amount, not the
        ' description.
        sqlCreate =
            "Drop View viewForm1099PatrPerRecipientPerFiler;
            CREATE VIEW viewForm1099PatrPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, RecipientEntity.TaxId AS R_SSN,
               RecipientEntity.EntityName2 AS R_NAME2, RecipientEntity.PersNameFirst AS R_FNAME, p99.IsFinished AS FINISHED,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
               FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
               FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
               FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
               RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID, RecipientEntity.AddressStreetLine1 AS RecAddress1,
               RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity,
               RecipientEntity.AddressStateOrProvince AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
               RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, p99.ClientId AS ID_CLIENT,
               p99.AccountNumber AS ACCT_NO, p99.IsSecondTaxIdNoticed AS IsSecondNoticed, p99.AmtPatronage AS Patronage,
               p99.AmtNonPatronage AS NonPatronage, p99.AmtPerUnit AS PerUnit, p99.AmtFederalTax AS FederalTax, p99.AmtRedemption AS Redemption,
               p99.AmtDomestic AS Domestic, p99.AmtQualifiedPayment AS QualifiedPayment, p99.AmtInvestment AS Investment, p99.AmtNonqualified AS AmtNonqualified,
               p99.AmtWorkCredit AS WorkCredit, p99.AmtAdjustment AS Adjustment, p99.AmtOtherCredits AS OtherCredits, p99.OtherCredits AS OtherDesc,
               p99.IsVoid, p99.IsCorrected, p99.IsCoop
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
               IrsFormData1099Patr AS p99 ON Recipient.Id = p99.RecipientId
         WHERE (p99.IsFinished = 1) 
         ORDER BY P_NAME,
                  R_SSN,
                  R_NAME2,
                  R_FNAME;"
        Return sqlCreate

    End Function

    ''' <summary>
    ''' The LEFT JOIN keeps recipients without a 1099-PATR row, but their IsFinished is NULL. HAVING
    ''' IsFinished = 1 then drops those groups, so only finished forms are summed. Grouping by
    ''' IsFinished splits finished and unfinished forms into separate groups, and HAVING keeps the
    ''' finished one. Filer.Id is in the GROUP BY, so two filers with identical names and TaxId
    ''' still get separate rows. COUNT(*) counts one per joined form row, so a filer with 2
    ''' finished forms gets 2. This view
    ''' has no lkupCountry join. Recipients the per-recipient view drops for an unmatched country
    ''' code are still summed and counted here, so the two can disagree.
    ''' </summary>
    Public Shared Function ModifyView1099PatrTotals() As String
        ' The result has one row per filer that has at least one finished 1099-PATR row. Filer.Id
        ' and the four FilerEntity columns come from a single joined entity, and HAVING fixes
        ' IsFinished at 1, so FINISHED is 1 on every row. A filer with no finished form gets no
        ' row at all, not a row of zeros.
        Dim sqlCreate As String

        ' DecimalString is spliced into the SQL text unquoted as printf's first argument, so its
        ' value must itself be valid SQL, quotes included if it is a literal. The same text
        ' formats every total. printf returns text, so each total column is a formatted string
        ' rather than a number, and sorting it compares text, not numeric value.
        sqlCreate =
            "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099PatrTotals;
            CREATE VIEW IrsForm1099PatrTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, Patr.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, Printf(" + DecimalString + ", SUM(Patr.AmtPatronage)) AS Patronage, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtNonPatronage)) AS NonPatronage, Printf(" + DecimalString + ", SUM(Patr.AmtPerUnit)) AS PerUnit, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtFederalTax)) AS FederalTax, Printf(" + DecimalString + ", SUM(Patr.AmtRedemption)) AS Redemption, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtDomestic)) AS Domestic, Printf(" + DecimalString + ", SUM(Patr.AmtQualifiedPayment)) AS QualifiedPayements, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtInvestment)) AS Investment, Printf(" + DecimalString + ", SUM(Patr.AmtWorkCredit)) AS WorkCredit, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtAdjustment)) AS Adjustment, Printf(" + DecimalString + ", SUM(Patr.AmtOtherCredits)) AS OtherCredits, 
                    Printf(" + DecimalString + ", SUM(Patr.AmtNonqualified)) AS AmtNonqualified, COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                     Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                     BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                     IrsFormData1099Patr AS Patr ON Recipient.Id = Patr.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, Patr.IsFinished, Filer.Id
            HAVING Patr.IsFinished = 1;
            COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds the 1099-R per-recipient view with the shared join chain and IsFinished = 1 filter.
    ''' Most form columns keep their table names instead of short aliases, and there are no
    ''' state-filing flags. ifnull turns a missing PaymentDate into an empty string, so readers see
    ''' '' instead of NULL for that column only; every other nullable column passes through
    ''' unchanged.
    ''' </summary>
    Public Shared Function CreateView1099R() As String
        Dim sqlCreate As String

        ' Id is the form row's own key, PERSID is the Recipient key and COMPFEDID is the Filer
        ' key. A recipient with two finished 1099-R rows appears twice, with the same PERSID and
        ' COMPFEDID but different Id values.
        sqlCreate =
            "BEGIN TRANSACTION;
            Drop View viewForm1099rPerRecipientPerFiler;
            CREATE VIEW viewForm1099rPerRecipientPerFiler AS
      SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, Recipient.Id AS PERSID,
           r99.ClientId AS ID_CLIENT, r99.IsFinished AS FINISHED,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           r99.AccountNumber AS ACCT_NO, r99.IsFATCA AS FATCA, ifnull(r99.PaymentDate, '') AS PaymentDate, 
           r99.AmtGrossDistribution, r99.AmtTaxable, r99.IsNotDetermined, r99.IsTotalDistribution,
           r99.AmtCapitalGain, r99.AmtFederalTax, r99.AmtInsurance, r99.AmtSecurities,
           r99.DistributionCode, r99.IsIRASEPSIMPLE, r99.AmtOther, r99.PercentOther,
           r99.YourPercentage, r99.AmtTotalContribution, r99.AmtToIRR, r99.FirstYearOfRoth,
           r99.StateTaxWithheld1, r99.StateTaxWithheld2, r99.State1, r99.State2, r99.StateIdNo1, r99.StateIdNo2,
           r99.StateDistribution1, r99.StateDistribution2, r99.LocalTaxWithheld1, r99.LocalTaxWithheld2,
           r99.Local1, r99.Local2, r99.LocalDistribution1, r99.LocalDistribution2,
           r99.IsVoid, r99.IsCorrected, r99.IsEFile, r99.Id 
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
           IrsFormData1099R AS r99 ON Recipient.Id = r99.RecipientId
     WHERE r99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds the 1099-S per-recipient view. ClosingDate gets the same ifnull-to-empty-string
    ''' treatment as PaymentDate in the 1099-R view. The three Description columns, the amounts and
    ''' the Is flags pass through under their table names.
    ''' </summary>
    Public Shared Function CreateView1099S() As String
        Dim sqlCreate As String

        ' Only the recipient's country code goes through lkupCountry. A filer whose
        ' AddressCountryCode has no lookup match still appears, while a recipient in the same
        ' situation is dropped. The same holds in every per-recipient view here.
        sqlCreate =
            "BEGIN TRANSACTION;
            Drop View viewForm1099sPerRecipientPerFiler;
            CREATE VIEW viewForm1099sPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.TaxId AS FEDERALID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           s99.IsFinished AS FINISHED, s99.ClientId AS ID_CLIENT, s99.AccountNumber AS ACCT_NO,
           ifnull(s99.ClosingDate, '') AS ClosingDate, s99.AmtGrossProceeds,
           s99.Description1, s99.Description2, s99.Description3,
           s99.IsServices, s99.IsForeigner, s99.AmtRealEstateTax,
           s99.IsVoid, s99.IsCorrected, s99.IsEFile, s99.Id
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
           IrsFormData1099S AS s99 ON Recipient.Id = s99.RecipientId
     WHERE s99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Follows the same rules as the 1099-PATR totals. The LEFT JOIN plus HAVING esa98.IsFinished =
    ''' 1 keeps only finished forms. CountOfCOMPFEDID counts the finished form rows.
    ''' The lkupCountry join is absent here too. The doubled semicolon after DROP VIEW is an empty
    ''' statement and does not change the result.
    ''' </summary>
    Public Shared Function ModifyView5498EsaTotals() As String
        Dim sqlCreate As String

        ' As in the PATR totals, each filer forms one group per IsFinished value, and HAVING keeps
        ' the finished group. For example, take a filer with 3 recipients: 2 have a finished
        ' 5498-ESA row and 1 has none. That filer gets one row with CountOfCOMPFEDID = 2, because
        ' the third recipient's NULL group is discarded. AmtESA and Rollover are printf text, like
        ' the PATR totals.
        sqlCreate =
            "BEGIN TRANSACTION;
				DROP VIEW IrsForm5498esaTotals;;
                CREATE VIEW IrsForm5498esaTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, esa98.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2,
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, Printf(" + DecimalString + ", SUM(esa98.AmtESA)) AS AmtESA, 
                    Printf(" + DecimalString + ", SUM(esa98.AmtRollover)) AS Rollover, COUNT(*) AS CountOfCOMPFEDID
              FROM Filer
                   INNER JOIN
                   Recipient ON Filer.Id = Recipient.FilerId
                   INNER JOIN
                   BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                   LEFT OUTER JOIN
                   IrsFormData5498Esa AS esa98 ON Recipient.Id = esa98.RecipientId
             GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, esa98.IsFinished, Filer.Id
             HAVING esa98.IsFinished = 1;
            COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds the W-2G per-recipient view. Like the 1099-PATR script, it has no BEGIN/COMMIT pair,
    ''' so the DROP and CREATE run as separate statements. Amounts lose the Amt prefix
    ''' (ReportWinnings, FederalTax, WagerWinnings), while the state and local columns keep their
    ''' table names.
    ''' </summary>
    Public Shared Function CreateViewW2G() As String
        Dim sqlCreate As String

        ' ifnull gives '' for a missing DateWon. Every other W-2G field, including WagerType and
        ' the ID and window columns, passes NULL through. The view has no IsEFile or state-filing
        ' column, only IsVoid and IsCorrected.
        sqlCreate =
            "DROP VIEW viewFormW2gPerRecipientPerFiler;
            CREATE VIEW viewFormW2gPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
            RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
            RecipientEntity.PersNameFirst AS R_FNAME, w2g.IsFinished AS FINISHED,
            FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
            FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
            FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
            FilerEntity.AddressStateOrProvince AS FilerState, 
            FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
            FilerEntity.Phone, RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID,
            RecipientEntity.AddressStreetLine1 AS RecAddress1,
            RecipientEntity.AddressStreetLine2 AS RecAddress2,
            RecipientEntity.AddressCity AS RecCity,
            RecipientEntity.AddressStateOrProvince AS RecState,
            RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
            RecipientEntity.PersNameMiddle AS R_MNAME,
            RecipientEntity.PersNameSuffix AS R_SUFFIX, w2g.ClientId AS ID_CLIENT,
            w2g.AmtReportWinnings AS ReportWinnings,
            ifnull(w2g.DateWon, '') AS DateWon,
            w2g.WagerType, w2g.AmtFederalTax AS FederalTax,
            w2g.TransactionName, w2g.RaceName, w2g.AmtWagerWinnings AS WagerWinnings,
            w2g.CashierNumber, w2g.WindowNumber, w2g.FirstId, w2g.SecondId,
            w2g.StateName, w2g.StateId, w2g.StateWinnings, w2g.StateTaxWithheld,
            w2g.LocalWinnings, w2g.LocalTaxWithheld, w2g.LocalName,
            w2g.IsVoid, w2g.IsCorrected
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
            IrsFormDataW2g AS w2g ON Recipient.Id = w2g.RecipientId
        WHERE w2g.IsFinished = 1 
        ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds the W-2 per-recipient view. Unlike the 1099 views, it adds the filer's
    ''' CompKindOfPayer and CompKindOfEmployer. It fills ACCT_NO from ControlNo, not from an account
    ''' number column. It has no IsCorrected, FATCA or R_NAME2 column.
    ''' </summary>
    Public Shared Function CreateViewW2() As String
        Dim sqlCreate As String

        ' R_NAME2 is not selected, so this ORDER BY leaves it out and sorts by filer name,
        ' recipient TaxId, then first name. Filerentity differs only in case from the alias
        ' FilerEntity, and SQLite matches identifiers case-insensitively, so it still refers to
        ' the filer's entity.
        sqlCreate =
            "BEGIN TRANSACTION;
        Drop View viewFormW2PerRecipientPerFiler;
        CREATE VIEW viewFormW2PerRecipientPerFiler AS
        SELECT Filer.Id AS COMPFEDID, 
           FilerEntity.EntityName1 AS P_NAME,FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone, FilerEntity.CompKindOfPayer, Filerentity.CompKindOfEmployer,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           W2.IsFinished AS FINISHED, W2.ClientId AS ID_CLIENT, W2.ControlNo AS ACCT_NO,
           W2.AmtWages AS Wages, W2.AmtFedIncomeTWH AS FEDTX_WH, W2.AmtSSWages AS SS_WAGES,
           W2.AmtSSTWH AS SSTX_WH, W2.AmtMedicareWagesTips AS MED_WAGES, W2.AmtMedicareTWH AS MEDTX_WH,
           W2.AmtSSTips AS SS_TIPS, W2.AmtAllocatedTips AS ALLOC_TIPS,
           W2.AmtDependentCareBenefits AS DEP_BENF, W2.AmtNonqualifiedPlans AS NON_PLAN,
           W2.VerificationCode,
           W2.CodeA, W2.CodeB, W2.CodeC, W2.CodeD, W2.AmtA, W2.AmtB, W2.AmtC, W2.AmtD,
           W2.CodeAyear, W2.CodeBYear, W2.CodeCYear, W2.CodeDYear,
           W2.IsStatutoryEmployee, W2.IsRetirementPlan, W2.IsThirdPartySickPay,
           W2.OtherLine1, W2.OtherAmtLine1, W2.OtherLine2, W2.OtherAmtLine2, W2.OtherLine3, W2.OtherAmtLine3,
           W2.StateCode1, W2.StateCode2, W2.StateId1, W2.StateId2,
           W2.AmtStateWages1, W2.AmtStateWages2, W2.AmtStateIncome1, W2.AmtStateIncome2,
           W2.AmtLocalWages1, W2.AmtLocalWages2, W2.AmtLocalIncome1, W2.AmtLocalIncome2,
           W2.LocalityName1, W2.LocalityName2,
           W2.IsVoid, W2.IsEFile, W2.Id, W2.IsStateFiling1, W2.IsStateFiling2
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
           IrsFormDataW2 AS W2 ON Recipient.Id = W2.RecipientId
     WHERE W2.IsFinished = 1
     ORDER BY P_NAME, R_SSN, R_FNAME;
    COMMIT;"

        Return sqlCreate

    End Function

    ''' <summary>
    ''' Builds vwFilers: one row per Filer joined to its BusinessEntity, with no form table,
    ''' IsFinished filter, lookup join or sort. It therefore lists filers whether or not they have
    ''' recipients or forms. A Filer whose FilerEntityId matches no BusinessEntity is left out by
    ''' the INNER JOIN.
    ''' </summary>
    Public Shared Function CreateViewFilers() As String
        Dim sqlCreate As String

        ' Aliases here are lower case and differ from the form views. The filer name is name1, not
        ' P_NAME. zip holds only the postal code, not the combined country and postal text of
        ' FilerZip. CompKindOfPayer and CompKindOfEmployer become Type and Kind. No transaction
        ' wraps the DROP and CREATE.
        sqlCreate =
            "DROP VIEW vwFilers;
        CREATE VIEW vwFilers AS
            SELECT Filer.Id,
           BusinessEntity.TaxId,
           BusinessEntity.EntityName1 AS name1,
           BusinessEntity.EntityName2 AS name2,
           BusinessEntity.AddressStreetLine1 AS address1,
           BusinessEntity.AddressStreetLine2 AS address2,
           BusinessEntity.AddressCity AS city,
           BusinessEntity.AddressStateOrProvince AS state,
           businessEntity.AddressCountryCode AS CountryCode,
           BusinessEntity.AddressPostalCode AS zip,
           BusinessEntity.CompOfficeCode AS location,
           BusinessEntity.CompKindOfPayer AS Type,
           BusinessEntity.CompKindOfEmployer AS Kind,
           BusinessEntity.CompContactName AS contactname,
           BusinessEntity.Phone,
           BusinessEntity.CompContactEmail,
           BusinessEntity.Fax AS EmployerFaxNum
      FROM Filer
           INNER JOIN
           BusinessEntity ON Filer.FilerEntityId = BusinessEntity.Id;"

        Return sqlCreate

    End Function
End Class
