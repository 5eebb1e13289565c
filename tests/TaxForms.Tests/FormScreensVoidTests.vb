Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' Each screen that loads the stored void flag opens a saved form stored as void showing it void
    ''' and keeps it: the delete prompt (closed by the timer) is the user's to raise; needs a display.
    ''' </summary>
    <Fact>
    Public Sub FormScreens_OpenAVoidFormWithoutDeletingIt()
        Dim screens As New Dictionary(Of Func(Of Control), BaseIrsFormVm) From {
            {Function() New IrsForm1098Uc(), New IrsForm1098Vm()}, {Function() New IrsForm1099Buc(), New IrsForm1099BVm()},
            {Function() New IrsForm1099DivUc(), New IrsForm1099DivVm()}, {Function() New IrsForm1099IntUc(), New IrsForm1099IntVm()},
            {Function() New IrsForm1099OidUc(), New IrsForm1099OidVm()}, {Function() New IrsForm1099PatrUc(), New IrsForm1099PatrVm()},
            {Function() New IrsForm1099Ruc(), New IrsForm1099RVm()}, {Function() New IrsForm5498Uc(), New IrsForm5498Vm()},
            {Function() New IrsForm1095Buc(), New IrsForm1095BVm()}, {Function() New IrsFormW2Uc(), New IrsFormW2Vm()},
            {Function() New IrsForm1099GUc(), New IrsForm1099GVm()}}
        ' The first start's database update adds the columns the screens read.
        Call New DbUpdateVm().Update()
        ' The W-2 asks for the payer's kinds before it loads.
        DbUtils.ExecuteSqLiteNonQuery(_connection, "UPDATE BusinessEntity SET CompKindOfPayer = '941', CompKindOfEmployer = 'None'")
        Dim prompted As New List(Of String)
        For Each pair In screens
            pair.Value.IsVoid = True
            pair.Value.RetrievePayerData(_filerId)
            pair.Value.RetrieveRecipientData(_recipientId, _filerId)
            Assert.Empty(pair.Value.UpdateTaxData())
            Using screen = pair.Key.Invoke(), answer As New Timer With {.Interval = 300, .Enabled = True}
                AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
                CallByName(screen, "SetViewModel", CallType.Method, _recipientId, _filerId, pair.Value.TransId)
                Dim box = CType(screen.Controls.Find("chkIsVoid", True).Concat(screen.Controls.Find("cbIsVoid", True)).Single(), CheckBox)
                If Not box.Checked OrElse pair.Value.RetrieveTaxData(_recipientId, _filerId, pair.Value.TransId).Rows.Count <> 1 Then prompted.Add(screen.GetType().Name)
            End Using
        Next
        Assert.Empty(prompted)
    End Sub

End Class
