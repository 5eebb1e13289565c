Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1099-S screen: proceeds from real estate transactions.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm1099SVm.
''' </summary>
Public Class IrsForm1099Suc
    Inherits IrsFormEntryUc(Of IrsForm1099SVm)

    Public Sub New()
        MyBase.New(New IrsForm1099SVm(), "1099-S", "i1099s.pdf",
                   "AccountNumber=Account or escrow number;" &
                   "ClosingDate=1 Date of closing (MM/DD/YYYY);" &
                   "AmtGrossProceeds=2 Gross proceeds;" &
                   "Description1=3 Address or legal description;" &
                   "Description2=3 Address or legal description (line 2);" &
                   "Description3=3 Address or legal description (line 3);" &
                   "IsServices=4 Transferor received property or services as consideration;" &
                   "IsForeigner=5 Transferor is a foreign person;" &
                   "AmtRealEstateTax=6 Buyer's part of real estate tax")
    End Sub

End Class
