Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-C screen: cancellation of debt.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099CVm.
''' </summary>
Public Class IrsForm1099Cuc
    Inherits IrsFormEntryUc(Of IrsForm1099CVm)

    Public Sub New()
        MyBase.New(New IrsForm1099CVm(), "1099-C", "i1099a and 1099c.pdf",
                   "AccountNumber=Account number;" &
                   "EventDate=1 Date of event (MM/DD/YYYY);" &
                   "AmtDebt=2 Amount of debt discharged;" &
                   "AmtInterest=3 Interest, if included in box 2;" &
                   "Description1=4 Debt description;" &
                   "Description2=4 Debt description (line 2);" &
                   "IsLiable=5 Debtor was personally liable for repayment of the debt;" &
                   "EventCode=6 Identifiable event code;" &
                   "AmtFairMarket=7 Fair market value of property")
    End Sub

End Class
