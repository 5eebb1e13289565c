' Holds the editing screen for a 1099-G record: labels, text boxes and check boxes, plus the view
' model Vm they feed. A caller loads a record through SetNewViewModel or SetViewModel, which fetch
' payer data into Vm, blank the tax fields, refill the screen and enable the control. Save copies
' the screen into Vm with CopyViewToVm, validates it, and only then writes tax data. BChange is
' the shared unsaved-edit flag: loading, saving and deleting clear it, and Changes reports it.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtBox2TaxYear As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents txtAmtFederalTax As System.Windows.Forms.TextBox
    Public WithEvents chkIsTradeIncome As System.Windows.Forms.CheckBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents txtAmtMarketGain As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label73 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents Label70 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents Label69 As System.Windows.Forms.Label
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents Label68 As System.Windows.Forms.Label
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents txtState2 As System.Windows.Forms.TextBox
    Public WithEvents txtState1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIDNo2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIDNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents txtRecipientAddressCityStateZip As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Unsaved-edit flag read by Changes; the Load handler and every load, save and delete path set
    ''' it back to False.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Created when the control is constructed, before New runs its body; later loads reuse this
    ''' same instance and only refill it.
    ''' </summary>
    Public Vm As IrsForm1099GVm = New IrsForm1099GVm(_currentRecipientVm)

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears the record through Vm first, then blanks the tax fields and the payer and recipient
    ''' fields, and disables the control so nothing can be edited until another record is loaded.
    ''' </summary>
    Public Sub Delete()
        Call Vm.Delete()
        Call ResetTaxData()
        Call ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then Return True Else Return False
    End Function

    Public Function Save() As Dictionary(Of String, String)

        ' A form needs a recipient last name or a company name; with both empty nothing is copied
        ' or validated, the edit flag is dropped and the caller gets Nothing instead of an error
        ' dictionary.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "1099-G")
            Me.BChange = False
            Return Nothing
        End If

        ' Copying must come before validation because the validator is given Vm, not the text
        ' boxes.
        CopyViewToVm()

        Dim validator1099G As Validator1099G = New Validator1099G()
        Dim errors As Dictionary(Of String, String) = validator1099G.Valid(Me.Vm)
        If errors.Count > 0 Then
            Return errors
        End If

        ' Reached only when validation found no errors; the dictionary from UpdateTaxData becomes
        ' the return value, and the flag is cleared whatever it contains.
        If errors.Count = 0 Then
            errors = Vm.UpdateTaxData()
            BChange = False
        End If

        Return errors
    End Function

    ''' <summary>
    ''' Prepares a form for a recipient with no tax record yet: payer and recipient data are
    ''' fetched, and FillTaxData is not called. The ByRef arguments are read but never reassigned
    ''' here.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        '' Reset screen to blank.
        ResetTaxData()

        '' Fill data on screen, payer info and recipient info
        FillData()
        ' Kept for CopyViewToVm, which writes it into Vm.CurrFilerId on each save.
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens an existing record identified by recipient, filer and trans; unlike SetNewViewModel it
    ''' fetches tax data and fills the tax fields after ResetTaxData has blanked them.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        '' Reset screen to blank.
        ResetTaxData()

        '' Fill data on screen, payer info and recipient info
        FillData()

        '' Fill tax data on the screen.
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies the shared colours, clears the counter and edit flag, wires handlers through
    ''' SetEventHandlers, and shows the software tax year.
    ''' </summary>
    Private Sub IrsFor1099GUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        mintCount = 0
        Me.BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    Private Sub CopyViewToVm()

        Vm.CurrFilerId = _payerId
        ' CheckState 0 is Unchecked, so both Checked and Indeterminate become True.
        Vm.IsVoid = If(chkIsVoid.CheckState = 0, False, True)
        Vm.IsCorrected = If(chkIsCorrected.CheckState = 0, False, True)

        ' The account number is stored upper-cased; amount boxes pass through
        ' ValidationList.CheckAmtField, while the year, state and state id boxes are copied as
        ' typed.
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper
        Vm.AmtUnemployment = ValidationList.CheckAmtField(txtAmtUnemployment.Text)
        Vm.AmtStateRefunds = ValidationList.CheckAmtField(txtAmtStateRefunds.Text)
        Vm.Box2TaxYear = txtBox2TaxYear.Text
        Vm.AmtFederalTax = ValidationList.CheckAmtField(txtAmtFederalTax.Text)
        Vm.AmtRtaa = ValidationList.CheckAmtField(txtAmtRTAA.Text)
        Vm.AmtGrants = ValidationList.CheckAmtField(txtAmtGrants.Text)
        Vm.AmtAgriculture = ValidationList.CheckAmtField(txtAmtAgriculture.Text)
        Vm.AmtMarketGain = ValidationList.CheckAmtField(txtAmtMarketGain.Text)
        Vm.State1 = txtState1.Text
        Vm.State2 = txtState2.Text
        Vm.StateIdNo1 = txtStateIDNo1.Text
        Vm.StateIdNo2 = txtStateIDNo2.Text
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)

        Vm.IsTradeIncome = If(chkIsTradeIncome.CheckState = 0, False, True)
        ' Unlike the other check boxes, the raw CheckState value is assigned here rather than a
        ' Boolean.
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.CheckState
    End Sub
End Class
