Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 5498-ESA screen: Coverdell ESA contribution information.
''' IrsFormEntryUc lays out the boxes below and runs the form through IrsForm5498EsaVm.
''' </summary>
Public Class IrsForm5498EsaUc
    Inherits IrsFormEntryUc(Of IrsForm5498EsaVm)

    Public Sub New()
        MyBase.New(New IrsForm5498EsaVm(), "5498-ESA", "i5498esa.pdf",
                   "AccountNumber=Account number;" &
                   "AmtESA=1 Coverdell ESA contributions;" &
                   "AmtRollover=2 Rollover contributions")
    End Sub

End Class
