Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-A screen: acquisition or abandonment of secured property.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099AVm.
''' </summary>
Public Class IrsForm1099Auc
    Inherits IrsFormEntryUc(Of IrsForm1099AVm)

    Public Sub New()
        MyBase.New(New IrsForm1099AVm(), "1099-A", "i1099a and 1099c.pdf",
                   "AccountNumber=Account number;" &
                   "AcquisitionDate=1 Date of acquisition (MM/DD/YYYY);" &
                   "AmtBalance=2 Balance of principal outstanding;" &
                   "AmtFairMarket=4 Fair market value of property;" &
                   "IsLiabilities=5 Borrower was personally liable for repayment of the debt;" &
                   "Desc1=6 Description of property;" &
                   "Desc2=6 Description of property (line 2);" &
                   "Desc3=6 Description of property (line 3)")
    End Sub

End Class
