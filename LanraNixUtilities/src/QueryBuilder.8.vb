' Builds SQLite query text for printing a W-3 summary of one filer's W-2 forms, returned as
' strings for a caller to execute. GetW3DataForPrint nests two aggregating subqueries, filer
' totals and per-recipient code totals, and joins them with the filer's TempW3 row; SumSlots
' supplies its combined state and local totals. GetW3TaxStatesForPrinting returns a single row of
' state and local totals for one state code, or for every state when the code is "X". Text
' arguments are embedded as quoted literals after doubling their single quotes, and the filer id
' is concatenated as a number.
Partial Public Class QueryBuilder


    ''' <summary>
    ''' Returns one statement whose result row joins the filer's summed W-2 amounts (sw2), its
    ''' per-code totals (sw2codes) and its TempW3 columns. statecode must not be Nothing, since its
    ''' Length is read. Only a two-character code turns on state filtering, so "X" or "" gives
    ''' totals over all W-2s. A filer with no matching W-2 rows yields no row, because both
    ''' subqueries use inner joins and group by filer. The ByRef parameters are only read here.
    ''' </summary>
    Public Shared Function GetW3DataForPrint( _
        ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String) As String

        Dim sqlCriteria As String
        ' Single quotes are doubled so the code and id stay inside the quoted SQL literals they
        ' are spliced into; a value a'b becomes a''b.
        Dim safeStateCode As String = Replace(statecode, "'", "''")
        Dim safeStateId As String = Replace(stateid, "'", "''")
        ' These default conditions are always true, so with no state filter SumSlots adds both
        ' slots of every W-2 row.
        Dim slot1Cond As String = "1 = 1"
        Dim slot2Cond As String = "1 = 1"

        sqlCriteria = "select sw2.*, w3.*, sw2codes.SumCodeAmt, sw2codes.W2Num AS W2number, sw2codes.HasCode " & vbCrLf & _
                    "from (select f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, " & vbCrLf & _
                    "f.city, f.state, f.CountryCode, f.zip, f.Type, f.Kind, f.Phone, f.contactname, f.CompContactEmail, f.EmployerFaxNum, "


        ' With a two-character code, the code and id are emitted as constant columns, and each
        ' slot is counted only when its own state code matches; for 'CA', a W-2 with StateCode1
        ' 'CA' and StateCode2 'NY' contributes its slot 1 amounts but not slot 2.
        If statecode.Length = 2 Then
            sqlCriteria = sqlCriteria & "'" & safeStateCode & "' as StateCode, '" & safeStateId & "' as StateId, "
            slot1Cond = "w2.StateCode1 = '" & safeStateCode & "'"
            slot2Cond = "w2.StateCode2 = '" & safeStateCode & "'"
        End If

        ' In SQLite, SUM over only NULLs yields NULL. Each combined state or local total falls
        ' back to the slot that has values, so it is NULL only when both slots are NULL on every
        ' included row. When filtering by state, a slot counts only if its state code matches.
        sqlCriteria = sqlCriteria & "SUM(w2.Wages) as SumWages, " & vbCrLf & _
                    "SUM(w2.FEDTX_WH) as SumFedIncomeTWH, " & vbCrLf & _
                    "SUM(w2.SS_WAGES) as SumSSWages, " & vbCrLf & _
                    "SUM(w2.SSTX_WH) as SumSSTWH, " & vbCrLf & _
                    "SUM(w2.MED_WAGES) as SumMedicareWagesTips, " & vbCrLf & _
                    "SUM(w2.MEDTX_WH) as SumMedicareTWH, " & vbCrLf & _
                    "SUM(w2.SS_TIPS) as SumSSTips, " & vbCrLf & _
                    "SUM(w2.ALLOC_TIPS) as SumAllocatedTips, " & vbCrLf & _
                    "SUM(w2.DEP_BENF) as SumDependentCareBenefits, " & vbCrLf & _
                    "SUM(w2.NON_PLAN) as SumNonqualifiedPlans, " & vbCrLf & _
                    SumSlots("AmtStateIncome1", "AmtStateIncome2", slot1Cond, slot2Cond) & " as SumStateIncome, " & vbCrLf & _
                    SumSlots("AmtStateWages1", "AmtStateWages2", slot1Cond, slot2Cond) & " as SumStateWages, " & vbCrLf & _
                    SumSlots("AmtLocalWages1", "AmtLocalWages2", slot1Cond, slot2Cond) & " as SumLocalWages, " & vbCrLf & _
                    SumSlots("AmtLocalIncome1", "AmtLocalIncome2", slot1Cond, slot2Cond) & " as SumLocalincome     " & vbCrLf & _
                    "from vwFilers f inner join Recipient r on f.Id = r.FilerId " & vbCrLf & _
                    "inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID where f.Id = " & filerId

        ' Keeps only W-2s with the state in either slot. The same filter is repeated in the code
        ' subquery below so both joined halves cover the same W-2 rows; changing one without the
        ' other makes W2number and the code totals disagree with the wage sums.
        If statecode.Length = 2 Then
            sqlCriteria = sqlCriteria & " And (w2.StateCode1 = '" & safeStateCode & "' or w2.StateCode2 = '" & safeStateCode & "') "
        End If

        ' Closes sw2, grouped by filer so it yields one row per filer, then opens sw2codes. Its
        ' inner subquery c yields one row per recipient group (filer, PERSID, ID_CLIENT): for each
        ' code D, E, F, G, H, S, Y, AA, BB and EE it adds, over the four code slots A to D, the
        ' largest amount (formatted with DecimalString) found where that slot holds the code, else
        ' 0. Each HasX adds 1 per slot holding the code, giving 0 to 4. The outer part sums these
        ' per filer, and Count(*) counts the groups as W2number.
        sqlCriteria = sqlCriteria & " group by f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, f.city, f.state, f.zip, f.Type, f.Kind, " & vbCrLf & _
                    "f.Phone, f.contactname, f.CompContactEmail, f.EmployerFaxNum) sw2 " & vbCrLf & _
                    "inner join (select f.Id, SUM(c.D) + SUM(c.E) + SUM(c.F) + SUM(c.G) + SUM(c.H) + SUM(c.S) + SUM(c.Y) + SUM(c.AA) + SUM(c.BB) + SUM(c.EE) as SumCodeAmt, " & vbCrLf & _
                    "SUM(c.HasD) + SUM(c.HasE) + SUM(c.HasF) + SUM(c.HasG) + SUM(c.HasH) + SUM(c.HasS) + SUM(c.HasY) + SUM(c.HasAA) + SUM(c.HasBB) + SUM(c.HasEE) as HasCode, " & vbCrLf & _
                    "Count(*) as W2Num from Filer f inner join (select f.Id as fId, w2.PersId, " & vbCrLf & _
                    "MAX(case w2.CodeA when 'D' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'D' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'D' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'D' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'D'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'E' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'E' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'E' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'E' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'E'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'F' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'F' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'F' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'F' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'F'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'G' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'G' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'G' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'G' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'G'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'H' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'H' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'H' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'H' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'H'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'S' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'S' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'S' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'S' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'S'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'Y' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'Y' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'Y' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'Y' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'Y'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'AA' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'AA' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'AA' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'AA' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'AA'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'BB' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'BB' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'BB' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'BB' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'BB'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'EE' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'EE' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'EE' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'EE' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'EE'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'D' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'D' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'D' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'D' then 1 else 0 end) as 'HasD'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'E' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'E' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'E' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'E' then 1 else 0 end) as 'HasE'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'F' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'F' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'F' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'F' then 1 else 0 end) as 'HasF'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'G' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'G' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'G' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'G' then 1 else 0 end) as 'HasG'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'H' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'H' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'H' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'H' then 1 else 0 end) as 'HasH'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'S' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'S' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'S' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'S' then 1 else 0 end) as 'HasS'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'Y' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'Y' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'Y' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'Y' then 1 else 0 end) as 'HasY'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'AA' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'AA' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'AA' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'AA' then 1 else 0 end) as 'HasAA'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'BB' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'BB' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'BB' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'BB' then 1 else 0 end) as 'HasBB'," & vbCrLf & _
                    "MAX(case w2.CodeA when 'EE' then 1 else 0 end) + " & vbCrLf & _
                    "MAX(case w2.CodeB when 'EE' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeC when 'EE' then 1 else 0 end) +" & vbCrLf & _
                    "MAX(case w2.CodeD when 'EE' then 1 else 0 end) as 'HasEE'" & vbCrLf & _
                    "from vwFilers f inner join Recipient r on f.Id = r.FilerId " & vbCrLf & _
                    "inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID where f.Id = " & filerId
        ' Same state filter as on sw2, applied to the rows behind the code totals.
        If statecode.Length = 2 Then
            sqlCriteria = sqlCriteria & " And (w2.StateCode1 = '" & safeStateCode & "' or w2.StateCode2 = '" & safeStateCode & "') "
        End If

        ' c is grouped per recipient group and then regrouped by filer. The inner join returns a
        ' filer only if it has code rows, while the left join keeps the filer when TempW3 has no
        ' row for it, leaving the w3 columns NULL.
        sqlCriteria = sqlCriteria & " group by f.Id, w2.PERSID, w2.ID_CLIENT) c on f.Id = c.fId group by f.Id) sw2codes on sw2.Id = sw2codes.Id " & vbCrLf & _
                    "                    left join TempW3 w3 on sw2.Id = w3.FilerId;"


        Return sqlCriteria

    End Function

    ''' <summary>
    ''' Returns one row with the filer's state and local wage and income totals. Any statecode other
    ''' than "X", including an empty or longer string, is treated as a state to match, unlike
    ''' GetW3DataForPrint, which filters only on two-character codes. The query aggregates without
    ''' GROUP BY, so it always yields exactly one row; with no matching slots the totals are NULL.
    ''' </summary>
    Public Shared Function GetW3TaxStatesForPrinting( _
        ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String) As String
        Dim sqlCriteria As String
        Dim safeStateCode As String = Replace(statecode, "'", "''")
        Dim safeStateId As String = Replace(stateid, "'", "''")

        ' Each branch unpivots the two state slots of every W-2 into rows of one CTE. UNION ALL
        ' keeps duplicate rows, so two identical slot entries both count, where UNION would keep
        ' one and undercount.
        If statecode <> "X" Then

            ' Here each half keeps only slots whose state code equals the requested one, so a W-2
            ' filed for the state in both slots contributes both. The Id, StateCode and StateId
            ' columns echo the inputs rather than stored values.
            sqlCriteria = "with w2states as (select w2.StateCode1 as StateCode, w2.StateId1 as StateId, w2.AmtStateWages1 as StateWages, " & vbCrLf & _
            "w2.AmtStateIncome1 as StateIncome, w2.AmtLocalWages1 as LocalWages, w2.AmtLocalIncome1 as LocalIncome " & vbCrLf & _
            "from vwFilers f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID " & vbCrLf & _
            "where f.Id = " & filerId & " and w2.StateCode1 = '" & safeStateCode & "' " & vbCrLf & _
            "union all" & vbCrLf & _
            "select w2.StateCode2 as StateCode, w2.StateId2 as StateId, w2.AmtStateWages2 as StateWages, " & vbCrLf & _
            "w2.AmtStateIncome2 as StateIncome, w2.AmtLocalWages2 as LocalWages, w2.AmtLocalIncome2 as LocalIncome " & vbCrLf & _
            "from Filer f inner join Recipient r on r.FilerId = f.Id inner join IrsFormDataW2 w2 on r.Id = w2.RecipientId " & vbCrLf & _
            "where f.Id = " & filerId & " and w2.StateCode2 = '" & safeStateCode & "') " & vbCrLf & _
            "select " & filerId & " as Id, '" & safeStateCode & "' as StateCode, '" & safeStateId & "' as StateId, SUM(StateWages) as StateWagesTotal, " & vbCrLf & _
            "SUM(StateIncome) as StateIncomeTotal, SUM(LocalWages) as LocalWagesTotal, SUM(LocalIncome) as LocalIncomeTotal from w2states" & vbCrLf & _
            "where StateCode = '" & safeStateCode & "';"
        Else
            ' The "X" case keeps every slot regardless of state, including slots with no state
            ' code, and reports 'X' with an empty StateId.
            sqlCriteria = "with w2states as (select w2.StateCode1 as StateCode, w2.StateId1 as StateId, w2.AmtStateWages1 as StateWages, " & vbCrLf & _
            "w2.AmtStateIncome1 as StateIncome, w2.AmtLocalWages1 as LocalWages, w2.AmtLocalIncome1 as LocalIncome " & vbCrLf & _
            "from vwFilers f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID " & vbCrLf & _
            "where f.Id = " & filerId & "  " & vbCrLf & _
            "union all" & vbCrLf & _
            "select w2.StateCode2 as StateCode, w2.StateId2 as StateId, w2.AmtStateWages2 as StateWages, " & vbCrLf & _
            "w2.AmtStateIncome2 as StateIncome, w2.AmtLocalWages2 as LocalWages, w2.AmtLocalIncome2 as LocalIncome " & vbCrLf & _
            "from Filer f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID " & vbCrLf & _
            "where f.Id = " & filerId & ") " & vbCrLf & _
            "select " & filerId & " as Id, 'X' as StateCode, '' as StateId, SUM(StateWages) as StateWagesTotal, " & vbCrLf & _
            "SUM(StateIncome) as StateIncomeTotal, SUM(LocalWages) as LocalWagesTotal, SUM(LocalIncome) as LocalIncomeTotal from w2states;"

        End If
        Return sqlCriteria

    End Function

    ''' <summary>
    ''' Builds a combined total of two amount columns for GetW3DataForPrint, counting each slot only
    ''' where its condition holds. Column names are prefixed with w2., so the query must alias the
    ''' W-2 view as w2. The conditions are pasted in unchanged, so any literal in them must already
    ''' be escaped.
    ''' </summary>
    Private Shared Function SumSlots(ByVal amt1 As String, ByVal amt2 As String, _
        ByVal cond1 As String, ByVal cond2 As String) As String
        ' A CASE with no ELSE gives NULL when the condition fails, and SUM skips NULLs, so rows
        ' whose slot does not match add nothing.
        Dim s1 As String = "SUM(case when " & cond1 & " then w2." & amt1 & " end)"
        Dim s2 As String = "SUM(case when " & cond2 & " then w2." & amt2 & " end)"
        ' COALESCE picks the first non-NULL value. With slot sums 300 and 200 it returns 500; with
        ' 300 and NULL the addition is NULL, so it falls to 300; with both NULL the result is
        ' NULL.
        Return "COALESCE(" & s1 & " + " & s2 & ", " & s1 & ", " & s2 & ")"
    End Function


End Class
