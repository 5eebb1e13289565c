Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 5498-SA screen: HSA, Archer MSA or Medicare Advantage MSA information.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm5498SaVm.
''' </summary>
Public Class IrsForm5498SaUc
    Inherits IrsFormEntryUc(Of IrsForm5498SaVm)

    Public Sub New()
        MyBase.New(New IrsForm5498SaVm(), "5498-SA", "i1099sa.pdf",
                   "AccountNumber=Account number;" &
                   "AmtTotalContributions=1 Archer MSA contributions made for the year by the employee or self-employed person;" &
                   "AmtContributionCurrentYear=2 Total contributions made in the year;" &
                   "AmtContributionNextYear=3 Total HSA or Archer MSA contributions made next year for the year;" &
                   "AmtRollover=4 Rollover contributions;" &
                   "AmtFairMarket=5 Fair market value of HSA, Archer MSA or MA MSA;" &
                   "IsHSA=6 HSA;" &
                   "IsArcherMSA=6 Archer MSA;" &
                   "IsMaMSA=6 MA MSA")
    End Sub

End Class
