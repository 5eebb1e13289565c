Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 3922 screen: transfer of stock acquired through an employee stock purchase plan.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm3922Vm.
''' </summary>
Public Class IrsForm3922Uc
    Inherits IrsFormEntryUc(Of IrsForm3922Vm)

    Public Sub New()
        MyBase.New(New IrsForm3922Vm(), "3922", "i3921.pdf",
                   "AccountNumber=Account number;" &
                   "Dategranted=1 Date option granted (MM/DD/YYYY);" &
                   "DateExercised=2 Date option exercised (MM/DD/YYYY);" &
                   "AmtFMVGrant=3 FMV per share on grant date;" &
                   "AmtFMVExercise=4 FMV per share on exercise date;" &
                   "AmtExercisePrice=5 Exercise price paid per share;" &
                   "NumberOfShares=6 No. of shares transferred;" &
                   "DateTransferred=7 Date title transferred (MM/DD/YYYY);" &
                   "AmtDeterminedOption=8 Exercise price per share on grant date")
    End Sub

End Class
