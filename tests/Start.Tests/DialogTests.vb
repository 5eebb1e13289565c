Imports System.Configuration
Imports System.Data.SQLite
Imports System.Diagnostics
Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' Dialogs that close rather than dispose themselves are disposed by the screens that show them
''' once their modal loop ends: under Mono, the finalizer of an undisposed dialog ends the program.
''' Needs a display: .ci/run starts Xvfb.
''' </summary>
Public Class DialogTests

    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub New()
        SQLiteConnection.ClearAllPools()
        Dim database = Path.Combine(Folder, "Database", "DataFile", "TaxSoftware_2020.db")
        Directory.CreateDirectory(Path.GetDirectoryName(database))
        File.Delete(database)
        DbUtils.ExecuteSqLiteDataset(ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString(), File.ReadAllText(Path.Combine(Folder, "TaxSoftware_2020.sql")))
        Call New DbUpdateVm().Update()
    End Sub

    ''' <summary>
    ''' Runs open while a timer closes each dialog it shows, as the user would: a dialog of type
    ''' opener first opens its next dialog through the button named opens, twice; then each closes
    ''' through its visible close button, else its window's close. Opens twice; returns every dialog
    ''' shown, after a forced collection.
    ''' </summary>
    Private Shared Function ShownAndClosed(open As Action, close As String, Optional opener As String = Nothing, Optional opens As String = Nothing) As List(Of Form)
        Dim shown As New List(Of Form)
        Dim openedFrom As New Dictionary(Of Form, Integer)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                If Not shown.Contains(dialog) Then shown.Add(dialog)
                Dim button = dialog.Controls.Find(close, True).OfType(Of Button)().FirstOrDefault(Function(b) b.Visible)
                Dim count As Integer
                openedFrom.TryGetValue(dialog, count)
                If dialog.GetType().Name = opener AndAlso count < 2 Then
                    openedFrom(dialog) = count + 1
                    button = CType(dialog.Controls.Find(opens, True).First(), Button)
                End If
                ' Posted, so that a dialog it opens runs its loop after this tick, while the timer ticks on.
                dialog.BeginInvoke(New MethodInvoker(Sub() If button Is Nothing Then dialog.Close() Else button.PerformClick()))
            End Sub
        timer.Start()
        open()
        open()
        timer.Dispose()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        Return shown
    End Function

    ''' <summary>A payer in Texas, saved.</summary>
    Private Shared Function SavedPayer(host As MdiHostVm) As FilerVm
        Dim payer As New FilerVm(host, 0) With {.EntityName1 = "Acme Tools", .TaxId = "12-3456789", .OfficeLocationCode = "0001"}
        payer.EntityAddress = New AddressInfo With {.AddressLine1 = "1 Main St", .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701", .CountryCode = "US"}
        payer.Phone.Number = "512-555-0100"
        Assert.Empty(payer.Update())
        Return payer
    End Function

    <Fact>
    Public Sub EditingAPayerDisposesItsEditAndStateIdDialogs()
        Dim host As New MdiHostVm
        Dim payer = SavedPayer(host)

        ' Manage Payers & Recipients hands the chosen payer to its details panel.
        Dim screen As New Form
        Dim details As New FilerUc With {.CurrentMdiHostVm = host, .CurrentFilerVm = New FilerVm(host, payer.Id, String.Empty)}
        screen.Controls.Add(details)
        screen.Show()
        Dim edit = CType(details.Controls.Find("btnEditFilerDetails", True).First(), Button)

        Dim shown = ShownAndClosed(AddressOf edit.PerformClick, "btnCancel", "Filer", "btStateId")

        Assert.Equal({"Filer", "StateId", "StateId", "Filer", "StateId", "StateId"}, shown.Select(Function(f) f.GetType().Name))
        Assert.All(shown, Sub(f) Assert.True(f.IsDisposed, f.Text))
        screen.Dispose()
    End Sub

    ''' <summary>
    ''' Save &amp; Add Another starts the next payer with no state chosen, so that saving it without
    ''' one is refused as a first New Payer is; under Mono the state list was left on Alabama.
    ''' </summary>
    <Fact>
    Public Sub SaveAndAddAnotherStartsTheNextPayerWithNoState()
        Dim host As New MdiHostVm
        Dim payer = SavedPayer(host)
        ' Manage Payers & Recipients hands the payer clicked in its list to its details panel.
        Dim screen = CType(Activator.CreateInstance(GetType(FilerUc).Assembly.GetType("LanraNix.TaxSoftware.View.ManagePayersAndRecipients"), host), Form)
        screen.Show()
        Dim details = CType(screen.Controls.Find("ucFilerDetails", True).First(), FilerUc)
        details.CurrentFilerVm = New FilerVm(host, payer.Id, String.Empty)
        details.CurrentMdiHostVm = host
        Dim state As Object = "unread"
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                timer.Stop()
                CType(dialog.Controls.Find("btnSaveAndSetNew", True).First(), Button).PerformClick()
                state = CType(dialog.Controls.Find("cboStateOrProvince", True).First(), ComboBox).SelectedValue
                dialog.Close()
            End Sub
        timer.Start()

        GetType(FilerUc).GetMethod("btnEditFilerDetails_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(details, {Nothing, EventArgs.Empty})

        timer.Dispose()
        screen.Dispose()
        Assert.Null(state)
    End Sub

    ''' <summary>
    ''' Delete with a state chosen that has no State ID, after one was saved for another state,
    ''' deletes nothing and says so.
    ''' </summary>
    <Fact>
    Public Sub DeletingAStateWithNoStateIdKeepsTheOtherStatesId()
        Dim payer = SavedPayer(New MdiHostVm)
        Dim dialog As New StateId(payer.Id)
        dialog.Show()
        Dim stateId = dialog.Controls.Find("txtStateId", True).First()
        dialog.cboState.SelectedValue = "TX"
        stateId.Text = "TX-1"
        CType(dialog.Controls.Find("BtSave", True).First(), Button).PerformClick()
        dialog.cboState.SelectedValue = "CA"
        stateId.Text = "CA-1"
        Dim answered As New List(Of String)
        Using answer As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler answer.Tick,
                Sub()
                    Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                    If top Is Nothing Then Return
                    answered.Add(top.Text)
                    top.BeginInvoke(New MethodInvoker(AddressOf top.Close))
                End Sub
            CType(dialog.Controls.Find("btDelete", True).First(), Button).PerformClick()
        End Using
        dialog.Dispose()

        Assert.Equal({"TX"}, New StateCodeVm With {.Filerld = payer.Id}.GetStateTaxData().Rows.Cast(Of DataRow)().Select(Function(r) r("StateCode").ToString()))
        Assert.Equal({"State ID"}, answered)
    End Sub

    <Fact>
    Public Sub MainMenuDialogsAreDisposedOnceClosed()
        Dim view As Assembly = GetType(MenuBuilder).Assembly
        Dim forms As Object = view.GetType("LanraNix.TaxSoftware.View.My.MyProject").
            GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim host = CType(forms.GetType().GetProperty("MdiHost").GetValue(forms), Form)

        For Each menu In {"mnuAboutTaxSoftware_Click", "mnuInstructions_Click", "mnuDeadlines_Click", "FTECalculator_Click", "mnuBakRes_Click", "mnuPayeeErr_Click", "mnuImportCurrentYear_Click", "mnuUpgradeToXL_Click"}
            Dim handler = host.GetType().GetMethod(menu, BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim shown = ShownAndClosed(Sub() handler.Invoke(host, {Nothing, EventArgs.Empty}), "cmdClose")

            Assert.Equal(2, shown.Count)
            Assert.All(shown, Sub(f) Assert.True(f.IsDisposed, menu))
        Next
    End Sub

    ''' <summary>
    ''' Check Status of E-filed Forms with a product key the e-file service refuses (its stand-in,
    ''' started here, refuses every key): once the denial is answered the login has ended as a closed
    ''' dialog does, so the main window that its ShowDialog disabled is enabled again.
    ''' </summary>
    <Fact>
    Public Sub ARefusedEfileLoginGivesBackTheMainWindow()
        Dim host = CType(Activator.CreateInstance(GetType(MenuBuilder).Assembly.GetType("LanraNix.TaxSoftware.View.MdiHost"), True), Form)
        ' The main window is one of the open forms, as shown, without the start that its Load runs.
        Dim handle = host.Handle
        GetType(Application).GetMethod("AddForm", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {host})
        Dim login As Form = Nothing
        Dim answered As New List(Of String)
        Using service = Process.Start(New ProcessStartInfo("mono", "EfileService.exe " & New Uri(ConfigurationManager.AppSettings("EfileApiUrl")).Port) With {
                                      .WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True}),
              answer As New Timer With {.Interval = 300, .Enabled = True}
            service.StandardOutput.ReadLine()
            ' The timer answers the topmost window as the user would: e-mail, password and Log In, then OK.
            AddHandler answer.Tick,
                Sub()
                    Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                    If top Is Nothing Then Return
                    answered.Add(top.Text)
                    If TypeOf top Is LoginIn Then
                        login = top
                        top.Controls.Find("txtEmail", True).First().Text = "ann.lee@example.com"
                        top.Controls.Find("txtPassword", True).First().Text = "Secret#1"
                    End If
                    Dim button = CType(top.Controls.Find("btLogIn", True).Concat(top.Controls.OfType(Of Button)().Where(Function(b) b.Text = "OK")).First(), Button)
                    top.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
                End Sub
            Try
                host.GetType().GetMethod("mnuEfiledStatus_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(host, {Nothing, EventArgs.Empty})
            Finally
                service.Kill()
            End Try
        End Using
        ' The closed login is disposed once its loop has ended (LoginIn.Closed.vb).
        Application.DoEvents()

        Assert.Equal({"Log In to E-file", "E-file"}, answered)
        Assert.True(host.Enabled)
        Assert.True(login.IsDisposed)
        host.Dispose()
    End Sub
End Class
