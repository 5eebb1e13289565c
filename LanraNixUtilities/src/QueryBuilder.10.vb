Partial Public Class QueryBuilder


#Region "W-3c"
    ''' <summary>
    ''' Returns one row of summed reported and corrected state and local wages and taxes for a
    ''' filer. It covers corrected statements for yearCorrect whose corrected and reported state
    ''' codes match statecodeCorrect and statecode. stateid and stateidCorrect are not used in
    ''' the text.
    ''' </summary>
    Public Shared Function GetW3CTaxStatesByFilerForPrint(ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String, ByRef statecodeCorrect As String, ByRef stateidCorrect As String, ByRef yearCorrect As String) As String
        ' Text values are placed inside single-quoted SQL literals after each ' is doubled, so a
        ' code such as O'X becomes 'O''X' and stays one literal; filerId is an Integer and goes in
        ' unquoted. None of the ByRef parameters is assigned, so the caller's variables are left
        ' as they were. The state-code filter runs after the union, so each slot of a statement is
        ' tested on its own: if slot 1 holds the matching pair and slot 2 another, only slot 1's
        ' amounts are summed. Both codes are fixed by the filter, so the GROUP BY yields one row,
        ' or none when nothing matches.
        Dim selectQuery As String
        ' The two state slots on each corrected statement are stacked with UNION ALL, so each
        ' slot becomes its own row. Plain UNION would merge identical rows, so two statements
        ' with the same amounts would be counted once and the totals would come out too low.
        selectQuery = "with w2cstates as (select w2c.StateCode1Correct as StateCodeCorrect, w2c.StateId1Correct as StateIdCorrect,
            w2c.StateCode1Reported as StateCodeReported, w2c.StateId1Reported as StateIdReported, 
            w2c.AmtStateWages1Reported as StateWagesReported, w2c.AmtStateTax1Reported as StateTaxReported, 
            w2c.AmtLocalWages1Reported as LocalWagesReported, w2c.AmtLocalTax1Reported as LocalTaxReported, 
            w2c.AmtStateWages1Correct as StateWagesCorrect, w2c.AmtStateTax1Correct as StateTaxCorrect, 
            w2c.AmtLocalWages1Correct as LocalWagesCorrect, w2c.AmtLocalTax1Correct as LocalTaxCorrect
            from Filer f inner join Recipient r on r.FilerId = f.Id inner join IrsFormDataw2c w2c 
            on r.Id = w2c.RecipientId where f.Id = " & filerId & " and w2c.YearCorrected = '" & Replace(yearCorrect, "'", "''") & "' 
            union all
            select w2c.StateCode2Correct as StateCodeCorrect, w2c.StateId2Correct as StateIdCorrect, 
            w2c.StateCode2Reported as StateCodeReported, w2c.StateId2Reported as StateIdReported,
            w2c.AmtStateWages2Reported as StateWagesReported, w2c.AmtStateTax2Reported as StateTaxReported, 
            w2c.AmtLocalWages2Reported as LocalWagesReported, w2c.AmtLocalTax2Reported as LocalTaxReported, 
            w2c.AmtStateWages2Correct as StateWagesCorrect, w2c.AmtStateTax2Correct as StateTaxCorrect, 
            w2c.AmtLocalWages2Correct as LocalWagesCorrect, w2c.AmtLocalTax2Correct as LocalTaxCorrect 
            from Filer f inner join Recipient r on r.FilerId = f.Id inner join IrsFormDataw2c w2c 
            on r.Id = w2c.RecipientId where f.Id = " & filerId & " and w2c.YearCorrected = '" & Replace(yearCorrect, "'", "''") & "' 
            ) 		
            select StateCodeCorrect, StateIdCorrect, StateCodeReported, StateIdReported, 
            SUM(StateWagesReported) as StateWagesTotalReported, SUM(StateTaxReported) as StateTaxTotalReported, 
            SUM(LocalWagesReported) as LocalWagesTotalReported, SUM(LocalTaxReported) as LocalTaxTotalReported, 
            SUM(StateWagesCorrect) as StateWagesTotalCorrect, SUM(StateTaxCorrect) as StateTaxTotalCorrect, 
            SUM(LocalWagesCorrect) as LocalWagesTotalCorrect, SUM(LocalTaxCorrect) as LocalTaxTotalCorrect 
            from w2cstates 
            where StateCodeCorrect = '" & Replace(statecodeCorrect, "'", "''") & "' and StateCodeReported = '" & Replace(statecode, "'", "''") & "' 
            group by StateCodeCorrect, StateCodeReported;"

        ' Only the SQL text is built here; nothing is executed. SUM skips NULL amounts, so a NULL
        ' slot adds nothing, and a column that is NULL in every matched slot totals to NULL rather
        ' than 0, which the code reading the row must allow for. Example: matched reported state
        ' wages of 500, NULL and 250 give StateWagesTotalReported 750, while three NULLs give
        ' NULL. A slot whose state codes are NULL never passes the equality filter, so an unused
        ' slot 2 is dropped rather than summed.
        Return selectQuery
    End Function

#End Region

#Region "SQL using 1095c Tax Table for Temporary Fix for Void Records Delete"
    ''' <summary>
    ''' Reads CurrentAge from every row with no filter. The statement fails if the
    ''' IrsFormData1095C table or its CurrentAge column does not exist.
    ''' </summary>
    Public Shared Function Check1095Ctable() As String
        ' The text is a constant, so every call returns the same statement. Success only shows
        ' that the table and column exist: an empty table returns no rows and no error, and a
        ' filled one returns one CurrentAge value per row, so the result grows with the table.
        Return "Select CurrentAge from IrsFormData1095C;"
    End Function
#End Region

#Region "1094-B, 1095-B"
    ''' <summary>
    ''' Returns a script that replaces the 1095-B print view. The drop and create run between
    ''' BEGIN TRANSACTION and COMMIT, so they are applied together. The view must already exist,
    ''' because DROP VIEW here has no IF EXISTS.
    ''' </summary>
    Public Shared Function CreateView1095B() As String


        ' The view joins BusinessEntity twice, as RecipientEntity and FilerEntity, so recipient
        ' and filer names and addresses come from different rows of that one table. FilerZip and
        ' RecZip are built with ||, giving 'US,  12345' from country US and postal code 12345,
        ' with a comma and two spaces; if either part is NULL the whole value is NULL. Only the
        ' date-of-birth columns are wrapped in IfNull, so a missing date reads as '' while missing
        ' names or TINs stay NULL. Each block from L23 to L40 has the same columns: name parts,
        ' TIN, date of birth, an all-months flag and twelve month flags.
        Dim query As String
        ' Only forms with IsFinished = 1 appear. The inner joins leave out any recipient or
        ' filer that has no matching BusinessEntity row.
        query = "BEGIN TRANSACTION;
				DROP VIEW viewForm1095BPerRecipientPerFiler;
                CREATE VIEW viewForm1095BPerRecipientPerFiler AS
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
                   Recipient.Id AS PERSID, RecipientEntity.AddressStreetLine1 AS RecAddress1,
                   RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity,
                   RecipientEntity.AddressStateOrProvince AS RecState,
                   RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                   IfNull(b95.RecipientDob, '') AS RecipientDob, b95.OriginCoverage,
                   b95.EmployerName, b95.EmployerEin, b95.EmployerStreet, b95.EmployerCity,
                   b95.EmployerState, b95.EmployerPostal,
                   b95.L23_FirstName, b95.L23_MI, b95.L23_LastName, b95.L23_Suffix, b95.L23_TIN, ifnull(b95.L23_Dob, '') AS L23_Dob,
                   b95.Is23AllMonths, b95.Is23Jan, b95.Is23Feb, b95.Is23Mar, b95.Is23April, b95.Is23May, b95.Is23June,
                   b95.Is23July, b95.Is23Aug, b95.Is23Sep, b95.Is23Oct, b95.Is23Nov, b95.Is23Dec,
                   b95.L24_FirstName, b95.L24_MI, b95.L24_LastName, b95.L24_Suffix, b95.L24_TIN, IfNull(b95.L24_Dob, '') AS L24_Dob,
                   b95.Is24AllMonths, b95.Is24Jan, b95.Is24Feb, b95.Is24Mar, b95.Is24April, b95.Is24May, b95.Is24June,
                   b95.Is24July, b95.Is24Aug, b95.Is24Sep, b95.Is24Oct, b95.Is24Nov, b95.Is24Dec,
                   b95.L25_FirstName, b95.L25_MI, b95.L25_LastName, b95.L25_Suffix, b95.L25_TIN, IfNull(b95.L25_Dob, '') AS L25_Dob,
                   b95.Is25AllMonths, b95.Is25Jan, b95.Is25Feb, b95.Is25Mar, b95.Is25April, b95.Is25May, b95.Is25June,
                   b95.Is25July, b95.Is25Aug, b95.Is25Sep, b95.Is25Oct, b95.Is25Nov, b95.Is25Dec,
                   b95.L26_FirstName, b95.L26_MI, b95.L26_LastName, b95.L26_Suffix, b95.L26_TIN, IfNull(b95.L26_Dob, '') AS L26_Dob,
                   b95.Is26AllMonths, b95.Is26Jan, b95.Is26Feb, b95.Is26Mar, b95.Is26April, b95.Is26May, b95.Is26June,
                   b95.Is26July, b95.Is26Aug, b95.Is26Sep, b95.Is26Oct, b95.Is26Nov, b95.Is26Dec,
                   b95.L27_FirstName, b95.L27_MI, b95.L27_LastName, b95.L27_Suffix, b95.L27_TIN, IfNull(b95.L27_Dob, '') AS L27_Dob,
                   b95.Is27AllMonths, b95.Is27Jan, b95.Is27Feb, b95.Is27Mar, b95.Is27April, b95.Is27May, b95.Is27June,
                   b95.Is27July, b95.Is27Aug, b95.Is27Sep, b95.Is27Oct, b95.Is27Nov, b95.Is27Dec,
                   b95.L28_FirstName, b95.L28_MI, b95.L28_LastName, b95.L28_Suffix, b95.L28_TIN, IfNull(b95.L28_Dob, '') AS L28_Dob,
                   b95.Is28AllMonths, b95.Is28Jan, b95.Is28Feb, b95.Is28Mar, b95.Is28April, b95.Is28May, b95.Is28June,
                   b95.Is28July, b95.Is28Aug, b95.Is28Sep, b95.Is28Oct, b95.Is28Nov, b95.Is28Dec,
                   b95.L29_FirstName, b95.L29_MI, b95.L29_LastName, b95.L29_Suffix, b95.L29_TIN, IfNull(b95.L29_Dob, '') AS L29_Dob,
                   b95.Is29AllMonths, b95.Is29Jan, b95.Is29Feb, b95.Is29Mar, b95.Is29April, b95.Is29May, b95.Is29June,
                   b95.Is29July, b95.Is29Aug, b95.Is29Sep, b95.Is29Oct, b95.Is29Nov, b95.Is29Dec,
                   b95.L30_FirstName, b95.L30_MI, b95.L30_LastName, b95.L30_Suffix, b95.L30_TIN, IfNull(b95.L30_Dob, '') AS L30_Dob,
                   b95.Is30AllMonths, b95.Is30Jan, b95.Is30Feb, b95.Is30Mar, b95.Is30April, b95.Is30May, b95.Is30June,
                   b95.Is30July, b95.Is30Aug, b95.Is30Sep, b95.Is30Oct, b95.Is30Nov, b95.Is30Dec,
                   b95.L31_FirstName, b95.L31_MI, b95.L31_LastName, b95.L31_Suffix, b95.L31_TIN, IfNull(b95.L31_Dob, '') AS L31_Dob,
                   b95.Is31AllMonths, b95.Is31Jan, b95.Is31Feb, b95.Is31Mar, b95.Is31April, b95.Is31May, b95.Is31June,
                   b95.Is31July, b95.Is31Aug, b95.Is31Sep, b95.Is31Oct, b95.Is31Nov, b95.Is31Dec,
                   b95.L32_FirstName, b95.L32_MI, b95.L32_LastName, b95.L32_Suffix, b95.L32_TIN, IfNull(b95.L32_Dob, '') AS L32_Dob,
                   b95.Is32AllMonths, b95.Is32Jan, b95.Is32Feb, b95.Is32Mar, b95.Is32April, b95.Is32May, b95.Is32June,
                   b95.Is32July, b95.Is32Aug, b95.Is32Sep, b95.Is32Oct, b95.Is32Nov, b95.Is32Dec,
                   b95.L33_FirstName, b95.L33_MI, b95.L33_LastName, b95.L33_Suffix, b95.L33_TIN, IfNull(b95.L33_Dob, '') AS L33_Dob,
                   b95.Is33AllMonths, b95.Is33Jan, b95.Is33Feb, b95.Is33Mar, b95.Is33April, b95.Is33May, b95.Is33June,
                   b95.Is33July, b95.Is33Aug, b95.Is33Sep, b95.Is33Oct, b95.Is33Nov, b95.Is33Dec,
                   b95.L34_FirstName, b95.L34_MI, b95.L34_LastName, b95.L34_Suffix, b95.L34_TIN, IfNull(b95.L34_Dob, '') AS L34_Dob,
                   b95.Is34AllMonths, b95.Is34Jan, b95.Is34Feb, b95.Is34Mar, b95.Is34April, b95.Is34May, b95.Is34June,
                   b95.Is34July, b95.Is34Aug, b95.Is34Sep, b95.Is34Oct, b95.Is34Nov, b95.Is34Dec,
                   b95.L35_FirstName, b95.L35_MI, b95.L35_LastName, b95.L35_Suffix, b95.L35_TIN, IfNull(b95.L35_Dob, '') AS L35_Dob,
                   b95.Is35AllMonths, b95.Is35Jan, b95.Is35Feb, b95.Is35Mar, b95.Is35April, b95.Is35May, b95.Is35June,
                   b95.Is35July, b95.Is35Aug, b95.Is35Sep, b95.Is35Oct, b95.Is35Nov, b95.Is35Dec,
                   b95.L36_FirstName, b95.L36_MI, b95.L36_LastName, b95.L36_Suffix, b95.L36_TIN, IfNull(b95.L36_Dob, '') AS L36_Dob,
                   b95.Is36AllMonths, b95.Is36Jan, b95.Is36Feb, b95.Is36Mar, b95.Is36April, b95.Is36May, b95.Is36June,
                   b95.Is36July, b95.Is36Aug, b95.Is36Sep, b95.Is36Oct, b95.Is36Nov, b95.Is36Dec,
                   b95.L37_FirstName, b95.L37_MI, b95.L37_LastName, b95.L37_Suffix, b95.L37_TIN, IfNull(b95.L37_Dob, '') AS L37_Dob,
                   b95.Is37AllMonths, b95.Is37Jan, b95.Is37Feb, b95.Is37Mar, b95.Is37April, b95.Is37May, b95.Is37June,
                   b95.Is37July, b95.Is37Aug, b95.Is37Sep, b95.Is37Oct, b95.Is37Nov, b95.Is37Dec,
                   b95.L38_FirstName, b95.L38_MI, b95.L38_LastName, b95.L38_Suffix, b95.L38_TIN, IfNull(b95.L38_Dob, '') AS L38_Dob,
                   b95.Is38AllMonths, b95.Is38Jan, b95.Is38Feb, b95.Is38Mar, b95.Is38April, b95.Is38May, b95.Is38June,
                   b95.Is38July, b95.Is38Aug, b95.Is38Sep, b95.Is38Oct, b95.Is38Nov, b95.Is38Dec,
                   b95.L39_FirstName, b95.L39_MI, b95.L39_LastName, b95.L39_Suffix, b95.L39_TIN, IfNull(b95.L39_Dob, '') AS L39_Dob,
                   b95.Is39AllMonths, b95.Is39Jan, b95.Is39Feb, b95.Is39Mar, b95.Is39April, b95.Is39May, b95.Is39June,
                   b95.Is39July, b95.Is39Aug, b95.Is39Sep, b95.Is39Oct, b95.Is39Nov, b95.Is39Dec,
                   b95.L40_FirstName, b95.L40_MI, b95.L40_LastName, b95.L40_Suffix, b95.L40_TIN, IfNull(b95.L40_Dob, '') AS L40_Dob,
                   b95.Is40AllMonths, b95.Is40Jan, b95.Is40Feb, b95.Is40Mar, b95.Is40April, b95.Is40May, b95.Is40June,
                   b95.Is40July, b95.Is40Aug, b95.Is40Sep, b95.Is40Oct, b95.Is40Nov, b95.Is40Dec,
                   b95.IsVoid, b95.IsCorrected, b95.IsPrinted, b95.ClientId, b95.IsEFile, b95.Id AS IdTax, b95.IsFinished
              FROM BusinessEntity AS RecipientEntity
                   INNER JOIN
                   Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                   INNER JOIN
                   Filer ON Recipient.FilerId = Filer.Id
                   INNER JOIN
                   BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                   INNER JOIN
                   IrsFormData1095B AS b95 ON Recipient.Id = b95.RecipientId
             WHERE (b95.IsFinished = 1) 
             ORDER BY P_NAME, R_FNAME, R_SSN;
			COMMIT;"
        ' The returned string holds BEGIN, DROP, CREATE and COMMIT as separate statements, so
        ' whatever executes it must run all of them in order; stopping after the DROP would leave
        ' the transaction open with the old view gone inside it. Readers of the view depend on
        ' aliases such as COMPFEDID, PERSID, R_SSN and IdTax, so renaming one here changes the
        ' column name they see. Rows are ordered by filer name, then recipient first name, then
        ' recipient tax id.
        Return query
    End Function

    ''' <summary>
    ''' Returns a script that replaces the 1094-B transmittal view. It has no BEGIN/COMMIT, so
    ''' if the CREATE fails after the DROP succeeds, the view is left missing. As in the 1095-B
    ''' script, the view must already exist.
    ''' </summary>
    Public Shared Function CreateView1094B() As String

        ' No Recipient table is joined, so each row is one filer paired with one IrsFormData1094B
        ' record: a filer with two such records appears twice, and a filer with none does not
        ' appear. TotalFormCount, ContactTitle and FILING come from the 1094-B record, while
        ' CompContactName comes from the filer's BusinessEntity row. FilerZip is built the same
        ' way as in the 1095-B view, so a NULL country code or postal code makes it NULL.
        Dim query As String


        ' FilerState is joined to lkupStateOrProvince, so the view shows the state name and
        ' not the code. A filer whose state code has no match in that table is left out. There
        ' is no IsFinished filter here, unlike the 1095-B view.
        query = "DROP VIEW viewForm1094BPerRecipientPerFiler;
                CREATE VIEW viewForm1094BPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerState.Name AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, t94b.TotalFormCount, t94b.ContactTitle, FilerEntity.CompContactName, t94b.FILING
                      FROM BusinessEntity AS FilerEntity
                           INNER JOIN
                           Filer ON FilerEntity.Id = Filer.FilerEntityId
                           INNER JOIN
                           lkupStateOrProvince AS FilerState ON FilerEntity.AddressStateOrProvince = FilerState.StateOrProvinceCode
                           INNER JOIN
                           IrsFormData1094B AS t94b ON Filer.Id = t94b.FilerId
                     ORDER BY P_NAME;"
        ' The DROP comes first because CREATE VIEW without IF NOT EXISTS fails while a view of
        ' that name still exists. Both statements sit in one string separated by a semicolon, so
        ' the executor must run both; running only the first would drop the view without
        ' recreating it. Rows are ordered by filer name only, so the order among one filer's
        ' records, or among filers with equal names, is not fixed.
        Return query
    End Function
#End Region


End Class
