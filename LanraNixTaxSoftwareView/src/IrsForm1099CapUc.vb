Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-CAP screen: changes in corporate control and capital structure.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099CapVm.
''' </summary>
Public Class IrsForm1099CapUc
    Inherits IrsFormEntryUc(Of IrsForm1099CapVm)

    Public Sub New()
        MyBase.New(New IrsForm1099CapVm(), "1099-CAP", "i1099cap.pdf",
                   "AccountNumber=Account number;" &
                   "ExchangeDate=1 Date of sale or exchange (MM/DD/YYYY);" &
                   "AmtAggregate=2 Aggregate amount received;" &
                   "NumberOfShares=3 Number of shares exchanged;" &
                   "StockClass=4 Classes of stock exchanged;" &
                   "Desc1=Description;" &
                   "Desc2=Description (line 2)")
    End Sub

End Class
