' Edits one Form 1098 record by moving data between the form's text boxes and check boxes and an
' IrsForm1098Vm. SetNewViewModel and SetViewModel load payer and recipient data into the view
' model, clear the tax fields and fill the form. Save copies the form back into the view model,
' validates it, and then writes it through UpdateTaxData. BChange tracks unsaved edits and is
' cleared after each load, a delete and a successful save.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents txtRecipientNameLast As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Public WithEvents txtRecipientAddressLine1 As TextBox
    Public WithEvents txtRecipientAddressLine2 As TextBox
    Public WithEvents Label56 As Label
    Public WithEvents txtRecipientAddressCityStateZip As TextBox
    Public WithEvents Label41 As Label
    Public WithEvents lblClientId As TextBox
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents lblEfileMsg As Label
    Public WithEvents dtpOrigination As TextBox
    Public WithEvents txtPropetyDescription4 As TextBox
    Public WithEvents txtPropetyDescription3 As TextBox
    Public WithEvents txtPropetyDescription2 As TextBox
    Public WithEvents txtPropetyDescription1 As TextBox
    Public WithEvents Label25 As Label
    Public WithEvents dtpAcquisition As TextBox
    Public WithEvents Label5 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label39 As Label
    Public WithEvents Label24_5 As Label
    Public WithEvents txtOutStandingMor As TextBox
    Public WithEvents Label28 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label37 As Label
    Public WithEvents Label19 As Label

#Region "Private member"
#End Region
    ''' <summary>
    ''' Changes reports this flag. It is reset to False on construction, on load, on delete and
    ''' after a successful save.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so the view model is built from
    ''' _currentRecipientVm before InitializeComponent runs.
    ''' </summary>
    Public Vm As New IrsForm1098Vm(_currentRecipientVm)
    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub

    ''' <summary>
    ''' Leaves the control disabled until SetNewViewModel or SetViewModel enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        ' Same as returning BChange.
        Return If(BChange = True, True, False)
    End Function

#Region "Save"
    ''' <summary>
    ''' Returns Nothing if there is no recipient, the validator's messages if any check fails, and
    ''' otherwise the result of UpdateTaxData. BChange is cleared only in that last case.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1098")
            Return Nothing
        End If
        CopyViewToVm()
        Dim validator As Validator1098 = New Validator1098()
        ' CopyViewToVm has already copied the gray "MM/DD/YYYY" hint into the view model. Blanking
        ' it here makes validation see an empty date instead of the hint text, so this must come
        ' after the copy.
        If dtpOrigination.Text = "MM/DD/YYYY" Then
            Vm.Origination = ""
        End If
        If dtpAcquisition.Text = "MM/DD/YYYY" Then
            Vm.Acquisition = ""
        End If
        Dim myList = validator.Valid(Vm)
        If myList.Count > 0 Then
            Return myList
        End If
        ' Execution reaches this point only when the list is empty, so this condition is always
        ' true.
        If myList.Count = 0 Then
            myList = Vm.UpdateTaxData()
            ' Once saved, set "bchange" to false.  This 
            ' variable is interrogated prior to moving off
            ' a form.  If set to true, a dialog pops up
            ' to prompt the user to save data.  If false,
            ' no dialog and  no prompt to save data.
            BChange = False
        End If
        Return myList
    End Function
#End Region

#Region "Set Payer and recipient"
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        'Receive objects from MdiHost
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()
        ' CopyViewToVm later copies this into Vm.CurrFilerId.
        _payerId = filer
        FillData()

        ' Shows a gray placeholder hint in the date box. Save treats this text as an empty date.
        dtpOrigination.Text = "MM/DD/YYYY"
        dtpOrigination.ForeColor = Color.Gray

        dtpAcquisition.Text = "MM/DD/YYYY"
        dtpAcquisition.ForeColor = Color.Gray

        BChange = False
        Enabled = True
    End Sub

#End Region

#Region "Update payer and recipient address"
    ''' <summary>
    ''' Unlike SetNewViewModel, this also calls RetrieveTaxData with the trans value and
    ''' FillTaxData. It does not reset the date boxes to the placeholder.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        'Receive objects from MdiHost
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        ResetTaxData()
        FillData()

        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub
#End Region


    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsCorrected = chkIsCorrected.Checked
        Vm.HasSameAddress = chkHasSameAddress.Checked
        ' Amount fields go through ValidationList.CheckAmtField, while OutStandingMor is copied as
        ' raw text.
        Vm.Mortage = ValidationList.CheckAmtField(txtMortage.Text)
        Vm.OutStandingMor = txtOutStandingMor.Text
        ' CheckState converts to 0 for Unchecked, 1 for Checked and 2 for Indeterminate.
        Vm.IsVoid = CUInt(chkIsVoid.CheckState)
        Vm.Origination = dtpOrigination.Text
        Vm.RefundOverpaid = ValidationList.CheckAmtField(txtRefundOverpaid.Text)
        ' The account number is stored in upper case whatever case was typed.
        Vm.AccountNumber = txtAccontNum.Text.ToUpper()
        Vm.MortgageIns = ValidationList.CheckAmtField(txtMortgageIns.Text)
        Vm.PointPaid = ValidationList.CheckAmtField(txtPointPaid.Text)
        Vm.PropetyDescription1 = txtPropetyDescription1.Text
        Vm.PropetyDescription2 = txtPropetyDescription2.Text
        Vm.PropetyDescription3 = txtPropetyDescription3.Text
        Vm.PropetyDescription4 = txtPropetyDescription4.Text
        Vm.MortgagedNum = txtMortgagedNum.Text
        Vm.Other1 = txtOther1.Text
        Vm.Other2 = txtOther2.Text
        Vm.Acquisition = dtpAcquisition.Text
    End Sub


    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

End Class
