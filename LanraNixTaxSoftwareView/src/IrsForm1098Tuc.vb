Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1098-T screen: tuition statement.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1098TVm.
''' </summary>
Public Class IrsForm1098Tuc
    Inherits IrsFormEntryUc(Of IrsForm1098TVm)

    ''' <summary>
    ''' Each instance builds its own new IrsForm1098TVm, so two 1098-T screens never share a view
    ''' model through this constructor.
    ''' </summary>
    Public Sub New()
        ' The 1098-E screen passes the same instructions file name. The field list is one string
        ' of name=label pairs joined by semicolons, with none after the last pair. Four unnumbered
        ' fields come first, then boxes 1 to 10 in order, and YEAR comes last.
        MyBase.New(New IrsForm1098TVm(), "1098-T", "i1098e and 1098t.pdf",
                   "AccountNumber=Account number;" &
                   "ServiceProvider=Service provider number;" &
                   "IsValidSsn=Student's SSN is valid;" &
                   "IsSolicitedTIN=Student's TIN was solicited (W-9S);" &
                   "AmtTuition=1 Payments received for tuition;" &
                   "AmtRelatedExpenses=2 Amounts billed for tuition;" &
                   "IsReportMethod=3 Institution changed its reporting method;" &
                   "AmtAdjustments=4 Adjustments made for a prior year;" &
                   "AmtGrants=5 Scholarships or grants;" &
                   "AmtAdjustPriorYear=6 Adjustments to grants, prior year;" &
                   "IsAcademicPeriod=7 Box 1 includes amounts for January - March of next year;" &
                   "IsHalfTime=8 At least half-time student;" &
                   "IsGraduate=9 Graduate student;" &
                   "AmtRefund=10 Insurance reimbursement/refund;" &
                   "YEAR=Year")
    End Sub

End Class
