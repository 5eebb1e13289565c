Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' Opening a saved 1099-G that is stored as void shows it void and keeps it: the delete prompt
    ''' (answered by the timer) is the user's to raise; needs a display.
    ''' </summary>
    <Fact>
    Public Sub Form1099GScreen_OpensAVoidFormWithoutDeletingIt()
        ' The first start's database update adds the column the screen reads.
        DbUtils.ExecuteSqLiteNonQuery(_connection, QueryBuilder.CreateTable1099G)
        Dim vm As New IrsForm1099GVm() With {.IsVoid = True, .AmtUnemployment = "100"}
        vm.RetrievePayerData(_filerId)
        vm.RetrieveRecipientData(_recipientId, _filerId)
        Assert.Empty(vm.UpdateTaxData())
        Using screen As New IrsForm1099GUc(), answer As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
            screen.SetViewModel(_recipientId, _filerId, vm.TransId)
            Assert.True(CType(screen.Controls.Find("chkIsVoid", True).Single(), CheckBox).Checked)
        End Using
        Assert.Equal(1L, Scalar("SELECT COUNT(1) FROM IrsFormData1099G"))
    End Sub

End Class
