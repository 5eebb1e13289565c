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
                   "AmtTotalContributions=1 Employee's Archer MSA contributions;" &
                   "AmtContributionCurrentYear=2 Total contributions made in the year;" &
                   "AmtContributionNextYear=3 Contributions made next year;" &
                   "AmtRollover=4 Rollover contributions;" &
                   "AmtFairMarket=5 Fair market value of the account;" &
                   "IsHSA=6 HSA;" &
                   "IsArcherMSA=6 Archer MSA;" &
                   "IsMaMSA=6 MA MSA")
    End Sub

End Class
