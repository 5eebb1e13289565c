' Hosts the IRS Form 5498 entry screen and moves data between its controls and an IrsForm5498Vm.
' SetNewViewModel prepares a blank form for a recipient, and SetViewModel reloads an existing
' record, with FillTaxData filling the tax fields. Save copies the controls into the Vm through
' CopyViewToVm, validates it, and only then persists it. BChange is the shared unsaved-changes
' flag that Changes reports. Loading, saving and deleting all clear BChange.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms.Style
Imports LanraNix.Utilities.View.WinForms
Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label74 As System.Windows.Forms.Label
    Public WithEvents Label73 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label70 As System.Windows.Forms.Label
    Public WithEvents insAsset As System.Windows.Forms.Label
    Public WithEvents insRepayments As System.Windows.Forms.Label
    Public WithEvents txtYearPostponed As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lblTaxCount As System.Windows.Forms.Label
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents insPostponed As System.Windows.Forms.Label

    ''' <summary>
    ''' Unsaved-edit flag. The constructor, the Load handler, Delete, SetNewViewModel, SetViewModel
    ''' and a save that passes validation all reset it to False.
    ''' </summary>
    Public BChange As Boolean = False
    Public Vm As New IrsForm5498Vm(_currentRecipientVm)   'ViewModel for user control

    Public Property CurrentMdiHostVm() As MdiHostVm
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

    Public Sub Delete()
        ' The Vm record is removed before the fields are cleared. The control then stays disabled
        ' until SetNewViewModel or SetViewModel enables it again.
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is loaded, after showing a message. Otherwise it returns a
    ''' dictionary, which is empty when the save succeeded. Callers must tell Nothing apart from an
    ''' empty result.
    ''' </summary>
    Public Function [Save]() As Dictionary(Of String, String)
        Dim strMsgBoxMessage As String
        Dim strMsgBoxTitle As String
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) Then
            strMsgBoxMessage = "Please select a recipient first."
            strMsgBoxTitle = "5498"
            MsgBox(strMsgBoxMessage, MsgBoxStyle.Information, strMsgBoxTitle)
            Return Nothing
        End If
        Dim vCopy As New Dictionary(Of String, String)
        CopyViewToVm()
        Dim iv As New Validator5498()
        ' This check must run after CopyViewToVm, because that call copies the date box text into
        ' DateRmd. If the box still shows the placeholder, the validator gets an empty date
        ' instead of the literal "MM/DD/YYYY".
        If dptDateRMD.Text = "MM/DD/YYYY" Then Vm.DateRmd = ""
        Dim errors = iv.Valid(Vm)
        If errors.Count > 0 Then
            Return errors
        Else
            If errors.Count = 0 Then
                ' The save's own result replaces the empty validation dictionary, so both kinds of
                ' error reach the caller the same way. BChange is cleared whatever UpdateTaxData
                ' returns.
                errors = Vm.UpdateTaxData()
                BChange = False
            End If
            Return errors
        End If
    End Function

    Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' CopyViewToVm later copies this filer id into Vm.CurrFilerId during Save.
        _payerId = filer
        ' Sets up the placeholder that Save recognises: gray "MM/DD/YYYY" text, which Save turns
        ' into an empty RMD date.
        dptDateRMD.Text = "MM/DD/YYYY"
        dptDateRMD.ForeColor = Color.Gray
        BChange = False
        Me.Enabled = True
    End Sub

    Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        ' Unlike SetNewViewModel, this loads an existing record chosen by recipient, filer and
        ' trans. It does not reset the RMD date placeholder.
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub IrsFor5498UC_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        ChangeFormColors(Me)
        ChangeControlColors(Me)
        mintCount = 0
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.Checked
        Vm.IsCorrected = chkIsCorrected.Checked
        ' The account number is stored in uppercase. Amount fields pass through CheckAmtField
        ' before being stored, while year and code fields are copied as typed.
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper()
        Vm.AmtIraContributions = CheckAmtField(txtAmtIraContributions.Text)
        Vm.AmtRollover = CheckAmtField(txtAmtRollover.Text)
        Vm.AmtRothIraConversion = CheckAmtField(txtAmtRothIraConversion.Text)
        Vm.AmtRecharacterized = CheckAmtField(txtAmtRecharacterized.Text)
        Vm.AmtFairMarket = CheckAmtField(txtAmtFairMarket.Text)
        Vm.AmtLifeInsurance = CheckAmtField(txtAmtLifeInsurance.Text)
        Vm.IsIra = chkIsIRA.Checked
        Vm.IsSep = chkIsSEP.Checked
        Vm.IsSimple = chkIsSIMPLE.Checked
        Vm.IsRothIra = chkIsRothIRA.Checked
        Vm.AmtSep = CheckAmtField(txtAmtSEP.Text)
        Vm.AmtSimple = CheckAmtField(txtAmtSIMPLE.Text)
        Vm.AmtRothIra = CheckAmtField(txtAmtRothIRA.Text)
        Vm.IsRmd = chkIsRMD.Checked
        Vm.DateRmd = dptDateRMD.Text
        Vm.AmtRmd = CheckAmtField(txtAmtRMD.Text)
        Vm.AmtPostponed = CheckAmtField(txtAmtPostponed.Text)
        Vm.YearPostponed = txtYearPostponed.Text
        Vm.CodePostponed = txtCodePostponed.Text
        Vm.AmtRepayments = CheckAmtField(txtAmtRepayments.Text)
        Vm.CodeRepayments = txtCodeRepayments.Text
        Vm.AmtAssetFairMarket = CheckAmtField(txtAmtAssetFairMarket.Text)
        Vm.CodeAsset = txtCodeAsset.Text
    End Sub


End Class
