Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 3921 screen: exercise of an incentive stock option.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm3921Vm.
''' </summary>
Public Class IrsForm3921Uc
    Inherits IrsFormEntryUc(Of IrsForm3921Vm)

    Public Sub New()
        MyBase.New(New IrsForm3921Vm(), "3921", "i3921.pdf",
                   "AccountNumber=Account number;" &
                   "Dategranted=1 Date option granted (MM/DD/YYYY);" &
                   "DateExercised=2 Date option exercised (MM/DD/YYYY);" &
                   "AmtExercisePrice=3 Exercise price per share;" &
                   "AmtFairMarket=4 FMV per share on exercise date;" &
                   "NumberOfShares=5 No. of shares transferred;" &
                   "PropertyDesc1=6 Corporation, if not the transferor;" &
                   "PropertyDesc2=6 Corporation (line 2);" &
                   "PropertyDesc3=6 Corporation (line 3);" &
                   "PropertyDesc4=6 Corporation (line 4)")
    End Sub

End Class
