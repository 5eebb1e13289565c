Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1098-E screen: student loan interest.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1098EVm.
''' </summary>
Public Class IrsForm1098Euc
    Inherits IrsFormEntryUc(Of IrsForm1098EVm)

    Public Sub New()
        MyBase.New(New IrsForm1098EVm(), "1098-E", "i1098e and 1098t.pdf",
                   "AccountNumber=Account number;" &
                   "AmtLoanInterest=1 Student loan interest received;" &
                   "IsFeeIncluded=2 Box 1 includes loan origination fees and/or capitalized interest")
    End Sub

End Class
