Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents lblEfileMsg As System.Windows.Forms.Label
    Public WithEvents txtStateTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents txtState2 As System.Windows.Forms.TextBox
    Public WithEvents txtState1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIdNo2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIdNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateDistribution2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateDistribution1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocal2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocal1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalDistribution2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalDistribution1 As System.Windows.Forms.TextBox
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents dtpPaymentDate As System.Windows.Forms.TextBox
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label

    Public BChange As Boolean = False
    ''' <summary>
    ''' Our reference to the ViewModel for 1099-R
    ''' </summary>
    ''' <remarks></remarks>
    Public Vm As ViewModel.IrsForm1099Rvm = New ViewModel.IrsForm1099Rvm(_currentRecipientVm)

#Region "Public Methods"
    ''' <summary>
    ''' The current MDI host (single instance manager for this) 
    ''' </summary>
    ''' <value>Mdi Host ViewModel</value>
    ''' <returns>Mdi Host ViewModel</returns>
    ''' <remarks></remarks>
    Public Property CurrentMdiHostVm() As ViewModel.MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As ViewModel.MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Our Constructor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' When asked to delete this form, call the Delete method on our ViewModel,
    ''' and load a new blank ViewModel.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Delete()
        'Change from TRA-719(Not required to delete payer or recipient)
        Vm.Delete()
        ' The tax fields and the payer and recipient fields are cleared before the control is
        ' disabled. It stays disabled until SetNewViewModel or SetViewModel enables it again.
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    ''' <summary>
    ''' This is called from Main, to figure out if this control saved during its exit process
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Changes() As Boolean
        ' True means the screen has changed since the last load, save, delete or view-model
        ' switch.
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The current filer has been selected, so we create
    ''' a new viewmodel for this Form type
    ''' </summary>
    ''' <remarks>Master Form:</remarks>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        ' Payer and recipient data are loaded into the Vm before the controls are reset and
        ' refilled, so FillData sees the new selection.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' Save copies this into Vm.CurrFilerId. It stays 0 if neither SetNewViewModel nor
        ' SetViewModel has run.
        _payerId = filer
        ' Save treats this exact text as "no date entered", so any change here must match the
        ' check in Save.
        dtpPaymentDate.Text = "MM/DD/YYYY"
        dtpPaymentDate.ForeColor = System.Drawing.Color.Gray
        ' Cleared after the controls are filled, so a freshly loaded screen reports no changes.
        BChange = False
        Me.Enabled = True


    End Sub

    ''' <summary>
    ''' If the payer/filer requested already has a record
    ''' for this form, retrieve the ViewModel and show the 
    ''' record.
    ''' </summary>
    ''' <param name="currentRecipient"></param>
    ''' <param name="filer"></param>
    ''' <param name="trans"></param>
    ''' <remarks> Transmission Form:listview will Call</remarks>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        ' Tax data is filled after the payer and recipient data. Unlike a new return, the date
        ' placeholder is not set here.
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Set all defaults here.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub IrsFor1099RUC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        modTitleFlash.mintCount = 0  'When change the color need to stop the flashing
        BChange = False

        ' Tell vb.net to fire changed events when each control changes.
        SetEventHandlers()
        lblFormYear.Text = CStr(ViewModel.BaseVm.SoftwareTaxYear)   ' All forms for all users have the same year.
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Copy all data from the view controls to the
    ''' instance of our ViewModel.
    ''' 
    ''' This happens in preparation of sending back
    ''' to the database.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CopyViewToVm()
        ' The filer id comes from the last SetNewViewModel or SetViewModel call, not from any
        ' control.
        Vm.CurrFilerId = _payerId

        ' Copy info ...
        Vm.IsCorrected = (chkIsCorrected.CheckState <> 0)
        ' Amount boxes go through CheckAmtField. The percentage, Roth year, state, local and id
        ' boxes below are copied as raw text and are checked only by the validator.
        Vm.AmtGrossDistribution = ValidationList.CheckAmtField(txtAmtGrossDistribution.Text)
        Vm.AmtTaxable = ValidationList.CheckAmtField(txtAmtTaxable.Text)
        Vm.AmtCapitalGain = ValidationList.CheckAmtField(txtAmtCapitalGain.Text)
        Vm.AmtFederalTax = ValidationList.CheckAmtField(txtAmtFederalTax.Text)
        Vm.AmtInsurance = ValidationList.CheckAmtField(txtAmtInsurance.Text)
        Vm.AmtSecurities = ValidationList.CheckAmtField(txtAmtSecurities.Text)

        ' The distribution code is stored in upper case whatever the user typed.
        Vm.DistributionCode = UCase(txtDistributionCode.Text)
        Vm.AmtOther = ValidationList.CheckAmtField(txtAmtOther.Text)
        Vm.PercentOther = txtPercentOther.Text
        Vm.YourPercentage = txtYourPercentage.Text
        Vm.AmtToIrr = ValidationList.CheckAmtField(txtAmtToIRR.Text)
        Vm.AmtTotalContribution = ValidationList.CheckAmtField(txtAmtTotalContribution.Text)
        Vm.FirstYearOfRoth = txtFirstYearOfRoth.Text
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
        Vm.StateIdNo1 = txtStateIdNo1.Text

        Vm.StateIdNo2 = txtStateIdNo2.Text
        Vm.StateDistribution1 = ValidationList.CheckAmtField(txtStateDistribution1.Text)
        Vm.StateDistribution2 = ValidationList.CheckAmtField(txtStateDistribution2.Text)
        Vm.LocalTaxWithheld1 = ValidationList.CheckAmtField(txtLocalTaxWithheld1.Text)
        Vm.LocalTaxWithheld2 = ValidationList.CheckAmtField(txtLocalTaxWithheld2.Text)
        Vm.LocalDistribution1 = ValidationList.CheckAmtField(txtLocalDistribution1.Text)
        Vm.LocalDistribution2 = ValidationList.CheckAmtField(txtLocalDistribution2.Text)
        Vm.Local1 = txtLocal1.Text
        Vm.Local2 = txtLocal2.Text
        Vm.State1 = txtState1.Text
        Vm.State2 = txtState2.Text
        ' The account number is also stored in upper case.
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper
        Vm.IsNotDetermined = chkIsNotDetermined.Checked

        Vm.IsTotalDistribution = chkIsTotalDistribution.Checked

        Vm.IsIraSepSimple = chkIsIRASEPSIMPLE.Checked

        Vm.IsFatca = chkIsFATCA.Checked

        Vm.IsVoid = chkIsVoid.Checked

        ' This may still be the "MM/DD/YYYY" placeholder, which Save replaces with an empty string
        ' before validating.
        Vm.PaymentDate = dtpPaymentDate.Text

    End Sub

#End Region

    ''' <summary>
    ''' Save button has been hit, give our ViewModel to the validator.
    ''' If no errors are returned, allow the user to save back to database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Call from frmMain</remarks>
    Public Function Save() As Dictionary(Of String, String)
        Dim returnVal As Dictionary(Of String, String)
        Dim valid As ViewModel.Validator1099R
        ' Only blocks when both the last name and the company name are empty, so either one is
        ' enough to count as a chosen recipient. It returns Nothing rather than an empty
        ' dictionary, so callers must tell "no recipient" apart from "saved with no errors".
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-R")
            Return Nothing
        End If
        ' This must run before the placeholder check below, because it copies the raw date text,
        ' placeholder included, into the Vm. The check then overwrites that value.
        CopyViewToVm() 'moved this to the top

        valid = New ViewModel.Validator1099R
        ' This is the exact placeholder text set in SetNewViewModel. It is cleared in both the Vm
        ' and the textbox, so after a failed validation the box shows empty rather than the
        ' placeholder.
        If dtpPaymentDate.Text = "MM/DD/YYYY" Then
            Vm.PaymentDate = ""
            dtpPaymentDate.Text = ""
        End If
        ' The Count checks below assume Valid always returns a dictionary, never Nothing.
        returnVal = valid.Valid(Vm) ' stores the error in dictionary

        ' Validation errors return before UpdateTaxData, so nothing is stored and BChange stays as
        ' it was.
        If returnVal.Count > 0 Then
            'If validation is showing errors, no need to modify Vm
            Return returnVal
        Else
            'return value count==0 -> Vaildation is success
            If returnVal.Count = 0 Then
                'Vm will save the database
                returnVal = Vm.UpdateTaxData()
                ' The change flag is cleared only after an attempted store, so Changes keeps
                ' reporting unsaved edits whenever validation fails.
                BChange = False
            End If

            ' This holds whatever UpdateTaxData returned, which is not necessarily empty.
            Return returnVal
        End If

    End Function

End Class
