' Partial WinForms user control for a 1099-PATR record that copies its text boxes and check boxes
' into an IrsForm1099PatrVm and back. SetNewViewModel or SetViewModel loads payer, recipient and
' tax data into the shared Vm, fills the fields, remembers the payer id and enables the control.
' Save copies the view into Vm, validates it and only then writes the tax data. BChange is the
' unsaved-change flag that Changes reports, and the load, save and delete paths shown here reset
' it to False.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents txtAmtRedemption As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtAmtDomestic As System.Windows.Forms.TextBox
    Public WithEvents Label24_8 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents txtAmtFederalTax As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents txtAmtOtherCredits As System.Windows.Forms.TextBox
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents txtOtherCredits As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label24_5 As System.Windows.Forms.Label
    Public WithEvents txtQualifiedPayments As System.Windows.Forms.TextBox
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents txtAmtNonqualified As System.Windows.Forms.TextBox
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents txtAmtAdjustment As System.Windows.Forms.TextBox
    Public WithEvents txtAmtInvestment As System.Windows.Forms.TextBox
    Public WithEvents txtAmtWorkCredit As System.Windows.Forms.TextBox
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label

    ''' <summary>
    ''' Plain pass-through to the _currMdiHostVm field, with no extra logic on get or set.
    ''' </summary>
    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Unsaved-edit flag read by Changes; it is set to False after construction, load, a successful
    ''' save, delete and each Set call.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' One view model lives for the whole life of the control; the Set methods reload data into
    ''' this same instance rather than replacing it.
    ''' </summary>
    Public Vm As New IrsForm1099PatrVm(_currentRecipientVm)

    Public Sub New()
        MyBase.New
        'This call is required by the designer.
        InitializeComponent
        BChange = False
    End Sub
    ''' <summary>
    ''' Deletes through the view model first, then clears the fields and disables the control so
    ''' nothing can be edited until a Set call enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete

        Call ResetTaxData
        Call ResetPayerAndRecipientData
        Enabled = False
        BChange = False
    End Sub
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is shown, the validator's non-empty dictionary when
    ''' validation fails (nothing is written then), or the dictionary from Vm.UpdateTaxData after a
    ''' write.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        Dim dict As Dictionary(Of String, String)

        ' A recipient counts as present if either a last name or a company name is filled in.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
            String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-PATR")
            Return Nothing
        End If

        ' The view has to be copied first so the validator checks the values currently on screen,
        ' not the last loaded ones.
        Call CopyViewToVm()

        dict = New Validator1099Patr().Valid(Vm)
        If dict.Count > 0 Then
            ' do not save in case of a validation error
            Return dict
        End If

        If dict.Count = 0 Then
            dict = Vm.UpdateTaxData()
            BChange = False
        End If

        Return dict
    End Function
    ''' <summary>
    ''' Prepares a new record: payer and recipient data are loaded but no tax data, so the tax
    ''' fields stay cleared after ResetTaxData.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        Call ResetTaxData
        Call FillData

        ' Stored so that CopyViewToVm can set Vm.CurrFilerId during Save.
        _payerId = filer

        BChange = False
        Enabled = True
    End Sub
    ''' <summary>
    ''' Opens an existing record identified by trans; unlike SetNewViewModel it loads tax data and
    ''' also fills the tax fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        Call ResetTaxData
        Call FillData()
        Call FillTaxData

        _payerId = filer

        BChange = False
        Enabled = True
    End Sub

#Region "Form Initialization"
    Private Sub IrsFor1099PATRUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Call Style.ChangeFormColors(Me)
        Call Style.ChangeControlColors(Me)

        mintCount = 0
        BChange = False

        ' Handlers are attached only after BChange has been reset during load.
        SetEventHandlers()

        lblFormYear.Text = CStr(BaseVm.SoftwareTaxYear)
    End Sub

#End Region
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId

        ' CheckState is Unchecked = 0, Checked = 1, Indeterminate = 2, so both Checked and
        ' Indeterminate give True here.
        Vm.IsVoid = CUInt(chkIsVoid.CheckState) <> 0UI
        Vm.IsCorrected = CUInt(chkIsCorrected.CheckState) <> 0UI

        ' CStr of the enum gives its numeric text, so IsCoop becomes "1" when checked, "0" when
        ' unchecked and "2" when indeterminate.
        Vm.IsCoop = CStr(chkIsCoop.CheckState)

        ' Account number is stored in upper case whatever the user typed.
        Vm.AccountNumber = Me.txtAccountNumber.Text.ToUpper

        Vm.IsSecondTaxIdNotice = Me.chkIsSecondTaxIdNotice.Checked

        ' Every amount box is passed through the same CheckAmtField helper before it reaches the
        ' view model.
        Vm.AmtPatronage = ValidationList.CheckAmtField(Me.txtAmtPatronage.Text)
        Vm.AmtNonPatronage = ValidationList.CheckAmtField(Me.txtAmtNonPatronage.Text)
        Vm.AmtPerUnit = ValidationList.CheckAmtField(Me.txtAmtPerUnit.Text)
        Vm.AmtFederalTax = ValidationList.CheckAmtField(Me.txtAmtFederalTax.Text)

        Vm.AmtNonqualified = ValidationList.CheckAmtField(Me.txtAmtNonqualified.Text)
        Vm.AmtRedemption = ValidationList.CheckAmtField(Me.txtAmtRedemption.Text)
        Vm.AmtDomestic = ValidationList.CheckAmtField(Me.txtAmtDomestic.Text)
        ' This is the only amount box whose name does not follow the txtAmt pattern; it feeds
        ' AmtQualified.
        Vm.AmtQualified = ValidationList.CheckAmtField(Me.txtQualifiedPayments.Text)
        Vm.AmtInvestment = ValidationList.CheckAmtField(Me.txtAmtInvestment.Text)
        Vm.AmtWorkCredit = ValidationList.CheckAmtField(Me.txtAmtWorkCredit.Text)
        Vm.AmtAdjustment = ValidationList.CheckAmtField(Me.txtAmtAdjustment.Text)
        Vm.AmtOtherCredits = ValidationList.CheckAmtField(Me.txtAmtOtherCredits.Text)
        ' Free-text description is trimmed, unlike the account number, which is only upper-cased.
        Vm.OtherCredits = Me.txtOtherCredits.Text.Trim()
    End Sub
End Class
