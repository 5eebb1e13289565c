' Windows Forms dialog that imports spreadsheet rows of recipients or tax-form data for one chosen
' payer. Picking a payer sets _currFilerVm, and picking a form calls GetNewVm, which checks
' whether that payer may file the form and, if so, builds the matching import view model in _vm.
' The Import button then runs _vm through a fixed sequence: read the file, optionally delete old
' data, validate, extract and remove error rows, save, and update forms, with progress text in
' lbPanel. Changing the payer clears the form choice, so the form must be picked after the payer
' for its checks to run against that payer. The dialog can also save a blank template, delete all
' of a payer's recipients and forms, and open help.
Imports System.IO
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Configuration
Imports LanraNix.Utilities
Imports System.Data.SQLite

Friend Class ExcelImport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Host view model. It supplies the payer list, the software edition, the help file names, and
    ''' the data reload that runs on close.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Payer the import targets. It is set from the constructor argument and replaced on every
    ''' payer combo change, and GetNewVm passes it to each view model it builds.
    ''' </summary>
    Private _currFilerVm As FilerVm
    ''' <summary>
    ''' Import view model for the selected form. It is Nothing when no form is chosen, when the text
    ''' matches no case, or after a payer check fails, and cmdImport_Click refuses to run while it
    ''' is Nothing.
    ''' </summary>
    Private _vm As BaseExcelImport
    ''' <summary>
    ''' Rows left in the data table after error rows are handled, shown in the final summary.
    ''' </summary>
    Private _countOfImportRecords As Integer
    ''' <summary>
    ''' Rows in the error table returned by GetImportErrorData, shown in the summary and used to
    ''' decide whether the error notice appears.
    ''' </summary>
    Private _countOfError As Integer
    Public Property FilerId() As Integer
    ''' <summary>
    ''' True means "Add" to existing records and False means "Overwrite". It is set from the
    ''' three-button prompt and chooses between Update and Modify when saving, and whether
    ''' DeleteData runs first.
    ''' </summary>
    Public Property IsExcelAdded() As Boolean = False

    'Constructors
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, Optional ByVal currentFiler As FilerVm = Nothing)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Save current Mdi VM
        _currMdiHostVm = currentMdiHostVm
        ' The payer is stored before the combo is bound. Binding and setting SelectedValue can
        ' raise SelectedValueChanged, whose handler overwrites _currFilerVm with the combo's
        ' selected item.
        _currFilerVm = currentFiler

        ' Set datasource
        Dim data = _currMdiHostVm.Filers
        ' The payer combo shows LocationAndName, and its value is the payer Id, so the default
        ' selection below matches on Id.
        cboFiler.DataSource = data
        cboFiler.DisplayMember = "LocationAndName"
        cboFiler.ValueMember = "Id"
        cboFiler.Refresh()

        ' Set default selection
        If currentFiler IsNot Nothing Then
            ' Preselects the payer the dialog was opened for. When no payer is passed, the combo
            ' keeps whatever item binding selected.
            cboFiler.SelectedValue = currentFiler.Id
        End If
    End Sub

    ''' <summary>
    ''' Any form change discards the old view model. It also clears the record count so a count
    ''' typed for one form is not reused for another.
    ''' </summary>
    Private Sub cboTaxForm_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboTaxForm.SelectedIndexChanged
        GetNewVm()
        txtExcelRecordCount.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Maps the form combo text to a view model by comparing it with the enum descriptions listed
    ''' in TaxFormList, so the texts there and here must match. The 1095-C, 1095-B, W-2 and W-2C
    ''' cases first reject SSN payers. The 1095 cases also need the payer's country to be found by
    ''' the ACA country query, and the W-2 cases need both kind fields and a state not rejected by
    ''' IllegalStateW2. A rejection sets SelectedIndex to -1, which raises SelectedIndexChanged
    ''' again; GetNewVm then re-runs with empty text and reaches Case Else.
    ''' </summary>
    Private Sub GetNewVm()
        Select Case cboTaxForm.Text
            ' This literal is not an enum description; it must equal the item text added in
            ' TaxFormList.
            Case "Recipients List"
                _vm = New ExcelImportRecipient(_currFilerVm)
                YearEnabled(False)
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1095C)
                If _currFilerVm IsNot Nothing Then
                    If _currFilerVm.IsTaxIdSsn Then
                        MsgBox("This Payer is set up with an SSN and Form 1095-C cannot be filed with an SSN; a payer EIN is required to file Form 1095-C.", MsgBoxStyle.Information, "Reminder")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                        _vm = Nothing
                        Exit Select
                    End If

                    ' The country code goes in as @CountryCode. If the query returns at least one
                    ' row, the payer's country is accepted for ACA forms; no rows shows the notice
                    ' instead.
                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", _currFilerVm.CountryCode.CountryCode.ToString)
                    Dim connectionString As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim oDs As DataSet = DbUtils.ExecuteSqLiteDataset(connectionString, QueryBuilder.GetAcaCountryName, sparams)
                    ' Only the row count matters here; the returned values are not read.
                    If (oDs.Tables(0) IsNot Nothing AndAlso oDs.Tables(0).Rows.Count > 0) Then
                        _vm = New ExcelImport1095Cvm(_currFilerVm)
                        YearEnabled(False)
                    Else
                        MsgBox("ACA Forms cannot be filed with this payer's country.", MsgBoxStyle.Information, "1095-C Import Notice")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                    End If
                End If

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1095B)
                If _currFilerVm IsNot Nothing Then
                    If _currFilerVm.IsTaxIdSsn Then
                        MsgBox("This Payer is set up with an SSN and Form 1095-B cannot be filed with an SSN; a payer EIN is required to file Form 1095-B.", MsgBoxStyle.Information, "Reminder")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                        _vm = Nothing
                        Exit Select
                    End If

                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", _currFilerVm.CountryCode.CountryCode.ToString)
                    Dim connectionString As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim oDs As DataSet = DbUtils.ExecuteSqLiteDataset(connectionString, QueryBuilder.GetAcaCountryName, sparams)
                    If (oDs.Tables(0) IsNot Nothing AndAlso oDs.Tables(0).Rows.Count > 0) Then
                        _vm = New ExcelImport1095Bvm(_currFilerVm)
                        YearEnabled(False)
                    Else
                        MsgBox("ACA Forms cannot be filed with this payer's country.", MsgBoxStyle.Information, "1095-B Import Notice")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                    End If
                End If

            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2)
                ' The state is read before the Nothing check, so with no payer an empty string is
                ' passed to IllegalStateW2 at the state check below.
                Dim payerState As String = If(_currFilerVm Is Nothing, String.Empty, _currFilerVm.StateOrProvince.StateOrProvince)
                If _currFilerVm IsNot Nothing Then
                    If _currFilerVm.IsTaxIdSsn Then
                        MsgBox("This Payer is set up with an SSN and Form W-2 cannot be filed with an SSN; a payer EIN is required to file Form W-2.", MsgBoxStyle.Information, "Reminder")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                        _vm = Nothing
                        Exit Select
                    End If

                    If Not _currFilerVm.IsTaxIdSsn Then
                        ' Blank or whitespace-only "Kind of Payer" or "Kind of Employer" blocks
                        ' W-2. The method returns without building a view model.
                        If String.IsNullOrWhiteSpace(_currFilerVm.KindOfPayer) OrElse String.IsNullOrWhiteSpace(_currFilerVm.KindOfEmployer) Then
                            MsgBox("'Kind of Payer' and 'Kind of Employer' are required to file Form W-2.", MsgBoxStyle.Information, "Reminder")
                            _vm = Nothing
                            cboTaxForm.SelectedIndex = -1
                            Exit Sub
                        End If
                    End If
                End If

                ' Payers in the states rejected by IllegalStateW2 get the territory list and no
                ' view model. Every other state, including the empty string used when no payer is
                ' set, builds ExcelImportW2Vm.
                If BaseExcelImport.IllegalStateW2(payerState) Then
                    MsgBox("W-2 cannot be filed with these states: " & vbCrLf _
                           & " *  American Samoa (AS)," & vbCrLf _
                           & " *  Guam (GU), " & vbCrLf _
                           & " *  Mariana Islands (MP)," & vbCrLf _
                           & " *  Puerto Rico (PR), and " & vbCrLf _
                           & " *  Virgin Islands (VI)." & vbCrLf,
                           MsgBoxStyle.Exclamation, "Reminder")
                    _vm = Nothing
                    cboTaxForm.SelectedIndex = -1
                Else
                    _vm = New ExcelImportW2Vm(_currFilerVm)
                    YearEnabled(False)
                End If

            ' The remaining forms run no payer checks and only build their view model. They hide
            ' the year box, which only W-2C uses.
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098)
                _vm = New ExcelImport1098Vm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098T)
                _vm = New ExcelImport1098TVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099B)
                _vm = New ExcelImport1099BVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099C)
                _vm = New ExcelImport1099CVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Div)
                _vm = New ExcelImport1099DivVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Int)
                _vm = New ExcelImport1099IntVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Misc)
                _vm = New ExcelImport1099MiscVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Nec)
                _vm = New ExcelImport1099NecVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099R)
                _vm = New ExcelImport1099Rvm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099S)
                _vm = New ExcelImport1099Svm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098E)
                _vm = New ExcelImport1098EVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099A)
                _vm = New ExcelImport1099Avm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Cap)
                _vm = New ExcelImport1099CapVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099G)
                _vm = New ExcelImport1099GVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Ltc)
                _vm = New ExcelImport1099LtcVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Oid)
                _vm = New ExcelImport1099OidVm(_currFilerVm)
                YearEnabled(False)
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Patr)
                _vm = New ExcelImport1099PatrVm(_currFilerVm)
                YearEnabled(False)
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Q)
                _vm = New ExcelImport1099Qvm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Sa)
                _vm = New ExcelImport1099SaVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form3921)
                _vm = New ExcelImport3921Vm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form3922)
                _vm = New ExcelImport3922Vm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form5498)
                _vm = New ExcelImport5498Vm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form5498Esa)
                _vm = New ExcelImport5498EsaVm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.Form5498Sa)
                _vm = New ExcelImport5498SaVm(_currFilerVm)
                YearEnabled(False)
            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2G)
                _vm = New ExcelImportW2Gvm(_currFilerVm)
                YearEnabled(False)

            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2C)
                ' Same gates as W-2: an SSN payer, missing kind fields, or a rejected state stop
                ' the W-2C import before a view model exists.
                Dim payerState As String = If(_currFilerVm Is Nothing, String.Empty, _currFilerVm.StateOrProvince.StateOrProvince)
                If _currFilerVm IsNot Nothing Then
                    If _currFilerVm.IsTaxIdSsn Then
                        MsgBox("This Payer is set up with an SSN and Form W-2C cannot be filed with an SSN; a payer EIN is required to file Form W-2C.", MsgBoxStyle.Information, "Reminder")
                        cboTaxForm.SelectedValue = 0
                        cboTaxForm.Text = String.Empty
                        cboTaxForm.SelectedIndex = -1
                        _vm = Nothing
                        Exit Select
                    End If

                    If Not _currFilerVm.IsTaxIdSsn Then
                        If String.IsNullOrWhiteSpace(_currFilerVm.KindOfPayer) OrElse String.IsNullOrWhiteSpace(_currFilerVm.KindOfEmployer) Then
                            MsgBox("'Kind of Payer' and 'Kind of Employer' are required to file Form W-2C.", MsgBoxStyle.Information, "Reminder")
                            _vm = Nothing
                            cboTaxForm.SelectedIndex = -1
                            Exit Sub
                        End If
                    End If
                End If
                If BaseExcelImport.IllegalStateW2(payerState) Then
                    MsgBox("W-2C cannot be filed with these states: " & vbCrLf _
                           & " *  American Samoa (AS)," & vbCrLf _
                           & " *  Guam (GU), " & vbCrLf _
                           & " *  Mariana Islands (MP)," & vbCrLf _
                           & " *  Puerto Rico (PR), and " & vbCrLf _
                           & " *  Virgin Islands (VI)." & vbCrLf,
                           MsgBoxStyle.Exclamation, "Reminder")
                    _vm = Nothing
                    cboTaxForm.SelectedIndex = -1
                Else
                    _vm = New ExcelImportW2CVm(_currFilerVm)
                    ' W-2C is the only form that shows the year box, because cmdImport_Click
                    ' requires a correction year for it.
                    YearEnabled(True)
                End If

            ' Reached with empty text after any selection reset, which clears _vm and hides the
            ' year box.
            Case Else
                _vm = Nothing
                YearEnabled(False)

        End Select
    End Sub

    ''' <summary>
    ''' Runs one import. It validates the inputs, asks Overwrite/Add/Cancel, disables the dialog,
    ''' and reads the chosen file through _vm. It then deletes old data for Overwrite, validates,
    ''' moves error rows aside, saves with Modify or Update, and updates the tax forms. It ends by
    ''' showing counts and re-enabling the controls. Each early exit after the controls are disabled
    ''' turns them back on.
    ''' </summary>
    Private Sub cmdImport_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdImport.Click
        Dim message As String = String.Empty
        Dim tax As String
        lbPanel.Visible = True
        ' Builds a compact form key: hyphens are removed, then any "s " is removed. For example
        ' "W-2C" becomes "W2C", which the W-2C check below compares against, and "Recipients List"
        ' becomes "RecipientList".
        tax = cboTaxForm.Text.Replace("-", String.Empty)
        tax = tax.Replace("s ", String.Empty)

        If tax = String.Empty Then
            MsgBox("Please select a tax form type.", MsgBoxStyle.Information, "Import Data")
            Exit Sub
        End If

        ' payer check
        If cboFiler.Text = String.Empty OrElse (_vm IsNot Nothing AndAlso cboFiler.Text = _vm.SelectPayer) Then
            MsgBox("Please select a payer first.", MsgBoxStyle.Information, "Import Data")
            Exit Sub
        End If

        'Check for valid record count
        If txtExcelRecordCount.Text = String.Empty OrElse IsNumeric(txtExcelRecordCount.Text) = False OrElse Val(txtExcelRecordCount.Text) < 1 Then
            MsgBox("Please enter number of records to import.", MsgBoxStyle.Information, "Import Data")
            txtExcelRecordCount.Focus()
            Exit Sub
        End If

        ' _vm is Nothing for an unsupported form or after a payer check rejected the selection.
        If _vm Is Nothing Then
            MsgBox("This tax form will be available in an upcoming release.", MsgBoxStyle.Information, "Import Data")
            Exit Sub
        End If

        'clean up for the all excels
        _vm.CleanUpTempFolder()
        Dim taxYear = BaseVm.SoftwareTaxYear

        ' check valid year correction for W2C forms
        If tax = "W2C" Then
            ' The correction year comes from the year box. It is rejected when empty or still
            ' equal to the YearName placeholder, and must parse as an integer from 1900 to
            ' SoftwareTaxYear inclusive. For example 1899 is rejected, and so is SoftwareTaxYear +
            ' 1.
            _vm.CorrectedYear = txtYear.Text
            Dim year As Integer
            If String.IsNullOrEmpty(_vm.CorrectedYear) OrElse (Trim(txtYear.Text) <> String.Empty And txtYear.Text = _vm.YearName) Then
                MsgBox("Please enter the year correction for Form W-2C.", MsgBoxStyle.Critical, "Import Data")
                Exit Sub
            ElseIf Integer.TryParse(_vm.CorrectedYear, year) Then
                If year < 1900 OrElse year > BaseVm.SoftwareTaxYear Then
                    MsgBox("The year correction must be after the year of 1900 and cannot be greater than current tax year.", MsgBoxStyle.Critical, "Import Data")
                    Exit Sub
                End If
            Else
                MsgBox("Please enter the year correction for Form W-2C.", MsgBoxStyle.Critical, "Import Data")
                txtYear.Clear()
                Exit Sub
            End If
        End If

        ' The prompt text differs for a recipient list versus form data; both end with the
        ' overwrite-or-add question.
        If cboTaxForm.Text = _vm.RecipientList Then
            message = "You are about to import a list of recipients for this payer/company?     " & vbCrLf & vbCrLf
            message = message & "Please select whether you would like to overwrite existing recipient records or add to existing recipient records." & vbCrLf
        End If

        If cboTaxForm.Text <> _vm.RecipientList AndAlso cboTaxForm.Text <> String.Empty Then
            message = "You are about To import a list Of tax data Of " & cboTaxForm.Text & " For this payer/company?  " & vbCrLf & vbCrLf
            message = message & "Please select whether you would Like To overwrite existing " & cboTaxForm.Text & " records "
            message = message & "Or add To existing " & cboTaxForm.Text & " records."
        End If

        ' Three buttons: Overwrite returns vbYes, Add returns vbNo, and Cancel returns vbCancel.
        ' Cancel is the default button, so pressing Enter aborts and clears the count.
        StringUtil.RetVar = MyMsg.XMsgBox(message, "Import Data", MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button3, 0, 0, "Overwrite", "Add", "Cancel", Nothing, 0)
        If StringUtil.RetVar = vbCancel Then
            txtExcelRecordCount.Text = String.Empty
            lbPanel.Text = String.Empty
            Exit Sub
        End If
        If StringUtil.RetVar = vbYes Then IsExcelAdded = False
        If StringUtil.RetVar = vbNo Then IsExcelAdded = True

        ' Disables every input while the import runs. Each later exit passes True to re-enable
        ' them.
        Dim isAccess = False
        FormAccess(isAccess)

        lbPanel.Text = _vm.String1 & cboTaxForm.Text & _vm.String2

        ' An empty file name means the open dialog was cancelled. The controls are re-enabled and
        ' nothing is read.
        Dim fName As String = LanraNix.Utilities.View.WinForms.OpenFileDialogUtil.OpenFileDialogExcel("", "")
        If fName = String.Empty Then
            isAccess = True
            FormAccess(isAccess)
            Exit Sub
        End If

        Dim data As New DataTable

        Dim countExcelRecords As Integer = CInt(txtExcelRecordCount.Text)
        Dim errDesc As String
        If _vm IsNot Nothing Then
            ' Fills data from the file and returns error text. An empty string means the read
            ' succeeded; anything else is shown and the import stops before any existing data is
            ' deleted.
            errDesc = _vm.GetExcelData(fName, countExcelRecords, data)
        Else
            MsgBox("This tax form will be available in an upcoming release.", MsgBoxStyle.Information, "Import Data")
            lbPanel.Text = String.Empty
            lbPanel.Refresh()
            Me.Cursor = Cursors.Default
            isAccess = True
            FormAccess(isAccess)
            Exit Sub
        End If

        If errDesc = String.Empty Then
            If Not Me.IsExcelAdded Then
                ' Overwrite deletes existing data only after the file was read without error, so a
                ' failed read leaves existing records untouched.
                _vm.DeleteData()
            End If
            lbPanel.Text = _vm.String1 & cboTaxForm.Text & _vm.String2
            lbPanel.Refresh()

            ' The grid briefly shows the raw rows, then is detached while ValidateExcelData works
            ' on the same table.
            gridExcel.DataSource = data
            gridExcel.Refresh()
            lbPanel.Text = _vm.StringValidate & cboTaxForm.Text & _vm.StringData
            lbPanel.Refresh()
            gridExcel.DataSource = Nothing

            ' Validation must come before GetImportErrorData and DeleteExcelErrorData, which work
            ' on the results of this pass.
            _vm.ValidateExcelData(data)

            gridExcel.DataSource = data
            lbPanel.Text = _vm.StringChecking & cboTaxForm.Text & _vm.StringData
            lbPanel.Refresh()

            Dim dtError As New DataTable
            ' The error rows are collected into dtError before DeleteExcelErrorData changes data,
            ' so their count is taken from what validation produced.
            _vm.GetImportErrorData(dtError)
            lbPanel.Text = _vm.StringRecord & cboTaxForm.Text & _vm.StringError
            lbPanel.Refresh()

            gridExcel.DataSource = Nothing
            _vm.DeleteExcelErrorData(data)
            gridExcel.DataSource = data

            ' Both counts are taken after DeleteExcelErrorData. If dtError holds 2 rows and data
            ' is left with 8, the summary shows Errors: 2 and Imported: 8.
            _countOfError = dtError.Rows.Count
            _countOfImportRecords = data.Rows.Count
            ' Writes the error output before saving. dtError is then cleared and disposed because
            ' only its row count is kept.
            _vm.SaveToErrorExcel(data)
            dtError.Clear()
            dtError.Dispose()

            lbPanel.Text = _vm.StringSaving & cboTaxForm.Text & _vm.StringData
            lbPanel.Refresh()
            lbPanel.Text = _vm.StringSavingData
            lbPanel.Refresh()

            ' Overwrite (IsExcelAdded False) saves with Modify; Add saves with Update.
            If Not Me.IsExcelAdded Then
                _vm.Modify(data)
            Else
                _vm.Update(data)
            End If

            lbPanel.Text = _vm.StringSaving & cboTaxForm.Text & _vm.StringData
            lbPanel.Refresh()

            ' PrepareData runs before UpdateTaxForm, which receives the saved table.
            _vm.PrepareData()
            _vm.UpdateTaxForm(data)
        Else
            StringUtil.RetVar = MyMsg.XMsgBox(errDesc, "Errors Found", MyMsg.FlagType.vbExclamation, MyMsg.DefaultButton.Button3, 0, 0, Nothing, Nothing, "Close", Nothing, 0)
            lbPanel.Text = String.Empty
            lbPanel.Refresh()
            Me.Cursor = Cursors.Default
            isAccess = True
            FormAccess(isAccess)
            Exit Sub
        End If

        ' "Original" is the count typed by the user, not the number of rows actually read.
        message = " Original: " & txtExcelRecordCount.Text & "   //   Errors: " & _countOfError & "   //   Imported: " & _countOfImportRecords
        lbPanel.Text = message
        lbPanel.Refresh()

        ' The error notice sends the user to the error list screen, since the errors themselves
        ' are not shown here.
        If _countOfError > 0 Then
            message = "There were errors found during the import process.  "
            message = message & "To view the specific errors, go to Payers & Recipients in the navigation bar, "
            message = message & "select View Import Error List then select the Error List from the drop down menu."
            StringUtil.RetVar = MyMsg.XMsgBox(message, "Errors Found", MyMsg.FlagType.vbExclamation, MyMsg.DefaultButton.Button3, 0, 0, Nothing, Nothing, "Close", Nothing, 0)
        End If

        ' The final status names the form only when at least one row was imported; otherwise the
        ' panel is cleared.
        If _countOfImportRecords <> 0 Then
            If cboTaxForm.Text = _vm.RecipientList Then
                lbPanel.Text = Space(1) & cboTaxForm.Text & _vm.StringIsImported
            Else
                lbPanel.Text = Space(1) & cboTaxForm.Text & _vm.StringFileImported
            End If
        Else
            lbPanel.Text = String.Empty
        End If

        lbPanel.Refresh()
        Me.Cursor = Cursors.Default
        isAccess = True
        FormAccess(isAccess)
    End Sub

    Private Sub cmdDBReset_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDBReset.Click
        Try
            ' check tax form
            If cboTaxForm.Text = String.Empty Then
                MsgBox("Please select a tax form.", MsgBoxStyle.Information, "Reset Data")
                Exit Sub
            End If

            ' check payer
            If cboFiler.Text = String.Empty OrElse (_vm IsNot Nothing AndAlso cboFiler.Text = _vm.SelectPayer) Then
                MsgBox("Please select a payer first.", MsgBoxStyle.Information, "Reset Data")
                Exit Sub
            End If

            Dim warning1 = "Are you sure you want to delete all recipients and all forms for those recipients for this payer?" & vbCrLf _
                            & "This action cannot be undone."
            Dim connectionString As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            ' "No" aborts before any statement runs; the action is irreversible.
            If MsgBox(warning1, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim sparams(2) As SQLiteParameter
            sparams(0) = New SQLiteParameter("@FilerId", _currFilerVm.Id)
            sparams(1) = New SQLiteParameter("@IsDelete", "0")
            'deleting all forms from a filer
            DbUtils.ExecuteSqLiteNonQuery(connectionString, QueryBuilder.DeleteAllFormsByFiler, sparams)
            DbUtils.ExecuteSqLiteNonQuery(connectionString, QueryBuilder.UpdateRecipientEntity, sparams)
            DbUtils.ExecuteSqLiteNonQuery(connectionString, QueryBuilder.DeleteRecipientsOfFiler, sparams)
            MsgBox("All recipients of this payer have been deleted.", MsgBoxStyle.Exclamation, "Reset Database")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Reset Database")
        End Try
    End Sub

    ''' <summary>
    ''' Saves a blank Excel template named from the selected form text. The ACA edition passes "ACA"
    ''' so the save helper can tell the editions apart. An empty returned name means the save dialog
    ''' was cancelled, and no message appears.
    ''' </summary>
    Private Sub cmdTemplate_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdTemplate.Click
        Dim filer As String = String.Empty
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            filer = "ACA"
        End If

        Dim taxForm As String = cboTaxForm.Text
        If String.IsNullOrWhiteSpace(taxForm) Then
            MsgBox("Please select a tax form template.", MsgBoxStyle.Information, "Recipient Data Template")
            Exit Sub
        End If
        Dim fName = LanraNix.Utilities.View.WinForms.OpenFileDialogUtil.SaveFileDialogExcel(taxForm, filer, "", "")
        If fName = String.Empty Then
        Else
            MsgBox("The Excel template is created." & vbCrLf _
                   & "Please use this Excel file to enter recipients' tax data for import.", MsgBoxStyle.Information, "Recipient Data Template")
        End If
    End Sub

    ''' <summary>
    ''' The form list is filled on load, not in the constructor, and depends on the host's software
    ''' edition.
    ''' </summary>
    Private Sub frmDataImportPrep_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        TaxFormList()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Lists the forms each edition may import. Pro gets the full list, Express a subset, and ACA
    ''' only the recipient list and the two 1095 forms. Any other edition gets an empty list. Item
    ''' texts must match the Case labels in GetNewVm.
    ''' </summary>
    Private Sub TaxFormList()
        cboTaxForm.Items.Clear()
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Pro Then
            cboTaxForm.Items.Add("Recipients List")
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.FormW2))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.FormW2C))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1098))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1098E))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1098T))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099A))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099B))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099C))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Cap))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Div))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099G))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Int))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Ltc))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Misc))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Nec))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Oid))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Patr))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Q))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099R))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099S))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Sa))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form3921))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form3922))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form5498))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form5498Esa))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form5498Sa))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.FormW2G))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1095B))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1095C))
        ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Express Then
            cboTaxForm.Items.Add("Recipients List")
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.FormW2))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1098))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1098T))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099B))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099C))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Div))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Int))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Misc))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099Nec))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099R))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1099S))
        ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            cboTaxForm.Items.Add("Recipients List")
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1095B))
            cboTaxForm.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form1095C))
        End If
    End Sub

    ''' <summary>
    ''' Turns every input control on or off together. It is used to lock the dialog during an
    ''' import.
    ''' </summary>
    Private Sub FormAccess(ByRef bEnable As Boolean)
        cmdImportHelp.Enabled = bEnable
        cmdTemplate.Enabled = bEnable
        cmdImport.Enabled = bEnable
        cmdDBReset.Enabled = bEnable
        cmdClose.Enabled = bEnable
        cboTaxForm.Enabled = bEnable
        txtExcelRecordCount.Enabled = bEnable
        txtYear.Enabled = bEnable
        cboFiler.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' After this form is closed, the host reloads its data so imported records show elsewhere.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        MyBase.Close()
        _currMdiHostVm.GetData()
    End Sub

    ''' <summary>
    ''' On a payer change, _currFilerVm is replaced and GetNewVm is run with the current form text.
    ''' The form selection is then cleared, which raises SelectedIndexChanged and clears _vm. The
    ''' user must pick a form again, so the payer checks run for the new payer.
    ''' </summary>
    Private Sub cboPayer_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFiler.SelectedValueChanged
        Dim combobox As ComboBox = TryCast(sender, ComboBox)
        If combobox IsNot Nothing Then
            Me._currFilerVm = CType(combobox.SelectedItem, FilerVm)
            GetNewVm()
            cboTaxForm.Text = String.Empty
            cboTaxForm.SelectedIndex = -1
        End If
    End Sub


    ''' <summary>
    ''' Picks the help file by edition (ACA, Pro, otherwise the Tfp file) from the application
    ''' folder and opens the import topic.
    ''' </summary>
    Private Sub cmdImportHelp_Click(sender As Object, e As EventArgs) Handles cmdImportHelp.Click
        Dim helpFileName As String

        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            helpFileName = _currMdiHostVm.HelpFileAca
        ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Pro Then
            helpFileName = _currMdiHostVm.Helpfile
        Else
            helpFileName = _currMdiHostVm.HelpfileTfp
        End If
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & helpFileName, HelpNavigator.Topic, _currMdiHostVm.ExcelImportHelpTopic)
    End Sub

    ''' <summary>
    ''' Shared by the form and both text boxes. It lets through only characters Char.IsNumber
    ''' accepts (which include non-ASCII Unicode digits) and backspace; everything else is
    ''' swallowed.
    ''' </summary>
    Private Sub ExcelImport_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress, txtYear.KeyPress, txtExcelRecordCount.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Clicking the year box clears the YearName placeholder so the user can type a year.
    ''' </summary>
    Private Sub txtYear_Click(sender As Object, e As EventArgs) Handles txtYear.Click
        If txtYear.Text = _vm.YearName Then txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Enables and shows the year box together, so it is either usable and visible or hidden.
    ''' </summary>
    Private Sub YearEnabled(status As Boolean)
        txtYear.Enabled = status
        txtYear.Visible = status
    End Sub

    Private Sub cboFiler_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFiler.SelectedIndexChanged
    End Sub
End Class
