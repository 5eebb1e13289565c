Imports LanraNix.TaxSoftware.View

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' Choosing the payer of a new 1099-LTC shows the payer's TIN in the payer's box and leaves the
    ''' recipient's TIN box empty; needs a display.
    ''' </summary>
    <Fact>
    Public Sub Form1099LtcScreen_ShowsThePayersTinWhenThePayerIsChosen()
        Dim filer = _filerId
        Using screen As New IrsForm1099LtcUc()
            screen.SetNewViewModelByBtn(filer)
            Assert.Equal("12-3456789", screen.txtTaxpayerNo.Text)
            Assert.Equal("", screen.txtFederalNum.Text)
        End Using
    End Sub

End Class
