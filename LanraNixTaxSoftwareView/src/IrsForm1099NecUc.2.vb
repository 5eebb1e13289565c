' Edits one 1099-NEC record in Vm. SetNewViewModel or SetViewModel loads payer, recipient and
' possibly existing tax data into Vm and fills the form. Save copies the form back into Vm,
' validates it and stores it. Delete removes the record and disables the control. BChange is the
' shared dirty flag, cleared after each load, successful save and delete. Save depends on
' _payerId, which only the two load methods set, so a load must come first.
Imports System.Collections.Generic

Partial Public Class IrsForm1099NecUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label46 As Label
    Public WithEvents Label24_12 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label39 As Label
    Public WithEvents Label38 As Label
    Public WithEvents Label24_9 As Label
    Public WithEvents Label24_11 As Label
    Public WithEvents Label48 As Label
    Public WithEvents Label52 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label33 As Label
    Public WithEvents Label24_8 As Label
    Public WithEvents Label35 As Label
    Public WithEvents Label49 As Label
    Public WithEvents Label24_14 As Label
    Public WithEvents Label24_13 As Label
    Public WithEvents Label50 As Label
    Public WithEvents Label53 As Label
    Public WithEvents chkIsSsnRecipient As CheckBox
    Public WithEvents txtFilerEntityName2 As TextBox
    Public WithEvents txtFilerEntityName1 As TextBox
    Public WithEvents txtFederalTaxWithheld As TextBox
    Public WithEvents txtAccountNumber As TextBox
    Public WithEvents Label43 As Label
    Public WithEvents Label44 As Label
    Public WithEvents txtNonEmployeeCompensation As TextBox
    Public WithEvents Label58 As Label
    Public WithEvents pnlFilingDirect As Panel
    Public WithEvents Label19 As Label

    ''' <summary>
    ''' Dirty flag reported by Changes; cleared after loads, successful saves and deletes.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Built during construction from whatever _currentRecipientVm holds at that moment, before the
    ''' constructor body and InitializeComponent run.
    ''' </summary>
    Public Vm As New ViewModel.IrsForm1099NecVm(_currentRecipientVm)

    Public Property CurrentMdiHostVm() As ViewModel.MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As ViewModel.MdiHostVm)
            _currMdiHostVm = value

        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only for text boxes attached with AddHandler.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, TextBox)
            .Text = UCase(.Text)
        End With
    End Sub


    ''' <summary>
    ''' The record is deleted through Vm before the fields are cleared. The control then stays
    ''' disabled until a load method enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        Return If(BChange, True, False)
    End Function

    ''' <summary>
    ''' Returns Nothing when neither a last name nor a company name is present. Returns the
    ''' validator's error dictionary when validation fails, leaving BChange unchanged. Otherwise
    ''' returns the result of UpdateTaxData. Callers must check for Nothing before using Count.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-NEC")
            BChange = False
            Return Nothing
        End If

        CopyViewToVm()

        Dim myDict As Dictionary(Of String, String)
        Dim myValidator As New ViewModel.Validator1099Nec

        myDict = myValidator.Valid(Vm)
        If myDict.Count > 0 Then
            Return myDict
        End If
        If myDict.Count = 0 Then
            myDict = Vm.UpdateTaxData()
            ' CopyViewToVm reads this label back into Vm.TransId, so later saves carry the id that
            ' UpdateTaxData produced.
            lblClientId.Text = Vm.TransId
            BChange = False
        End If

        Return myDict

    End Function

    ''' <summary>
    ''' Used for a new record: it loads recipient data instead of tax data and skips FillTaxData, so
    ''' the tax fields stay as ResetTaxData left them.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the existing transaction trans, then fills both the recipient and the tax fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        ' CheckState converts to Boolean by being nonzero, so Indeterminate counts as checked, the
        ' same as Checked.
        Vm.IsCorrected = If(chkIsCorrected.CheckState, True, False)
        Vm.IsFatcaFilingRequirement = If(chkIsFatcaFilingRequirement.CheckState, True, False)
        Vm.IsSecondTaxIdNotice = If(chkIsSecondTaxIdNotice.CheckState, True, False)
        Vm.TransId = lblClientId.Text

        ' An empty label keeps the RecipientId that was already loaded into Vm.
        If Not String.IsNullOrEmpty(lbId.Text) Then
            Vm.RecipientId = lbId.Text
        End If

        Vm.AccountNumber = txtAccountNumber.Text.ToUpper

        ' Amount text is passed through CheckAmtField before being stored, both here and for the
        ' state amounts below.
        Vm.FederalTaxWithheld = ViewModel.ValidationList.CheckAmtField(txtFederalTaxWithheld.Text)
        Vm.NonEmployeeCompensation = ViewModel.ValidationList.CheckAmtField(txtNonEmployeeCompensation.Text)
        Vm.StateCode1 = txtStateCode1.Text
        Vm.StateCode2 = txtStateCode2.Text
        Vm.StateId1 = txtStateId1.Text
        Vm.StateId2 = txtStateId2.Text
        Vm.StateIncome1 = ViewModel.ValidationList.CheckAmtField(txtStateIncome1.Text)
        Vm.StateIncome2 = ViewModel.ValidationList.CheckAmtField(txtStateIncome2.Text)
        Vm.StateTaxWithheld1 = ViewModel.ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ViewModel.ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)

    End Sub
End Class
