Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-Q screen: payments from qualified education programs.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099QVm.
''' </summary>
Public Class IrsForm1099Quc
    Inherits IrsFormEntryUc(Of IrsForm1099QVm)

    Public Sub New()
        MyBase.New(New IrsForm1099QVm(), "1099-Q", "i1099q.pdf",
                   "AccountNumber=Account number;" &
                   "AmtGrossDistribution=1 Gross distribution;" &
                   "AmtEarnings=2 Earnings;" &
                   "AmtBasis=3 Basis;" &
                   "IsTrustee=4 Trustee-to-trustee transfer;" &
                   "IsPrivate=5 Qualified tuition program - private;" &
                   "IsState=5 Qualified tuition program - state;" &
                   "IsCoverdell=5 Coverdell ESA;" &
                   "IsBeneficiary=6 Recipient is not the designated beneficiary;" &
                   "AmtFair=Fair market value;" &
                   "DistributionCode=Distribution code")
    End Sub

End Class
