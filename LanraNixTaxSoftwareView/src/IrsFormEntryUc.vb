Imports System.Globalization
Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms.Style

''' <summary>
''' A recipient tax form screen built from the list of its boxes: corrected and void, the payer and
''' the recipient, then each box of the form beside its caption, laid out through IrsFormLayout.
''' The form's view model saves, reads back, corrects, voids and deletes it; DataList calls the
''' public members below. fields lists the boxes as "Property=Caption;...": a Boolean property
''' gets a check box named chk and the property, any other a text box named txt and the property.
''' The column the view model maps to the property gives the box its kind: amounts take digits and
''' are formatted on leaving, counts take digits.
''' </summary>
Public Class IrsFormEntryUc(Of TVm As BaseIrsFormVm)
    Inherits UserControl

    Public BChange As Boolean = False
    Public ReadOnly Vm As TVm

    Friend WithEvents chkIsCorrected As CheckBox
    Friend WithEvents chkIsVoid As CheckBox
    Public WithEvents lblInstruction As Label
    Public WithEvents lblFormYear As Label
    Public WithEvents txtFilerName As TextBox
    Public WithEvents txtFilerAddressLine1 As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    Public WithEvents txtTaxpayerNo As TextBox
    Public WithEvents txtFederalNum As TextBox
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Public WithEvents txtRecipientNameLast As TextBox
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents txtRecipientAddressLine1 As TextBox
    Public WithEvents txtRecipientAddressLine2 As TextBox
    Public WithEvents txtRecipientAddressCityStateZip As TextBox

    Private ReadOnly _title As String
    Private ReadOnly _instruction As String
    ''' <summary>The box of each view-model property, in the form's order.</summary>
    Private ReadOnly _boxes As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
    Private _currMdiHostVm As MdiHostVm
    Private _payerId As Integer

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>title names the form in messages; instruction is the file under Vm.StrFolder.</summary>
    Protected Sub New(vm As TVm, title As String, instruction As String, fields As String)
        Me.Vm = vm
        _title = title
        _instruction = instruction
        InitializeComponent(fields)
        BChange = False
    End Sub

    Private Sub InitializeComponent(fields As String)
        SuspendLayout()
        Dim layout As New IrsFormLayout(Me)
        chkIsCorrected = layout.Add(New CheckBox, NameOf(chkIsCorrected), "Corrected")
        chkIsVoid = layout.Add(New CheckBox, NameOf(chkIsVoid), "Void")
        lblInstruction = layout.AddText(New Label, NameOf(lblInstruction), "Official " & _title & " IRS Instructions")
        lblFormYear = layout.Add(New Label, NameOf(lblFormYear), "Form Year")
        txtFilerName = Shown(layout, NameOf(txtFilerName), "Payer's name")
        txtTaxpayerNo = Shown(layout, NameOf(txtTaxpayerNo), "Payer's TIN")
        txtFilerAddressLine1 = Shown(layout, NameOf(txtFilerAddressLine1), "Payer's street address")
        txtFilerAddressLine2 = Shown(layout, NameOf(txtFilerAddressLine2), "Payer's street address line 2")
        txtFilerAddressCityStateZip = Shown(layout, NameOf(txtFilerAddressCityStateZip), "Payer's city, state and ZIP")
        txtFilerPhone = Shown(layout, NameOf(txtFilerPhone), "Payer's telephone")
        txtFederalNum = Shown(layout, NameOf(txtFederalNum), "Recipient's TIN")
        txtCompanyName = Shown(layout, NameOf(txtCompanyName), "Recipient's company name")
        txtRecipientNameFirst = Shown(layout, NameOf(txtRecipientNameFirst), "Recipient's first name")
        txtRecipientNameMiddleInitial = Shown(layout, NameOf(txtRecipientNameMiddleInitial), "Recipient's middle initial")
        txtRecipientNameLast = Shown(layout, NameOf(txtRecipientNameLast), "Recipient's last name")
        txtRecipientNameSuffix = Shown(layout, NameOf(txtRecipientNameSuffix), "Recipient's name suffix")
        txtRecipientAddressLine1 = Shown(layout, NameOf(txtRecipientAddressLine1), "Recipient's street address")
        txtRecipientAddressLine2 = Shown(layout, NameOf(txtRecipientAddressLine2), "Recipient's street address line 2")
        txtRecipientAddressCityStateZip = Shown(layout, NameOf(txtRecipientAddressCityStateZip), "Recipient's city, state and ZIP")
        For Each field In fields.Split(";"c).Where(Function(f) f.Trim() <> String.Empty)
            Dim parts = field.Split("="c)
            Dim name = parts(0).Trim()
            Dim caption = parts(1).Trim()
            If PropertyOf(name).PropertyType Is GetType(Boolean) Then
                Dim box = layout.Add(New CheckBox, "chk" & name, caption)
                AddHandler box.CheckedChanged, AddressOf CheckBox_CheckedChanged
                _boxes(name) = box
            Else
                Dim box = layout.Add(New TextBox, "txt" & name, caption)
                AddHandler box.TextChanged, AddressOf TextBox_TextChanged
                If IsAmount(name) Then
                    AddHandler box.KeyPress, AddressOf AmtBox_KeyPress
                    AddHandler box.Leave, AddressOf AmtBox_Leave
                ElseIf IsCount(name) Then
                    AddHandler box.KeyPress, AddressOf NumberBox_KeyPress
                End If
                _boxes(name) = box
            End If
        Next
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        ResumeLayout(False)
    End Sub

    ''' <summary>The payer and recipient are shown, not typed: they come from Manage Payers &amp; Recipients.</summary>
    Private Shared Function Shown(layout As IrsFormLayout, name As String, caption As String) As TextBox
        Return layout.Add(New TextBox With {.ReadOnly = True, .TabStop = False}, name, caption)
    End Function

    Private Function PropertyOf(name As String) As PropertyInfo
        Return Vm.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
    End Function

    ''' <summary>The column of the form's table that the view model fills from the property.</summary>
    Private Function ColumnOf(name As String) As String
        Return Vm.ColumnMap.Where(Function(p) String.Equals(p.Value, name, StringComparison.OrdinalIgnoreCase)).Select(Function(p) p.Key).FirstOrDefault()
    End Function

    Private Function ColumnTypeOf(name As String) As Type
        Dim column = ColumnOf(name)
        Return If(column Is Nothing, Nothing, Vm.MappedColumnType(column))
    End Function

    Private Function IsAmount(name As String) As Boolean
        Dim type = ColumnTypeOf(name)
        Return type Is GetType(Decimal) OrElse type Is GetType(Double)
    End Function

    Private Function IsCount(name As String) As Boolean
        Dim type = ColumnTypeOf(name)
        Return type Is GetType(Integer) OrElse type Is GetType(Long) OrElse type Is GetType(Short)
    End Function

    Private Sub IrsFormEntryUc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ChangeFormColors(Me)
        ChangeControlColors(Me)
        mintCount = 0
        ' The year shown comes from the software setting, not from the loaded form.
        lblFormYear.Text = BaseVm.SoftwareTaxYear
        BChange = False
    End Sub

#Region "Called by DataList"

    Public Function Changes() As Boolean
        Return BChange
    End Function

    ''' <summary>
    ''' Returns Nothing after its own message when no recipient is loaded; else what the view model
    ''' reports (empty when saved), and a save that went through clears the change flag.
    ''' </summary>
    Public Function [Save]() As Dictionary(Of String, String)
        If Vm.RecipientId = 0 Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, _title)
            Return Nothing
        End If
        CopyViewToVm()
        Dim errors = Vm.UpdateTaxData()
        If errors.Count = 0 Then
            BChange = False
            chkIsVoid.Enabled = True
        End If
        Return errors
    End Function

    ''' <summary>Deletes the saved form; the screen is emptied and disabled until a form is loaded again.</summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Enabled = False
        BChange = False
    End Sub

    ''' <summary>A new form for the recipient of the payer.</summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>A blank form of the payer, before a recipient is chosen.</summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        ResetPayerAndRecipientData()
        ResetTaxData()
        FillPayerData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>The saved form whose transaction (ClientId) is trans.</summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        ' Emptied first, since the reset also forgets the transaction that RetrieveTaxData keeps.
        ResetTaxData()
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>Neither payer nor recipient is chosen.</summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' After the resets, whose text changes set it again.
        BChange = False
    End Sub

#End Region

#Region "Load and copy"

    Private Sub FillPayerData()
        If BaseIrsFormVm.DtFiler.Rows.Count = 0 Then Exit Sub
        Dim row = BaseIrsFormVm.DtFiler.Rows(0)
        txtTaxpayerNo.Text = DataEncryption.Decrypt(row("TaxId").ToString())
        txtFilerName.Text = row("EntityName1").ToString() & " " & row("EntityName2").ToString()
        txtFilerAddressLine1.Text = row("AddressStreetLine1").ToString()
        txtFilerAddressLine2.Text = row("AddressStreetLine2").ToString()
        txtFilerAddressCityStateZip.Text = CityStateZip(row)
        txtFilerPhone.Text = row("Phone").ToString()
    End Sub

    ''' <summary>The payer, then the recipient with its account number when the box is empty.</summary>
    Private Sub FillData()
        FillPayerData()
        If BaseIrsFormVm.DtTax.Rows.Count = 0 Then Exit Sub
        Dim row = BaseIrsFormVm.DtTax.Rows(0)
        txtFederalNum.Text = DataEncryption.Decrypt(row("TaxId").ToString())
        txtCompanyName.Text = row("EntityName2").ToString()
        txtRecipientNameFirst.Text = row("PersNameFirst").ToString()
        txtRecipientNameMiddleInitial.Text = row("PersNameMiddle").ToString()
        txtRecipientNameLast.Text = row("PersNameLast").ToString()
        txtRecipientNameSuffix.Text = row("PersNameSuffix").ToString()
        txtRecipientAddressLine1.Text = row("AddressStreetLine1").ToString()
        txtRecipientAddressLine2.Text = row("AddressStreetLine2").ToString()
        txtRecipientAddressCityStateZip.Text = CityStateZip(row)
        If _boxes.ContainsKey("AccountNumber") AndAlso _boxes("AccountNumber").Text = String.Empty Then
            _boxes("AccountNumber").Text = row("ControlId").ToString()
        End If
    End Sub

    ''' <summary>"Austin, TX 78701"; outside the US the country's name follows the postal code.</summary>
    Private Function CityStateZip(row As DataRow) As String
        Dim text = row("AddressCity").ToString() & ", " & row("AddressStateOrProvince").ToString() & " " & row("AddressPostalCode").ToString()
        Dim country = row("AddressCountryCode").ToString()
        If country <> String.Empty AndAlso UCase(country) <> "US" Then text &= ", " & Vm.GetCountry(country)
        Return text
    End Function

    ''' <summary>The saved form's boxes from DtTax, each from the column its property maps to.</summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count = 0 Then Exit Sub
        Dim row = BaseIrsFormVm.DtTax.Rows(0)
        For Each box In _boxes
            Dim column = ColumnOf(box.Key)
            If column Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Continue For
            Dim value = row(column)
            Dim type = Vm.MappedColumnType(column)
            If TypeOf box.Value Is CheckBox Then
                DirectCast(box.Value, CheckBox).Checked = CBool(value)
            ElseIf IsAmount(box.Key) AndAlso IsNumeric(value) Then
                box.Value.Text = CDec(value).ToString("#,##0.00", CultureInfo.InvariantCulture)
            ElseIf type Is GetType(Date) AndAlso IsDate(value) Then
                box.Value.Text = CDate(value).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            Else
                box.Value.Text = value.ToString()
            End If
        Next
        If row.Table.Columns.Contains("IsCorrected") AndAlso Not IsDBNull(row("IsCorrected")) Then chkIsCorrected.Checked = CBool(row("IsCorrected"))
        chkIsVoid.Enabled = True
    End Sub

    ''' <summary>Amounts pass through CheckAmtField, the account number is upper-cased, the rest is copied as typed.</summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsCorrected = chkIsCorrected.Checked
        Vm.IsVoid = chkIsVoid.Checked
        For Each box In _boxes
            Dim value As Object
            If TypeOf box.Value Is CheckBox Then
                value = DirectCast(box.Value, CheckBox).Checked
            ElseIf IsAmount(box.Key) Then
                value = ValidationList.CheckAmtField(box.Value.Text)
            ElseIf String.Equals(box.Key, "AccountNumber", StringComparison.OrdinalIgnoreCase) Then
                value = box.Value.Text.ToUpper()
            Else
                value = box.Value.Text
            End If
            PropertyOf(box.Key).SetValue(Vm, value)
        Next
    End Sub

#End Region

#Region "Reset"

    Private Sub ResetPayerAndRecipientData()
        For Each box In {txtFilerName, txtFilerAddressLine1, txtFilerAddressLine2, txtFilerAddressCityStateZip, txtFilerPhone, txtTaxpayerNo,
                         txtFederalNum, txtCompanyName, txtRecipientNameFirst, txtRecipientNameMiddleInitial, txtRecipientNameLast,
                         txtRecipientNameSuffix, txtRecipientAddressLine1, txtRecipientAddressLine2, txtRecipientAddressCityStateZip}
            box.Text = String.Empty
        Next
        Vm.RecipientId = 0
    End Sub

    ''' <summary>Empties the form's boxes; a correction keeps the account number and the transaction.</summary>
    Private Sub ResetTaxData(Optional forCorrection As Boolean = False)
        If Not forCorrection Then chkIsCorrected.Checked = False
        ' Void stays off until a saved form is loaded.
        chkIsVoid.Enabled = False
        chkIsVoid.Checked = False
        For Each box In _boxes
            If forCorrection AndAlso String.Equals(box.Key, "AccountNumber", StringComparison.OrdinalIgnoreCase) Then Continue For
            If TypeOf box.Value Is CheckBox Then
                DirectCast(box.Value, CheckBox).Checked = False
            Else
                box.Value.Text = String.Empty
            End If
        Next
        If Not forCorrection Then Vm.TransId = String.Empty
    End Sub

#End Region

#Region "Events"

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>Digits, Backspace and "." only.</summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "."c Then e.Handled = True
    End Sub

    Private Sub NumberBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then e.Handled = True
    End Sub

    ''' <summary>A corrected form may carry negative amounts.</summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim box = DirectCast(sender, TextBox)
        box.Text = ValidationList.FormatNumber(box.Text, chkIsCorrected.Checked)
    End Sub

    ''' <summary>Checking starts a correction with empty boxes; unchecking brings the saved form back.</summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxData(True)
        ElseIf Not String.IsNullOrEmpty(Vm.TransId) Then
            FillTaxData()
            chkIsCorrected.Checked = False
        End If
    End Sub

    ''' <summary>Voiding deletes the saved form once the user confirms.</summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If Not chkIsVoid.Checked Then Exit Sub
        If MsgBox("Are you sure you want to delete this " & _title & " transaction?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Form " & _title) = MsgBoxResult.Yes Then
            Delete()
            Dim host = TryCast(ParentForm, DataList)
            If host IsNot Nothing Then
                host.CollectingRecipients()
                host.btnSave.Enabled = False
            End If
        Else
            chkIsVoid.Checked = False
        End If
    End Sub

    Private Sub lblInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & _instruction)
        Cursor = Cursors.Default
    End Sub

#End Region

End Class
