' Provides the 1099-B entry screen as a WinForms user control over one IrsForm1099BVm instance.
' SetNewViewModel or SetViewModel loads payer and recipient data, and optionally an existing
' transaction, then fills the screen and enables it. Save copies every control into the view model
' through CopyViewToVm, clears the date placeholders, validates, and writes only when validation
' returns nothing. BChange is the shared unsaved-edit flag; load, save and delete each clear it.
' Save uses the _payerId set by the two Set methods.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents Label74 As System.Windows.Forms.Label
    Public WithEvents Label77 As System.Windows.Forms.Label
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label79 As System.Windows.Forms.Label
    Public WithEvents Label81 As System.Windows.Forms.Label
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents txtFORM8949CodeDescription As System.Windows.Forms.TextBox
    Public WithEvents cbb8949 As System.Windows.Forms.ComboBox
    Public WithEvents lblEfileMsg As System.Windows.Forms.Label
    Public WithEvents txtDateSold As TextBox
    Public WithEvents txtStateIdNo2 As TextBox
    Public WithEvents txtStateIdNo1 As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtState1 As TextBox
    Public WithEvents txtStateTaxWithheld2 As TextBox
    Public WithEvents txtStateTaxWithheld1 As TextBox
    Public WithEvents txtDateAcquired As TextBox
    Public WithEvents Label12 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label71 As Label
    Public WithEvents Label66 As Label
    Public WithEvents Label40 As Label
    Public WithEvents Label82 As Label
    Public WithEvents Label83 As Label
    Public WithEvents Label37 As Label

#Region " Properties  "
	Public Property CurrentMdiHostVm() As MdiHostVm
		Get
			Return _currMdiHostVm
		End Get
		Set(ByVal Value As MdiHostVm)
			_currMdiHostVm = Value
		End Set
	End Property
#End Region

#Region " Variables "
	''' <summary>
	''' Unsaved-edit flag read by Changes; cleared after construction, load, a successful save and
	''' Delete, and never set to True in the code shown.
	''' </summary>
	Public BChange As Boolean = False
	''' <summary>
	''' Created once with the control; the Set methods refill this same instance instead of
	''' replacing it.
	''' </summary>
	Public Vm As New IrsForm1099BVm(_currentRecipientVm)
#End Region

#Region " Public Methods  "
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		BChange = False
		' Runs after InitializeComponent because the combo box exists only once the designer code
		' has built it.
		LoadCbbData()
	End Sub

	''' <summary>
	'''   Delete tax data
	''' </summary>
	Public Sub Delete()
		'   Delete screen data
		Vm.Delete()
		ResetTaxData()
		ResetPayerAndRecipientData()
		' Leaves the control disabled so nothing can be edited until SetNewViewModel or
		' SetViewModel enables it again.
		Me.Enabled = False
		BChange = False
	End Sub
	''' <summary>
	'''   Examine if any of the fields on this screen have changed
	''' </summary>
	Public Function Changes() As Boolean
		'   Examine the "BChange" flag first to see if any edits have been made.
		If BChange Then
			Return True
		End If
		Return False
	End Function
	''' <summary>
	'''   Force all of the state entries to uppercase
	''' </summary>
	Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim objField As TextBox
		Dim strEntered As String

		objField = CType(sender, TextBox)
		strEntered = objField.Text
		' For example, "ca" becomes "CA" when focus leaves the box.
		objField.Text = UCase(strEntered)
		Return
	End Sub
	''' <summary>
	'''   Save and edit data on this screen.
	''' </summary>
	Public Function Save() As Dictionary(Of String, String)
		Dim saver As Dictionary(Of String, String)
		Dim validator1099B As New Validator1099B
		Dim validations As Dictionary(Of String, String)

		'   See if there is a valid recipient ID saved on this screen
		'	this is not a warning
		If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
			' Either a last name or a company name is enough; returning Nothing tells the caller
			' no save was attempted, which differs from a dictionary of validation errors.
			MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-B")
			Return Nothing
		End If

		'   Copy view data to Viewmodel
		CopyViewToVm()

		' CopyViewToVm has already copied the gray placeholder text, so it is blanked in both the
		' view model and the box before the validator sees it.
		If txtDateAcquired.Text = "MM/DD/YYYY" Then
			Vm.DateAcquired = ""
			txtDateAcquired.Text = ""
		End If
		If txtDateSold.Text = "MM/DD/YYYY" Then
			Vm.DateSold = ""
			txtDateSold.Text = ""
		End If
		' A non-empty result lists the problems; it is returned unsaved and BChange stays as it
		' was.
		validations = validator1099B.Valid(Vm)

		'   If validation passes, save data to database
		If validations.Count > 0 Then
			Return validations
		Else
			If validations.Count = 0 Then
				' The dictionary from UpdateTaxData becomes Save's result on success.
				saver = Vm.UpdateTaxData()
				'   Reset the changes flag to False, indicating that save is successful
				BChange = False
			End If
		End If

		Return saver
	End Function
	''' <summary>
	'''   Set a new view model
	''' </summary>
	Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
		' Payer data loads before recipient data, and ResetTaxData clears the previous record's
		' fields before FillData shows the new ones.
		Vm.RetrievePayerData(filer)
		Vm.RetrieveRecipientData(currentRecipient, filer)
		ResetTaxData()
		FillData()
		' Save recognizes this exact text as a placeholder, so it must match the string compared
		' there.
		txtDateSold.Text = "MM/DD/YYYY"
		txtDateSold.ForeColor = Color.Gray
		txtDateAcquired.Text = "MM/DD/YYYY"
		txtDateAcquired.ForeColor = Color.Gray

		_payerId = filer
		BChange = False
		Me.Enabled = True
	End Sub
	''' <summary>
	'''   Set a new view model
	''' </summary>
	Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
		Vm.RetrievePayerData(filer)
		' Loads the stored transaction named by trans; FillTaxData then shows it, so no date
		' placeholder is set here.
		Vm.RetrieveTaxData(currentRecipient, filer, trans)
		ResetTaxData()
		FillData()
		FillTaxData()

		_payerId = filer
		BChange = False
		Me.Enabled = True
	End Sub
#End Region
	''' <summary>
	'''   Do the initial set up of this screen
	''' </summary>
	Private Sub IrsFor1099BUC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Utilities.View.WinForms.Style.ChangeFormColors(Me)
		Utilities.View.WinForms.Style.ChangeControlColors(Me)
		mintCount = 0
		BChange = False
		Call SetEventHandlers()

		' Shows the tax year taken from BaseVm.
		lblFormYear.Text = BaseVm.SoftwareTaxYear
	End Sub
	''' <summary>
	'''   Copy view data to Viewmodel
	''' </summary>
	Private Sub CopyViewToVm()
		Vm.CurrFilerId = _payerId
		' CBool of CheckState gives False only for Unchecked (0); Checked and Indeterminate both
		' give True.
		Vm.IsCorrected = CBool(chkIsCorrected.CheckState)
		' Index 0 is treated like no selection (-1), so both store an empty code.
		If cbb8949.SelectedIndex < 1 Then
			Vm.Form8949Code = String.Empty
		Else
			Vm.Form8949Code = cbb8949.SelectedValue.ToString
		End If
		Vm.IsVoid = CBool(chkIsVoid.CheckState)
		Vm.AccountNumber = txtAccountNumber.Text.ToUpper()
		Vm.PropertyDescription = txtPropertyDescription.Text
		Vm.Form8949CodeDescription = txtFORM8949CodeDescription.Text
		Vm.Cusip = txtCUSIP.Text
		'	BUC
		Vm.DateAcquired = txtDateAcquired.Text
		Vm.DateSold = txtDateSold.Text
		Vm.AmtProceeds = ValidationList.CheckAmtField(txtAmtProceeds.Text)
		' Parenthesized negatives become signed: "(125.50)" loses ")" to give "(125.50", then "("
		' becomes "-" to give "-125.50". The order of the two replacements matters only in that
		' both must run.
		Vm.AmtProceeds = Replace(Vm.AmtProceeds, ")", "")
		Vm.AmtProceeds = Replace(Vm.AmtProceeds, "(", "-")
		Vm.AmtCost = ValidationList.CheckAmtField(txtAmtCost.Text)
		Vm.AmtCost = Replace(Vm.AmtCost, ")", "")
		Vm.AmtCost = Replace(Vm.AmtCost, "(", "-")
		'	END BUC
		Vm.AmtMarketDiscount = ValidationList.CheckAmtField(txtAmtMarketDiscount.Text)
		Vm.AmtWashSales = ValidationList.CheckAmtField(txtAmtWashSales.Text)
		Vm.AmtFederalTax = ValidationList.CheckAmtField(txtAmtFederalTax.Text)

		Vm.AmtCurrentClosedContract = ValidationList.CheckAmtField(txtAmtCurrentClosedContract.Text)
		Vm.AmtCurrentClosedContract = Replace(Vm.AmtCurrentClosedContract, ")", "")
		Vm.AmtCurrentClosedContract = Replace(Vm.AmtCurrentClosedContract, "(", "-")
		Vm.AmtPriorOpenContract = ValidationList.CheckAmtField(txtAmtPriorOpenContract.Text)

		Vm.AmtPriorOpenContract = Replace(Vm.AmtPriorOpenContract, ")", "")
		Vm.AmtPriorOpenContract = Replace(Vm.AmtPriorOpenContract, "(", "-")
		Vm.AmtCurrentOpenContract = ValidationList.CheckAmtField(txtAmtCurrentOpenContract.Text)
		Vm.AmtCurrentOpenContract = Replace(Vm.AmtCurrentOpenContract, ")", "")
		Vm.AmtCurrentOpenContract = Replace(Vm.AmtCurrentOpenContract, "(", "-")
		' This amount skips CheckAmtField and keeps the raw text apart from the parenthesis
		' conversion.
		Vm.AmtAggregateProfit = txtAmtAggregateProfit.Text
		Vm.AmtAggregateProfit = Replace(Vm.AmtAggregateProfit, ")", "")
		Vm.AmtAggregateProfit = Replace(Vm.AmtAggregateProfit, "(", "-")
		Vm.AmtBartering = ValidationList.CheckAmtField(txtAmtBartering.Text)
		Vm.State1 = txtState1.Text
		Vm.State2 = txtState2.Text
		Vm.StateIdNo1 = txtStateIdNo1.Text
		Vm.StateIdNo2 = txtStateIdNo2.Text
		Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
		Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
		' CStr of a CheckState enum gives its number as text: "0" unchecked, "1" checked, "2"
		' indeterminate.
		Vm.IsSecondTaxIdNoted = CStr(chkIsSecondTaxIdNoted.CheckState)
		Vm.IsIrsReported = CStr(chkIsIrsReported.CheckState)

		'BUC
		Vm.IsLongTerm = CStr(chkIsLongTerm.CheckState)
		Vm.IsOrdinary = CStr(chkIsOrdinary.CheckState)
		Vm.IsShortTerm = CStr(chkIsShortTerm.CheckState)
		Vm.IsNoncovered = CStr(chkIsNoncovered.CheckState)
		Vm.IsLossNotAllowed = CStr(chkIsLossNotAllowed.CheckState)
		Vm.IsGrossProceeds = CStr(chkIsGrossProceeds.CheckState)
		Vm.IsNetProceeds = CStr(chkIsNetProceeds.CheckState)
		Vm.IsCollectibles = CStr(chkIsCollectibles.CheckState)
		Vm.IsQof = CStr(chkIsQOF.CheckState)
		Vm.IsFatca = CStr(chkIsFATCA.CheckState)

	End Sub

End Class
