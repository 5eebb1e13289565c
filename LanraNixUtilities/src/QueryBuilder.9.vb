Partial Public Class QueryBuilder

    ''' <summary>
    ''' Only builds SQL text; nothing is executed here, and no parameter is assigned despite ByRef.
    ''' statecodeCorrected must not be Nothing because its Length is read, and an empty value means
    ''' no state filter and no state columns. statecode, stateid and stateidCorrected reach the
    ''' query only when statecodeCorrected is non-empty.
    ''' </summary>
    Public Shared Function GetW3CTaxDataForPrinting(ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String, ByRef statecodeCorrected As String, ByRef stateidCorrected As String, ByRef yearCorrected As String) As String
        ' Doubling single quotes lets each value sit inside a single-quoted SQL literal. filerId
        ' needs no escaping because CStr of an Integer holds only digits and a sign.
        Dim sqlStateCode As String = Replace(statecode, "'", "''")
        ' Only the StateIdReported output column uses this escaped copy; no where clause or slot
        ' condition reads it, so stateid changes a label in the result but never which rows or
        ' amounts are summed. Doubling quotes keeps the text intact once SQLite reads the literal
        ' back: an input of A'B is emitted as 'A''B' and returned as A'B. When statecodeCorrected
        ' is empty, the value is escaped but never placed in the query.
        Dim sqlStateId As String = Replace(stateid, "'", "''")
        ' The emptiness test below reads the raw statecodeCorrected, not this escaped copy. The
        ' two always agree on emptiness, because doubling quotes only lengthens a string that
        ' already has characters: a single quote becomes two. The escaped copy appears three
        ' times: in the StateCodeCorrect literal, in the slot conditions and in both where
        ' clauses. Each place must use the same text so that filtering and labelling stay
        ' consistent.
        Dim sqlStateCodeCorrected As String = Replace(statecodeCorrected, "'", "''")
        ' Like sqlStateId, this copy only labels the StateIdCorrect column of the sw2c row. No
        ' filter compares it with a column, so two calls that differ only in stateidCorrected
        ' select the same forms and return the same sums.
        Dim sqlStateIdCorrected As String = Replace(stateidCorrected, "'", "''")
        ' The year is also emitted as a literal YearCorrected column. It is therefore filled even
        ' when the left-joined IrsFormDataW3C row is missing and every w3c column is NULL.
        Dim sqlYearCorrected As String = Replace(yearCorrected, "'", "''")

        'Get sw2c sums with grouping by state reported from W-2c
        Dim returnValue As String = $"select sw2c.*, w3c.FilerId, w3c.IsSickPay, '{sqlYearCorrected}' as YearCorrected, w3c.EinCorrect, w3c.EinReported, 
            w3c.StateCodeReported, w3c.EstablishmentReported, w3c.EstablishmentCorrect, w3c.StateIdReported, 
            w3c.StateCodeCorrect, w3c.StateIdCorrect,
            w3c.Explanation1, w3c.Explanation2, w3c.IsYes, w3c.IsNo, w3c.ReturnDate, w3c.EmployerFaxNum, w3c.FILING, 
            w3c.ThirdPartyTaxReported, w3c.ThirdPartyTaxCorrect,  
            sw2ccodes.SumCodeAmtReported, sw2ccodes.SumCodeAmtCorrect, sw2ccodes.w2cNum, sw2ccodes.HasCodeReported, 
            sw2ccodes.HasCodeCorrect from (select f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, f.city, 
            f.CountryCode, f.state, f.zip, f.Type, f.Kind, f.Phone, f.contactname, f.CompContactEmail,	f.EmployerFaxNum, "

        ' When filtering by state, a slot's state and local amounts count only if that slot matches.
        Dim slot1 As String = "1 = 1"
        ' Left as 1 = 1 when unfiltered, each case condition is true on every row, so every slot
        ' amount goes into its SUM. The IFNULL wrappers below then make a total 0, not NULL, when
        ' a slot has no amounts at all. Example: slot 1 amounts 100 and 200 on two rows and slot 2
        ' NULL on both give 300 + 0 = 300. If both slots are NULL everywhere, the total is 0. By
        ' contrast, the COALESCE built by SumSlots in GetW3DataForPrint yields NULL in that case.
        Dim slot2 As String = "1 = 1"
        ' These literal state columns exist only when filtering by state. Unfiltered, sw2c carries
        ' no state columns and state values come only from the w3c columns.
        If statecodeCorrected.Length > 0 Then
            ' sw2c.* carries these literals, and the outer select also lists w3c.StateCodeCorrect
            ' and w3c.StateIdCorrect. A filtered result therefore holds two columns with each of
            ' these names. The sw2c pair holds the arguments, and the w3c pair holds stored
            ' values, which are NULL when the left join finds no row. The same pairing holds for
            ' the Reported columns on the next line. A reader that fetches columns by name must
            ' know which one it receives.
            returnValue &= "'" & sqlStateCodeCorrected & "' as StateCodeCorrect, '" & sqlStateIdCorrected & "' as StateIdCorrect, "
            ' The reported code and id are taken from statecode and stateid only inside this
            ' branch, so they matter only when statecodeCorrected is non-empty. An empty statecode
            ' here does not turn the reported half off. The slot conditions and the where clause
            ' then require StateCodeNReported = '' literally, which matches only rows that store
            ' empty text there.
            returnValue &= "'" & sqlStateCode & "' as StateCodeReported, '" & sqlStateId & "' as StateIdReported, "
            ' Both halves must match on the same slot. Example: with corrected NY and reported NY,
            ' a row whose slot 1 holds corrected NY but reported NJ fails this condition, so none
            ' of its slot 1 state or local amounts are summed. The row still counts if slot 2
            ' matches.
            slot1 = $"w2c.StateCode1Correct = '{sqlStateCodeCorrected}' and w2c.StateCode1Reported = '{sqlStateCode}'"
            ' Each slot is tested on its own row by row. A form whose slots 1 and 2 both match
            ' adds both slots' amounts to each state and local total. A form that qualifies
            ' through slot 1 alone adds nothing from slot 2, even though the row is kept.
            slot2 = $"w2c.StateCode2Correct = '{sqlStateCodeCorrected}' and w2c.StateCode2Reported = '{sqlStateCode}'"
        End If
        ' Each state and local total adds two separate SUMs. In SQLite, SUM over only NULLs is
        ' NULL, and NULL plus a number is NULL. Example: slot 1 sums to 500 and slot 2 is NULL on
        ' every row, so each SUM of a pair is wrapped in IFNULL to keep the total at 500.
        returnValue &= $"SUM(w2c.WagesReported) as SumWagesReported, 
                SUM(w2c.FederalTaxReported) as SumFedTaxTWHReported, 
                SUM(w2c.SSWagesReported) as SumSSWagesReported, 
                SUM(w2c.SStaxReported) as SumSSTWHReported, 
                SUM(w2c.MedicareWagesReported) as SumMedicareWagesTipsReported, 
                SUM(w2c.MedicareTaxReported) as SumMedicareTWHReported, 
                SUM(w2c.SStipsReported) as SumSSTipsReported, 
                SUM(w2c.AllocatedTipsReported) as SumAllocatedTipsReported, 
                SUM(w2c.DependentCareReported) as SumDependentCareBenefitsReported, 
                SUM(w2c.NonqualifiedPlansReported) as SumNonqualifiedPlansReported, 
                IFNULL(SUM(case when {slot1} then w2c.AmtStateTax1Reported end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtStateTax2Reported end), 0) as SumStateTaxReported, 
                IFNULL(SUM(case when {slot1} then w2c.AmtStateWages1Reported end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtStateWages2Reported end), 0) as SumStateWagesReported, 
                IFNULL(SUM(case when {slot1} then w2c.AmtLocalWages1Reported end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtLocalWages2Reported end), 0) as SumLocalWagesReported, 
                IFNULL(SUM(case when {slot1} then w2c.AmtLocalTax1Reported end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtLocalTax2Reported end), 0) as SumLocalTaxReported,  
                SUM(w2c.WagesCorrect) as SumWagesCorrect, 
                SUM(w2c.FederalTaxCorrect) as SumFedTaxTWHCorrect, 
                SUM(w2c.SSWagesCorrect) as SumSSWagesCorrect, 
                SUM(w2c.SStaxCorrect) as SumSSTWHCorrect, 
                SUM(w2c.MedicareWagesCorrect) as SumMedicareWagesTipsCorrect, 
                SUM(w2c.MedicareTaxCorrect) as SumMedicareTWHCorrect, 
                SUM(w2c.SSTipsCorrect) as SumSSTipsCorrect, 
                SUM(w2c.AllocatedTipsCorrect) as SumAllocatedTipsCorrect, 
                SUM(w2c.DependentCareCorrect) as SumDependentCareBenefitsCorrect, 
                SUM(w2c.NonqualifiedPlansCorrect) as SumNonqualifiedPlansCorrect, 
                IFNULL(SUM(case when {slot1} then w2c.AmtStateTax1Correct end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtStateTax2Correct end), 0) as SumStateTaxCorrect, 
                IFNULL(SUM(case when {slot1} then w2c.AmtStateWages1Correct end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtStateWages2Correct end), 0) as SumStateWagesCorrect, 
                IFNULL(SUM(case when {slot1} then w2c.AmtLocalWages1Correct end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtLocalWages2Correct end), 0) as SumLocalWagesCorrect, 
                IFNULL(SUM(case when {slot1} then w2c.AmtLocalTax1Correct end), 0) + IFNULL(SUM(case when {slot2} then w2c.AmtLocalTax2Correct end), 0) as SumLocalTaxCorrect  
                
                from vwFilers f inner join Recipient r on f.Id = r.FilerId 
                inner join viewFormW2CPerRecipientPerFiler w2c on r.Id = w2c.PERSID 
                where f.Id = {CStr(filerId)} and w2c.YearCorrected= '{sqlYearCorrected}' "
        ' A row qualifies when slot 1 or slot 2 carries both the corrected and the reported state
        ' code. This clause must match the one in the code-totals subquery. Otherwise w2cNum and
        ' the code sums would cover different forms than the wage sums.
        If statecodeCorrected.Length > 0 Then
            ' Federal totals such as SumWagesReported take every column of each row this clause
            ' keeps, while the state and local totals take only the slots that pass slot1 or
            ' slot2. Example: a form matching on slot 1 only adds its full WagesReported to the
            ' federal sum but only AmtStateTax1Reported to SumStateTaxReported.
            returnValue &= $" And ((w2c.StateCode1Correct = '{sqlStateCodeCorrected}' and w2c.StateCode1Reported = '{sqlStateCode}') or (w2c.StateCode2Correct = '{sqlStateCodeCorrected}' and w2c.StateCode2Reported = '{sqlStateCode}'))"
        End If
        ' The where clause fixes f.Id, so this grouping yields at most one sw2c row. With no
        ' matching W-2c rows it yields none, and the inner joins then leave the whole result
        ' empty.
        returnValue &= $" group by f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, f.city, f.CountryCode, f.state, 
                f.zip, f.Type, f.Kind, f.Phone, f.contactname, f.CompContactEmail, f.EmployerFaxNum ) sw2c 
                inner join (select f.Id, SUM(c.ReportedD) + SUM(c.ReportedE) + SUM(c.ReportedF) + SUM(c.ReportedG) + 
                SUM(c.ReportedH) + SUM(c.ReportedS) + SUM(c.ReportedY) + SUM(c.ReportedAA) + SUM(c.ReportedBB) + 
                SUM(c.ReportedEE) as SumCodeAmtReported, 
                SUM(c.CorrectD) + SUM(c.CorrectE) + SUM(c.CorrectF) + SUM(c.CorrectG) + 
                SUM(c.CorrectH) + SUM(c.CorrectS) + SUM(c.CorrectY) + SUM(c.CorrectAA) + 
                SUM(c.CorrectBB) + SUM(c.CorrectEE) as SumCodeAmtCorrect, 
                SUM(c.ReportedHasD) + SUM(c.ReportedHasE) + 
                SUM(c.ReportedHasF) + SUM(c.ReportedHasG) + SUM(c.ReportedHasH) + SUM(c.ReportedHasS) + 
                SUM(c.ReportedHasY) + SUM(c.ReportedHasAA) + SUM(c.ReportedHasBB) + SUM(c.ReportedHasEE) as HasCodeReported, 
                SUM(c.CorrectHasD) + SUM(c.CorrectHasE) + SUM(c.CorrectHasF) + SUM(c.CorrectHasG) + 
                SUM(c.CorrectHasH) + SUM(c.CorrectHasS) + SUM(c.CorrectHasY) + SUM(c.CorrectHasAA) + 
                SUM(c.CorrectHasBB) + SUM(c.CorrectHasEE) as HasCodeCorrect, 
                Count(*) as w2cNum from Filer f inner join (select f.Id as fId, w2c.PERSID,
                MAX(case w2c.ReportedCodeA when 'D' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'D' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'D' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'D' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedD',
                MAX(case w2c.ReportedCodeA when 'E' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'E' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'E' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'E' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedE',
                MAX(case w2c.ReportedCodeA when 'F' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'F' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'F' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'F' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedF',
                MAX(case w2c.ReportedCodeA when 'G' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'G' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'G' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'G' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedG',
                MAX(case w2c.ReportedCodeA when 'H' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'H' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'H' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'H' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedH',
                MAX(case w2c.ReportedCodeA when 'S' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'S' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'S' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'S' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedS',
                MAX(case w2c.ReportedCodeA when 'Y' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'Y' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'Y' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'Y' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedY',
                MAX(case w2c.ReportedCodeA when 'AA' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'AA' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'AA' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'AA' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedAA',
                MAX(case w2c.ReportedCodeA when 'BB' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'BB' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'BB' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'BB' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedBB',
                MAX(case w2c.ReportedCodeA when 'EE' then Printf({DecimalString}, w2c.ReportedAmtA) else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'EE' then Printf({DecimalString}, w2c.ReportedAmtB) else 0 end) +
                MAX(case w2c.ReportedCodeC when 'EE' then Printf({DecimalString}, w2c.ReportedAmtC) else 0 end) +
                MAX(case w2c.ReportedCodeD when 'EE' then Printf({DecimalString}, w2c.ReportedAmtD) else 0 end) as 'ReportedEE',
                MAX(case w2c.ReportedCodeA when 'D' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'D' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'D' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'D' then 1 else 0 end) as 'ReportedHasD',
                MAX(case w2c.ReportedCodeA when 'E' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'E' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'E' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'E' then 1 else 0 end) as 'ReportedHasE',
                MAX(case w2c.ReportedCodeA when 'F' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'F' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'F' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'F' then 1 else 0 end) as 'ReportedHasF',
                MAX(case w2c.ReportedCodeA when 'G' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'G' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'G' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'G' then 1 else 0 end) as 'ReportedHasG',
                MAX(case w2c.ReportedCodeA when 'H' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'H' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'H' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'H' then 1 else 0 end) as 'ReportedHasH',
                MAX(case w2c.ReportedCodeA when 'S' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'S' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'S' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'S' then 1 else 0 end) as 'ReportedHasS',
                MAX(case w2c.ReportedCodeA when 'Y' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'Y' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'Y' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'Y' then 1 else 0 end) as 'ReportedHasY',
                MAX(case w2c.ReportedCodeA when 'AA' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'AA' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'AA' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'AA' then 1 else 0 end) as 'ReportedHasAA',
                MAX(case w2c.ReportedCodeA when 'BB' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'BB' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'BB' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'BB' then 1 else 0 end) as 'ReportedHasBB',
                MAX(case w2c.ReportedCodeA when 'EE' then 1 else 0 end) + 
                MAX(case w2c.ReportedCodeB when 'EE' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeC when 'EE' then 1 else 0 end) +
                MAX(case w2c.ReportedCodeD when 'EE' then 1 else 0 end) as 'ReportedHasEE',

                MAX(case w2c.CorrectCodeA when 'D' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'D' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'D' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'D' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectD',
                MAX(case w2c.CorrectCodeA when 'E' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'E' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'E' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'E' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectE',
                MAX(case w2c.CorrectCodeA when 'F' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'F' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'F' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'F' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectF',
                MAX(case w2c.CorrectCodeA when 'G' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'G' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'G' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'G' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectG',
                MAX(case w2c.CorrectCodeA when 'H' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'H' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'H' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'H' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectH',
                MAX(case w2c.CorrectCodeA when 'S' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'S' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'S' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'S' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectS',
                MAX(case w2c.CorrectCodeA when 'Y' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'Y' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'Y' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'Y' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectY',
                MAX(case w2c.CorrectCodeA when 'AA' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'AA' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'AA' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'AA' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectAA',
                MAX(case w2c.CorrectCodeA when 'BB' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'BB' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'BB' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'BB' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectBB',
                MAX(case w2c.CorrectCodeA when 'EE' then Printf({DecimalString}, w2c.CorrectAmtA) else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'EE' then Printf({DecimalString}, w2c.CorrectAmtB) else 0 end) +
                MAX(case w2c.CorrectCodeC when 'EE' then Printf({DecimalString}, w2c.CorrectAmtC) else 0 end) +
                MAX(case w2c.CorrectCodeD when 'EE' then Printf({DecimalString}, w2c.CorrectAmtD) else 0 end) as 'CorrectEE',
                MAX(case w2c.CorrectCodeA when 'D' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'D' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'D' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'D' then 1 else 0 end) as 'CorrectHasD',
                MAX(case w2c.CorrectCodeA when 'E' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'E' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'E' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'E' then 1 else 0 end) as 'CorrectHasE',
                MAX(case w2c.CorrectCodeA when 'F' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'F' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'F' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'F' then 1 else 0 end) as 'CorrectHasF',
                MAX(case w2c.CorrectCodeA when 'G' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'G' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'G' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'G' then 1 else 0 end) as 'CorrectHasG',
                MAX(case w2c.CorrectCodeA when 'H' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'H' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'H' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'H' then 1 else 0 end) as 'CorrectHasH',
                MAX(case w2c.CorrectCodeA when 'S' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'S' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'S' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'S' then 1 else 0 end) as 'CorrectHasS',
                MAX(case w2c.CorrectCodeA when 'Y' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'Y' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'Y' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'Y' then 1 else 0 end) as 'CorrectHasY',
                MAX(case w2c.CorrectCodeA when 'AA' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'AA' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'AA' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'AA' then 1 else 0 end) as 'CorrectHasAA',
                MAX(case w2c.CorrectCodeA when 'BB' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'BB' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'BB' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'BB' then 1 else 0 end) as 'CorrectHasBB',
                MAX(case w2c.CorrectCodeA when 'EE' then 1 else 0 end) + 
                MAX(case w2c.CorrectCodeB when 'EE' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeC when 'EE' then 1 else 0 end) +
                MAX(case w2c.CorrectCodeD when 'EE' then 1 else 0 end) as 'CorrectHasEE' 
                from vwFilers f inner join Recipient r on f.Id = r.FilerId 
                inner join viewFormW2CPerRecipientPerFiler w2c on r.Id = w2c.PERSID 
                where f.Id = {CStr(filerId)} and w2c.YearCorrected = '{sqlYearCorrected}' "
        ' Same state clause as in the wage totals; both must change together.
        If statecodeCorrected.Length > 0 Then
            ' The inner subquery groups by f.Id and w2c.PERSID only. All matching W-2c rows
            ' sharing a PERSID fold into one row, where each MAX keeps a single value per code
            ' slot rather than adding across those rows. As a result, w2cNum counts distinct
            ' PERSID values among the matched forms, and HasCode counts are per PERSID. Example:
            ' two matching W-2c rows for one PERSID in the same year give w2cNum 1.
            ' GetW3DataForPrint groups its W-2 rows by ID_CLIENT as well.
            returnValue &= $" And ((w2c.StateCode1Correct = '{sqlStateCodeCorrected}' and w2c.StateCode1Reported = '{sqlStateCode}') or (w2c.StateCode2Correct = '{sqlStateCodeCorrected}' and w2c.StateCode2Reported = '{sqlStateCode}')) "
        End If
        ' The left join keeps the filer's totals when no IrsFormDataW3C row exists for the year,
        ' leaving the w3c columns NULL. More than one such row for the filer and year repeats the
        ' totals once per row.
        returnValue &= $" group by f.Id, w2c.PERSID) c on f.Id = c.fId group by f.Id) sw2ccodes 
                on sw2c.Id = sw2ccodes.Id  left join IrsFormDataW3C w3c on sw2c.Id = w3c.FilerId and w3c.YearCorrected = '{sqlYearCorrected}';"

        ' The caller runs this text as a single statement, which ends with the trailing semicolon.
        Return returnValue


    End Function
End Class
