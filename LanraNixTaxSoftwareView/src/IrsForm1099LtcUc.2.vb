' A Windows Forms user control for viewing and editing one 1099-LTC form for a chosen payer and
' recipient, working through the view model held in Vm. SetNewViewModel starts a blank form and
' SetViewModel loads a stored transaction. Each pulls data into Vm, resets the tax controls and
' refills the controls from Vm. Save copies the controls back into Vm, validates and then
' persists, while Delete clears both Vm and the screen. BChange records unsaved edits: it is
' cleared after every load, save or delete, and Changes reports it.
#Region "Imports"

Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

#End Region

Partial Public Class IrsForm1099LtcUc
    Inherits System.Windows.Forms.UserControl

#Region "Controls"

    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents txtRecipientAddressLine1 As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientAddressLine2 As System.Windows.Forms.TextBox
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents txtRecipientAddressCityStateZip As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameSuffix As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtRecipientNameFirst As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameLast As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameMiddleInitial As System.Windows.Forms.TextBox
    Public WithEvents txtInsuredAddress1 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents txtInsuredCity As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents txtInsuredZip As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents chkIsQualifiedContract As System.Windows.Forms.CheckBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents txtInsuredProvince As System.Windows.Forms.TextBox
    Public WithEvents cboInsuredState As System.Windows.Forms.ComboBox

#End Region

#Region "Private Variables"

#End Region

#Region "Public Variables"

    ''' <summary>
    ''' Set to False by the constructor, the Load handler, both view-model setup methods, Delete and
    ''' a save that passes validation, so Changes only reports edits made after one of these.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' The instance variable of the IrsForm1099LTCVm view model class
    ''' </summary>
    Public Vm As New IrsForm1099LtcVm(_currentRecipientVm)

#End Region

#Region "Windows Controls"

    ''' <summary>
    ''' Get/Set for _currMdiHostVm
    ''' </summary>
    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

#End Region

#Region "Constructors/Destructors"

    ''' <summary>
    ''' Initializes a new instance of the LanraNix.TaxSoftware.View.IrsForm1099LtcUc class.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        BChange = False
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Order matters: the stored record is deleted first and the controls are cleared next. The
    ''' control is then disabled, so nothing can be typed until SetNewViewModel or SetViewModel
    ''' enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then
            Changes = True
        Else
            Changes = False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when neither a recipient last name nor a company name is present. Returns
    ''' the validator's dictionary when it holds any entries, and otherwise returns the dictionary
    ''' from UpdateTaxData.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-LTC")
            Return Nothing
        Else
            CopyViewToVm()

            Dim validator = New Validator1099Ltc()
            ' This must follow CopyViewToVm, which copies the date box text verbatim, so an
            ' untouched placeholder would otherwise reach the validator as a date.
            If DtpCertified.Text = "MM/DD/YYYY" Then
                Vm.DateCertified = ""
            End If
            Dim results = validator.Valid(Vm)

            If results.Count > 0 Then
                Return results
            Else
                If results.Count = 0 Then
                    ' This is reached only with zero validation results. Only here is the data
                    ' written and BChange cleared, so a failed save leaves the edits counted as
                    ' pending.
                    results = Vm.UpdateTaxData()
                    BChange = False
                End If
            End If

            Return results
        End If
    End Function

    ''' <summary>
    ''' Used for a form that has no stored tax data yet. It loads only recipient data, so
    ''' FillTaxData is not called and the certification date shows the grey placeholder that Save
    ''' treats as empty.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()

        FillData()


        ' Kept so that CopyViewToVm can write it into Vm.CurrFilerId when saving.
        _payerId = filer

        DtpCertified.Text = "MM/DD/YYYY"
        DtpCertified.ForeColor = Color.Gray

        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps two checkbox pairs mutually exclusive: per diem versus reimbursed, and chronically
    ''' versus terminally. Only checking a box acts; unchecking changes nothing. For example,
    ''' checking chkIsPerDiem while chkIsReimbursed is checked unchecks chkIsReimbursed. The sender
    ''' is matched by its Name string, so renaming these controls silently stops the behaviour.
    ''' </summary>
    Private Sub CheckBox3And5_Checked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim chkBox As CheckBox = CType(sender, CheckBox)
        If chkBox.Checked = True Then
            If (chkBox.Name = "chkIsPerDiem") And (chkIsReimbursed.Checked) Then
                chkIsReimbursed.Checked = False
            End If

            If (chkBox.Name = "chkIsReimbursed") And (chkIsPerDiem.Checked) Then
                chkIsPerDiem.Checked = False
            End If

            If (chkBox.Name = "chkIsChronically") And (chkIsTerminally.Checked) Then
                chkIsTerminally.Checked = False
            End If

            If (chkBox.Name = "chkIsTerminally") And (chkIsChronically.Checked) Then
                chkIsChronically.Checked = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads an existing transaction identified by trans, then fills both the payer and recipient
    ''' controls and the tax controls from the retrieved data.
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

#End Region

    ''' <summary>
    ''' Applies the shared colour styling, resets the counters and then wires the event handlers
    ''' through SetEventHandlers.
    ''' </summary>
    Private Sub IrsFor1099INTUC_Load(eventSender As Object, eventArgs As EventArgs) Handles Me.Load
        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        mintCount = 0
        BChange = False
        SetEventHandlers()
    End Sub

    ''' <summary>
    ''' CheckState values are assigned directly and amount text is passed through
    ''' ValidationList.CheckAmtField. The account number is upper-cased. City, province and postal
    ''' code are trimmed, but the TIN, name and address are not.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState

        Vm.AccountNumber = txtAccountNumber.Text.ToUpper()

        Vm.IsQualifiedContract = chkIsQualifiedContract.CheckState
        Vm.AmtGrossBenefits = ValidationList.CheckAmtField(txtAmtGrossBenefits.Text)
        Vm.AmtDeathBenefits = ValidationList.CheckAmtField(txtAmtDeathBenefits.Text)
        Vm.IsPerDiem = chkIsPerDiem.CheckState
        Vm.IsReimbursed = chkIsReimbursed.CheckState

        Vm.InsuredTaxId = txtInsuredTaxId.Text
        Vm.InsuredName1 = txtInsuredName1.Text
        Vm.InsuredAddress1 = txtInsuredAddress1.Text
        Vm.InsuredCity = txtInsuredCity.Text.Trim()
        Vm.InsuredProvince = txtInsuredProvince.Text.Trim()
        Vm.InsuredPostal = txtInsuredZip.Text.Trim()

        Vm.IsChronically = chkIsChronically.CheckState
        Vm.IsTerminally = chkIsTerminally.CheckState
        Vm.DateCertified = DtpCertified.Text

        ' InsuredState and InsuredZip are always emptied, because the zip box feeds InsuredPostal
        ' and the state combo box is never read here.
        Vm.InsuredState = String.Empty
        Vm.InsuredZip = String.Empty
    End Sub

    Private Sub txtTaxId_Leave(sender As Object, e As EventArgs) Handles txtInsuredTaxId.Leave
        ' The formatted text replaces what was typed even when it is then rejected, and the
        ' message box only informs the user without clearing the field.
        txtInsuredTaxId.Text = StringUtil.GetFormattedTaxId(txtInsuredTaxId.Text, True)
        ' An 11-character result is the dashed nine-digit form XXX-XX-XXXX (3 + 1 + 2 + 1 + 4
        ' characters). Any other length skips the validity check entirely.
        If txtInsuredTaxId.Text.Length = 11 Then
            If Not ValidationTaxId.IsValidTaxId(txtInsuredTaxId.Text, True, False) Then
                MsgBox("Please enter a valid TIN." & vbCrLf &
                       "-TIN could not be:" & vbCrLf &
                       "*First 3-digit: 666. " & vbCrLf &
                       "*000-XX-XXXX, XXX-00-XXXX, XXX-XX-0000." & vbCrLf &
                       "*123-45-6789, 219-09-9999, 078-05-1120." & vbCrLf &
                       "*111-11-1111, 222-22-2222, 333-33-3333, etc.", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

End Class
