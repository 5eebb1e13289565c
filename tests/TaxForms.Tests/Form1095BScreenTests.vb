Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' Editing the name of the 1095-B's first covered individual, someone other than the recipient,
    ''' keeps the TIN and birth date on that row; needs a display, as the name opens a dialog.
    ''' </summary>
    <Fact>
    Public Sub Form1095BScreen_KeepsTheFirstCoveredIndividualsTinAndBirthDateWhenTheNameIsEdited()
        Dim recipient = _recipientId
        Dim filer = _filerId
        Using host As New Form(), screen As New IrsForm1095Buc(), saveDialog As New Timer() With {.Interval = 200}
            host.Controls.Add(screen)
            host.Show()
            Dim box = Function(name As String) screen.Controls.Find(name, True).Single()
            screen.SetNewViewModel(recipient, filer)
            box("lblL17_FirstName").Text = "Ann"
            box("lblL17_LastName").Text = "Lee"
            box("txtL17_TIN").Text = "987-65-4321"
            box("DtpL17_Dob").Text = "01/02/1980"
            AddHandler saveDialog.Tick, Sub() CType(Application.OpenForms.OfType(Of CoveredIndividual)().Single().Controls.Find("Button3", True).Single(), Button).PerformClick()
            saveDialog.Start()
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box("txtL17_Name"), {EventArgs.Empty})
            saveDialog.Stop()
            Assert.StartsWith("Ann", box("txtL17_Name").Text)
            Assert.Equal("987-65-4321", box("txtL17_TIN").Text)
            Assert.Equal("01/02/1980", box("DtpL17_Dob").Text)
        End Using
    End Sub

End Class
