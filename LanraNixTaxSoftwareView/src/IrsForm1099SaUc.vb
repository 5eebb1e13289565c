Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-SA screen: distributions from an HSA, Archer MSA or Medicare Advantage MSA.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099SaVm.
''' </summary>
Public Class IrsForm1099SaUc
    Inherits IrsFormEntryUc(Of IrsForm1099SaVm)

    Public Sub New()
        MyBase.New(New IrsForm1099SaVm(), "1099-SA", "i1099sa.pdf",
                   "AccountNumber=Account number;" &
                   "AmtGrossDistribution=1 Gross distribution;" &
                   "AmtEarnings=2 Earnings on excess contributions;" &
                   "DistributionCode=3 Distribution code;" &
                   "AmtFairMaket=4 FMV on date of death;" &
                   "IsHSA=5 HSA;" &
                   "IsArcherHSA=5 Archer MSA;" &
                   "IsMaHSA=5 MA MSA")
    End Sub

End Class
