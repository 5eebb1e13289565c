Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms.Style

''' <summary>
''' The 1094-B transmittal of the payer's 1095-B forms: the filer's name, EIN, address, contact
''' and telephone from the payer, the contact's title typed here, and the number of 1095-Bs
''' counted from the saved forms. One is kept a payer in IrsFormData1094B by IrsForm1094BVm.
''' </summary>
Public Class IrsForm1094Bvb
    Inherits UserControl

    ''' <summary>
    ''' BChange becomes True only through TextBox_TextChanged, which is wired to ContactTitle alone.
    ''' Load, SetViewModel, Delete, the resets and an error-free Save set it back to False, and
    ''' Changes reports it.
    ''' </summary>
    Public BChange As Boolean = False
    Public Vm As New IrsForm1094BVm()
    ''' <summary>Handed back by DataList to SetTaxForm.</summary>
    Public GetFormType As String = String.Empty

    Public WithEvents lblInstruction As Label
    Public WithEvents lblFormYear As Label
    ''' <summary>
    ''' Every field box except ContactTitle is built through Shown, so the user cannot type in it
    ''' and FillData supplies its text.
    ''' </summary>
    Public WithEvents FName As TextBox
    Public WithEvents FEIN As TextBox
    Public WithEvents FStreet1 As TextBox
    Public WithEvents FStreet2 As TextBox
    Public WithEvents FCity As TextBox
    Public WithEvents FState As TextBox
    Public WithEvents FPostal As TextBox
    Public WithEvents FContactName As TextBox
    Public WithEvents FPhone As TextBox
    Public WithEvents ContactTitle As TextBox
    Public WithEvents TotalFormCount As TextBox

    Private _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' SetViewModel sets this and Save passes it on as Vm.CurrFilerId. Until SetViewModel runs it
    ''' stays 0.
    ''' </summary>
    Private _payerId As Integer

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub

    Private Sub InitializeComponent()
        SuspendLayout()
        Dim layout As New IrsFormLayout(Me)
        lblInstruction = layout.AddText(New Label, NameOf(lblInstruction), "Official 1094-B IRS Instructions")
        lblFormYear = layout.Add(New Label, NameOf(lblFormYear), "Form Year")
        FName = Shown(layout, NameOf(FName), "1 Name of filer")
        FEIN = Shown(layout, NameOf(FEIN), "2 Employer identification number (EIN)")
        FContactName = Shown(layout, NameOf(FContactName), "3 Name of person to contact")
        FPhone = Shown(layout, NameOf(FPhone), "4 Contact telephone number")
        FStreet1 = Shown(layout, NameOf(FStreet1), "5 Street address")
        FStreet2 = Shown(layout, NameOf(FStreet2), "5 Street address (line 2)")
        FCity = Shown(layout, NameOf(FCity), "6 City or town")
        FState = Shown(layout, NameOf(FState), "7 State or province")
        FPostal = Shown(layout, NameOf(FPostal), "8 Country and ZIP or foreign postal code")
        ContactTitle = layout.Add(New TextBox, NameOf(ContactTitle), "Title of the person to contact")
        TotalFormCount = Shown(layout, NameOf(TotalFormCount), "Total number of Forms 1095-B submitted")
        AddHandler ContactTitle.TextChanged, AddressOf TextBox_TextChanged
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Read-only and left out of the tab order, so focus skips these boxes and only code fills
    ''' them.
    ''' </summary>
    Private Shared Function Shown(layout As IrsFormLayout, name As String, caption As String) As TextBox
        Return layout.Add(New TextBox With {.ReadOnly = True, .TabStop = False}, name, caption)
    End Function

    Private Sub IrsForm1094Bvb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ChangeFormColors(Me)
        ChangeControlColors(Me)
        mintCount = 0
        lblFormYear.Text = BaseVm.SoftwareTaxYear
        BChange = False
    End Sub

    ''' <summary>
    ''' Lists the payer's 1095-B forms of the filing method (0 e-file, 1 paper, 2 all) in the host's
    ''' ready list and reads the saved 1094-B. Returns "1" when the method has no 1095-B, else "".
    ''' </summary>
    Public Function SetTaxForm(formType As String, filerId As String, Optional findAll As Integer = 2) As String
        Dim mdl As String = String.Empty
        Try
            ' If the parent form is not a DataList, the next line throws and the empty Catch
            ' returns mdl as it stands. The steps after that are skipped.
            Dim currDatalist As DataList = TryCast(ParentForm, DataList)
            currDatalist.CollectingRecipients()
            ' An empty ready list after collecting gives "1". The caller still gets "1" if a later
            ' step throws.
            If currDatalist.dgvRecipFormsReadyForFiling.RowCount = 0 Then mdl = "1"
            ' The filing method is stored as text, so findAll 2 becomes "2".
            Vm.Filing = findAll.ToString()
            ' CInt throws on a non-numeric filerId, which also lands in the Catch.
            Vm.RetrieveTaxData(CInt(filerId))
            ResetTaxData()
        Catch ex As Exception
        End Try
        Return mdl
    End Function

    ''' <summary>Shows the payer's 1094-B, ready to save.</summary>
    Public Sub SetViewModel(ByRef filer As Integer)
        ' FillData writes the tax boxes only when DtTax has rows, so clearing them first leaves a
        ' payer with no saved 1094-B blank.
        ResetTaxData()
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(filer)
        ' FillData reads the tables on BaseIrsFormVm, so it runs after both retrievals.
        FillData()
        _payerId = filer
        ' Setting ContactTitle.Text in FillData fires TextChanged and sets BChange, so it is
        ' cleared afterwards.
        BChange = False
        Enabled = True
    End Sub

    Private Sub FillData()
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            Dim row = BaseIrsFormVm.DtFiler.Rows(0)
            ' The two parts are joined with a space, so "Acme" and an empty second name give "Acme
            ' ".
            FName.Text = row("EntityName1").ToString() & " " & row("EntityName2").ToString()
            ' The tax ID is stored encrypted and decrypted only for display.
            FEIN.Text = DataEncryption.Decrypt(row("TaxId").ToString())
            FContactName.Text = row("CompContactName").ToString()
            FPhone.Text = row("Phone").ToString()
            FStreet1.Text = row("AddressStreetLine1").ToString()
            FStreet2.Text = row("AddressStreetLine2").ToString()
            FCity.Text = row("AddressCity").ToString()
            FState.Text = row("AddressStateOrProvince").ToString()
            FPostal.Text = Vm.GetCountry(row("AddressCountryCode").ToString()) & ", " & row("AddressPostalCode").ToString()
        End If
        ' Only the first row of each table is read.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ContactTitle.Text = BaseIrsFormVm.DtTax.Rows(0)("ContactTitle").ToString()
            TotalFormCount.Text = BaseIrsFormVm.DtTax.Rows(0)("CountTotal").ToString()
        End If
    End Sub

    Public Function Changes() As Boolean
        Return BChange
    End Function

    ''' <summary>Returns Nothing after its own message when no payer is shown, else what the view model reports.</summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(FName.Text) Then
            MsgBox("Please select a payer first.", MsgBoxStyle.Exclamation, "1094-B")
            Return Nothing
        End If
        Vm.CurrFilerId = _payerId
        Vm.ContactTitle = ContactTitle.Text
        Vm.TotalFormCount = TotalFormCount.Text
        Dim sMessage = Vm.UpdateTaxData()
        ' Any entry in the returned dictionary leaves BChange set, so Changes keeps reporting
        ' unsaved edits.
        If sMessage.Count = 0 Then BChange = False
        Return sMessage
    End Function

    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        Enabled = False
        ' ResetTaxData clears ContactTitle, whose TextChanged sets BChange, so the flag is cleared
        ' last.
        BChange = False
    End Sub

    Public Sub ResetWithoutRecipient()
        Enabled = False
        ' ContactTitle and TotalFormCount are cleared by ResetTaxData rather than here.
        ' lblFormYear keeps its text.
        For Each box In {FName, FEIN, FContactName, FPhone, FStreet1, FStreet2, FCity, FState, FPostal}
            box.Text = String.Empty
        Next
        ResetTaxData()
        BChange = False
    End Sub

    Private Sub ResetTaxData()
        ContactTitle.Text = String.Empty
        TotalFormCount.Text = String.Empty
    End Sub

    ''' <summary>
    ''' This handler fires on typing and on every assignment from code alike.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub lblInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The path is the application folder, then Vm.StrFolder, then Vm.F1095BInstruction, joined
        ' with backslashes.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1095BInstruction)
        Cursor = Cursors.Default
    End Sub

End Class
