' Runs a WinForms dialog that imports prior-year data into the current database. On load the
' prior-year file is located automatically, or the user picks it with Browse. It is copied to a
' temp RollOverDB.db, validated, and its business entities, payers, recipients and e-file records
' are loaded into grids and lists through a RolloverDataVm kept in _vmPopup. The user then imports
' every payer at once or one payer at a time. The two option buttons decide which list is bound
' and shown, and changing either one reruns cmdOpen_Click, so most handlers re-enter that method.
' The Load handler picks payer or company wording from the all-option's caption, and later
' messages reuse it.
Imports VB = Microsoft.VisualBasic
Imports System.IO

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class RollOverData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prompt for the single-payer mode, built in Load after _strFiler is known, so it must not be
    ''' read before Load runs.
    ''' </summary>
    Private _strSingleMsg As String
    ''' <summary>
    ''' True when the current database already has a payer table; refreshed by CheckCurrentDb at the
    ''' start of each cmdOpen_Click and used there to lock out the all-payers import.
    ''' </summary>
    Private _bPayerExists As Boolean

    ''' <summary>
    ''' View model for the opened prior-year copy; created only in cmdOpen_Click, so import and list
    ''' handlers depend on a database having been opened first.
    ''' </summary>
    Private _vmPopup As BaseFormPopupVm

    Private ReadOnly _currMdiHostVm As MdiHostVm
    Private _lastYearDb As String = "Prior Year"
    ''' <summary>
    ''' Singular and plural wording ("payer"/"company", "Total Payers:"/"Total Companies:") chosen
    ''' in Load from the option button caption.
    ''' </summary>
    Private _strFiler As String
    Private _strFilers As String

    Private strPayer As String = "payer"
    Private strCompany As String = "company"
    Private _strSingleFiler As String
    Private _strAllFilers As String
    ''' <summary>
    ''' Label prefix for recipient counts, "Total Payees:" or "Total Employees:" depending on the
    ''' same caption test.
    ''' </summary>
    Private _strpayee As String

    Private _strPayees As String

    Public Sub GetData()

    End Sub

    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click

        ' A fresh view model here only supplies dialog text and the starting folder; the one that
        ' reads the database is made later in cmdOpen_Click.
        Dim rdVm As New RolloverDataVm()

        MainCommonDialogOpen.Title = String.Format("Open {0} File (", rdVm.GetPriorYearVersion()) + rdVm.PriorDb() + ")"
        MainCommonDialogOpen.DefaultExt = ".db"
        MainCommonDialogOpen.InitialDirectory = rdVm.LocalDirectory()
        MainCommonDialogOpen.Filter = "Data File (*.db) |*.db| Backup File (*.bak) |*.bak"
        MainCommonDialogOpen.FilterIndex = 1
        MainCommonDialogOpen.FileName = ""
        ' The handler also covers the cmdOpen_Click call below, so an error raised while opening
        ' the chosen file lands at L0 too.
        On Error GoTo L0
        MainCommonDialogOpen.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so the previous path is kept and reopened.
        If MainCommonDialogOpen.FileName <> String.Empty Then
            txtPath.Text = MainCommonDialogOpen.FileName
        End If
        ' Forces single-payer mode; if optSingleCompany was not already checked, its
        ' CheckedChanged handler reopens the database before the explicit call below.
        optAllCompanies.Checked = False
        optSingleCompany.Checked = True
        cmdOpen_Click(eventSender, eventArgs)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Import Prior Year Data")
        ' Drops any lists or grids half-filled before the error.
        ClearCompanyList()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Dim BLL = New RolloverDataVm()
        ' The "No" flag marks a close without finishing, unlike cmdDone_Click which passes an
        ' empty string.
        BLL.UpdatePriorYearImportWhenExit(Me.txtPath.Text, "No")
        Close()

    End Sub

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        Dim BLL = New RolloverDataVm()
        BLL.UpdatePriorYearImportWhenExit(Me.txtPath.Text, "")
        ' Hidden rather than closed first so the registration dialog can show modally before the
        ' form is closed.
        Hide()
        Dim ret As String = BLL.CheckIsRegistration()
        ' The view model reports registration as text; only the exact string "False" opens the
        ' registration form.
        If ret = "False" Then
            Dim RegistrationForm As New FrmRegistration()
            RegistrationForm.ShowDialog()
        End If
        Close()
    End Sub

    Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        ' Refreshes _bPayerExists before any branching below uses it.
        CheckCurrentDb()
        If txtPath.Text <> "" Then

            ClearCompanyList()
            'now open the chosen database

            _vmPopup = New RolloverDataVm()

            ' All later reads go against this temp copy, not the path in txtPath.
            Dim rollOverDb As String = BaseVm.TempFolderPath + "RollOverDB.db"

            Try
                ' A missing or locked source file fails here; the path is cleared so the user must
                ' pick another.
                FileCopy(txtPath.Text, rollOverDb)
            Catch ex As Exception
                MsgBox(ex.Message + vbCrLf + vbCrLf + "Please select the prior year database.", MsgBoxStyle.Critical, "Import Prior Year Data")
                txtPath.Text = String.Empty
                Exit Sub
            End Try

            If _vmPopup.IsSqliteDb(rollOverDb) = False Then
                MsgBox("This is not a correct database.", MsgBoxStyle.Critical, "Import Prior Year Data")
                txtPath.Text = String.Empty
                File.Delete(rollOverDb)
                Exit Sub
            End If

            Dim backupRestoreBll = New BackupRestoreVm()
            ' A file that passes the SQLite check but is a current-year backup is rejected the
            ' same way, and its temp copy is deleted.
            If backupRestoreBll.IsCurrentYearBackup(rollOverDb) = True Then
                MsgBox("This is not a correct database.", MsgBoxStyle.Critical, "Import Prior Year Data")
                txtPath.Text = String.Empty
                File.Delete(rollOverDb)
                Exit Sub
            End If

            lblMessage.Text = "Connect Prior Year Data..."
            lblMessage.Refresh()

            Dim dtBusinessEntity As New DataTable
            ' An empty return means failure here; a non-empty one is a success message. The one
            ' error text compared below is also treated as failure.
            Dim ErrorMessage As String = _vmPopup.LinkPreviousBusinessEntity(rollOverDb, dtBusinessEntity)

            If (ErrorMessage = String.Empty) OrElse (ErrorMessage = "This DB file is not a corrrect database.") Then
                MsgBox("Please select other tax database.", MsgBoxStyle.Exclamation, "Import Prior Year Data")
                lblMessage.Text = ""
                lblMessage.Refresh()
                txtPath.Text = String.Empty
                txtPath.Width = 330
                cmdBrowse.Visible = True
                Exit Sub
            End If

            Dim dtPayers As New DataTable
            ' Same convention: non-empty means payers were found, and that text is shown in the
            ' status label.
            Dim returnMessage As String = _vmPopup.LinkPreviousPayers(rollOverDb, dtPayers)

            If (returnMessage <> String.Empty) Then
                dgvPayers.DataSource = dtPayers
                dgvPayers.Refresh()
                lblMessage.Text = ("Payers:  " & returnMessage)
                lblMessage.Refresh()
                Dim dtRecipients As New DataTable
                ' Recipients are optional; with none, the grid is just emptied and loading goes
                ' on.
                Dim strMessage As String = _vmPopup.LinkPreviousRecipients(rollOverDb, dtRecipients)
                If (strMessage <> String.Empty) Then
                    dgvRecipients.DataSource = dtRecipients
                    dgvRecipients.Refresh()
                Else
                    dgvRecipients.Rows.Clear()
                    dgvRecipients.Refresh()
                End If
                Dim dt As New DataTable
                Call _vmPopup.LinkPreviousEfile(rollOverDb, dt)
                dgvEfile.DataSource = dt
                dgvEfile.Refresh()

                Dim dtStateId As New DataTable
                Call _vmPopup.LinkPreviousStateId(rollOverDb, dtStateId)
                ' With payers already in the current database only one-at-a-time import is
                ' offered. Setting optSingleCompany.Checked may raise its CheckedChanged handler,
                ' which calls this method again; that nested call finds the option already
                ' checked, so it goes no deeper.
                If _bPayerExists = True Then
                    optAllCompanies.Enabled = False
                    optSingleCompany.Enabled = True
                    optSingleCompany.Checked = True
                    lblMessage.Text = ""
                    lblMessage.Refresh()
                Else 'enable both buttons
                    optAllCompanies.Enabled = True
                    optSingleCompany.Enabled = True
                    lblMessage.Text = "Select " & _strAllFilers & " or " & _strSingleFiler & " to import"
                    lblMessage.Refresh()
                End If

                ' The same payer table feeds whichever list matches the checked option; the other
                ' list stays unbound.
                If optAllCompanies.Checked = True Then

                    lstCompanies.DataSource = dtPayers
                    lstCompanies.DisplayMember = "TaxIdAndName"
                    lstCompanies.ValueMember = "CompanyId"

                ElseIf optSingleCompany.Checked = True Then

                    lstCompany.DataSource = dtPayers
                    lstCompany.DisplayMember = "TaxIdAndName"
                    lstCompany.ValueMember = "CompanyId"
                    ' Binding selects the first row by default; clearing it makes the user pick a
                    ' payer, and an index of -1 also makes lstCompany_SelectedValueChanged return
                    ' early.
                    lstCompany.ClearSelected()
                    lstCompany.SelectedIndex = -1
                End If

            ElseIf returnMessage = String.Empty Then
                MsgBox("Please select other tax database.", MsgBoxStyle.OkOnly, "Import Prior Year Data")
                lblMessage.Text = ""
                lblMessage.Refresh()
                txtPath.Width = 330
                cmdBrowse.Visible = True
                Exit Sub
            End If

        End If

        txtPath.Width = 330
        cmdBrowse.Visible = True


        ' Runs even when no path was set. Any bound single list switches the form into
        ' single-payer mode and shows the payer count, e.g. "Total Payers:   12".
        If lstCompany.Items.Count > 0 Then
            lstCompanies.Visible = False
            lstCompany.Visible = True
            optSingleCompany.Checked = True
            lblDatabase.Text = _strSingleMsg
            lblDatabase.Refresh()

            Dim total As Int32 = lstCompany.Items.Count
            lblMessage.Text = (_strFilers & CStr(total))
            lblMessage.Refresh()

        End If

    End Sub

    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click


        If optAllCompanies.Checked = True OrElse optSingleCompany.Checked = True Then

            ' AndAlso binds tighter than OrElse, so this reads as (all mode with an empty
            ' all-list) or (single mode with an empty single-list).
            If (lstCompanies.Items.Count = 0) AndAlso optAllCompanies.Checked = True OrElse
               (optSingleCompany.Checked = True AndAlso lstCompany.Items.Count = 0) Then
                MsgBox("No records found.", MsgBoxStyle.Exclamation, "Import Prior Year Data")
                Return
            End If

            If optAllCompanies.Checked = True Then

                lblMessage.Text = ("Import " & _lastYearDb & " Data...")

                ' Each Refresh repaints the label immediately, because the copy calls that follow
                ' run on the UI thread and would otherwise keep the progress text from showing.
                lblMessage.Refresh()
                lblMessage.Text = "Copy payer data..."
                lblMessage.Refresh()
                _vmPopup.CreateBusinessEntityAllPayers()
                lblMessage.Text = "Copy recipient data..."
                lblMessage.Refresh()

                _vmPopup.CreateBusinessEntityAllRecipients()

                _vmPopup.CreateEfileAccountforPreparer()
                lblMessage.Text = (_lastYearDb & " data has been imported.")
                lblMessage.Refresh()
                ' Swaps in the finished picture and shrinks the form to 270 high once the whole
                ' database has been rolled over.
                picImport_0.Visible = False
                picImport_1.Visible = True
                Me.Height = 270
            End If

            If optSingleCompany.Checked = True Then
                'Check If Company Is Selected
                If lstCompany.SelectedIndex = -1 Then
                    StringUtil.RetVar = MyMsg.XMsgBox(("Please select a " & _strFiler & " from the list to import."), "Import Prior Year Data", MyMsg.FlagType.vbQuestion)
                    Exit Sub
                End If
                ' The single-payer path resets the business entity description before copying,
                ' then copies the payer, its recipients and the preparer's e-file account, all
                ' keyed by the selected CompanyId.
                _vmPopup.ResetBusinessEntityDescription()
                lblMessage.Text = "Copy " & _strFiler & " data..."
                lblMessage.Refresh()

                Dim payerId As String = lstCompany.SelectedValue.ToString()
                _vmPopup.CreateBusinessEntitySinglePayer(payerId)

                lblMessage.Text = "Copy recipient data..."
                lblMessage.Refresh()
                _vmPopup.CreateBusinessEntityRecipientsOfOnePayer(payerId)
                _vmPopup.CreateEfileAccountforPreparer()
                lblMessage.Text = "One " & _strFiler & " rolled over."
                lblMessage.Refresh()

                dgvPayers.Refresh()
                dgvRecipients.Refresh()

                'remove from combobox, refresh it and display count
                DirectCast(lstCompany.SelectedItem, DataRowView).Delete()
                lstCompany.Refresh()
                lstCompany.SelectedIndex = -1
                ' Count after removal, e.g. 5 payers before an import show as "Total Payers:   4".
                lblMessage.Text = (_strFilers & CStr(lstCompany.Items.Count))

                lblMessage.Refresh()

                MsgBox("One " & _strFiler & " is rolled over.", MsgBoxStyle.Information, "Roll Over Data")
                ' After a single import the all-payers option stays disabled, so already-copied
                ' payers are not imported again in bulk.
                optAllCompanies.Enabled = False
            End If
            ' Set after either import path finishes; the early Exit Sub for a missing selection
            ' skips it.
            BaseVm.BRollover = True
        End If
    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rdVM = New RolloverDataVm()
        ' The caption set on the option button decides all later wording: exactly "All Payers"
        ' gives payer/payee text, anything else gives company/employee text.
        If optAllCompanies.Text = "All Payers" Then
            _strFiler = strPayer
            _strFilers = "Total Payers:   "
            _strPayees = "Total Payees:  "
        Else
            _strFiler = strCompany
            _strFilers = "Total Companies:  "
            _strPayees = "Total Employees:  "
        End If

        _strAllFilers = optAllCompanies.Text
        _strSingleFiler = optSingleCompany.Text

        lstCompany.Visible = True
        lstCompanies.Visible = False
        lblHeader.Text = ("All previous year data has been imported successfully.")
        lblHeader.Refresh()

        Me.Text = "Prior Year Data Import"
        lblDatabase.Text = ("There is more than one software data file on your computer." & vbCrLf)
        lblDatabase.Text = lblDatabase.Text & "Click Browse to locate the data file (" & rdVM.PriorDb() & ") you want to import."
        ' Must follow the wording choice above, since it embeds _strFiler.
        _strSingleMsg = ("Select a " & _strFiler & " from the list then click IMPORT to roll over.")

        If txtPath.Text = "" Then
            Dim findLocation As String = rdVM.DisplayPriorYearLocation()
            ' "Not Found" is the view model's sentinel for no installed prior-year data. The form
            ' then stays open with only Browse as the way forward.
            If findLocation <> "Not Found" Then
                txtPath.Text = findLocation
            Else
                Dim strErr = "No prior year tax software found." & vbCrLf
                MsgBox(strErr, MsgBoxStyle.Information, "Import Prior Year Data")
                strErr = strErr & "Click Browse to locate the data file (" & rdVM.PriorDb() & ") you want to import."
                Me.lblDatabase.Text = strErr
                Exit Sub
            End If
        End If
        If txtPath.Text <> "" Then
            lblDatabase.Text = String.Empty
            lblDatabase.Refresh()
            cmdBrowse.Visible = True
            ' Opens the found database right away, so the lists are filled before the form is
            ' first shown.
            cmdOpen_Click(sender, e)
        End If

    End Sub

    Private Sub optAllCompanies_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllCompanies.CheckedChanged
        If optAllCompanies.Checked = True Then
            If txtPath.Text <> "" Then
                ' Unbinding the single list first makes the reopen bind only lstCompanies, since
                ' all mode is now checked.
                lstCompany.DataSource = Nothing
                lblDatabase.Text = _strSingleMsg
                lblDatabase.Refresh()
                cmdOpen_Click(eventSender, eventArgs)
            End If

            If lstCompanies.Items.Count > 0 Then
                lstCompanies.Visible = True
                lstCompany.Visible = False
                ' All mode imports every payer, so every row is shown as selected.
                For i As Integer = 0 To lstCompanies.Items.Count - 1 Step 1
                    lstCompanies.SetSelected(i, True)
                Next
                optAllCompanies.Checked = True
                cmdImport.Enabled = True
                lblDatabase.Text = "Click Import to roll over all prior year data."
                lblDatabase.Refresh()
                ' Shows payer and recipient totals for the whole database.
                DisplayTotalRecords()
            End If
        End If
    End Sub

    Private Sub optSingleCompany_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSingleCompany.CheckedChanged
        If optSingleCompany.Checked = True Then
            If txtPath.Text <> "" AndAlso txtPath.Text <> "" Then
                ' Mirror of the all-payers handler. Import stays disabled until lstCompany_Click
                ' confirms the chosen payer is not already in the current database.
                lstCompanies.DataSource = Nothing
                lblDatabase.Text = _strSingleMsg
                lblDatabase.Refresh()
                cmdOpen_Click(eventSender, eventArgs)
                cmdImport.Enabled = False
            End If
        End If
    End Sub

    Private Sub ClearCompanyList()
        lstCompanies.DataSource = Nothing
        lstCompany.DataSource = Nothing
        dgvPayers.DataSource = Nothing
        dgvRecipients.DataSource = Nothing
        dgvEfile.DataSource = Nothing
        ' Items are cleared only after unbinding, because a ListBox's Items cannot be changed
        ' while DataSource is set.
        If lstCompany.Items.Count > 0 Then lstCompany.Items.Clear()
        If lstCompanies.Items.Count > 0 Then lstCompanies.Items.Clear()
        lblMessage.Text = String.Empty
        lblMessage.Refresh()
    End Sub

    Private Sub CheckCurrentDb()
        _bPayerExists = False
        ' This local shadows the _vmPopup field, so the view model that cmdOpen_Click creates next
        ' is not replaced here.
        Dim _vmPopup = New RolloverDataVm()
        Dim test As Boolean = _vmPopup.PayerTableExist()
        _bPayerExists = test
    End Sub

    Private Sub DisplayTotalRecords()
        Dim totalPayers As Int32 = lstCompanies.Items.Count
        Dim totalPayees As Int32

        If dgvRecipients.RowCount > 0 Then
            ' One grid row is left out of the count, e.g. 11 grid rows give 10 payees.
            totalPayees = dgvRecipients.RowCount - 1
        Else
            totalPayees = 0
        End If

        lblMessage.Text = _strFilers & CStr(totalPayers) & vbCrLf
        lblMessage.Text = lblMessage.Text + _strPayees & CStr(totalPayees)
        lblMessage.Refresh()

        lblTotalPayers.Text = CStr(totalPayers)
        lblTotalPayers.Refresh()
        lblTotalPayees.Text = CStr(totalPayees)
        lblTotalPayees.Refresh()
    End Sub

    Private Sub RollOverData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ClearCompanyList()
            ' The form is disposed after clearing the lists, so the dialog cannot be shown again
            ' once closed.
            e.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Roll Over Data")
        End Try
        Me.Dispose()
    End Sub

    Private Sub lstCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompany.Click
        If lstCompany.Items.Count = 0 Then Exit Sub
        If IsNothing(lstCompany.SelectedValue) Then Exit Sub
        Dim payerId As String = lstCompany.SelectedValue.ToString()
        ' Checks the current database, not the prior-year copy, for a payer with this id.
        Dim IfExists As Boolean = _vmPopup.PayerExist(payerId)
        Dim msg = "This " & _strFiler & " is already in the current database."

        If IfExists = True Then
            cmdImport.Enabled = False
            MsgBox(msg, MsgBoxStyle.Information, "Import Prior Year Data")
            ' With one payer left, the selection is cleared so the already-present payer is not
            ' left selected.
            If lstCompany.Items.Count < 2 Then
                lstCompany.SelectedIndex = -1
            End If
        Else
            cmdImport.Enabled = True
        End If
    End Sub

    Private Sub lstCompany_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompany.SelectedValueChanged
        If lstCompany.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim payerId As String = lstCompany.SelectedValue.ToString()
        ' Values that are not numeric ids are ignored, so only a real CompanyId loads recipients.
        If IsNumeric(payerId) Then
            Dim dt As New DataTable
            Dim strMessage As String = _vmPopup.ListOfRecipientsPerPayer(payerId, dt)
            Dim totalEmployee As Int32
            If strMessage <> String.Empty Then
                dgvRecipients.DataSource = dt
                dgvRecipients.Refresh()
                ' Same one-row adjustment as DisplayTotalRecords; in the empty branch
                ' totalEmployee keeps its default of 0.
                totalEmployee = dgvRecipients.RowCount - 1
                lblMessage.Text = (_strPayees & CStr(totalEmployee))
                lblMessage.Refresh()
            Else
                dgvRecipients.DataSource = Nothing
                dgvRecipients.Rows.Clear()
                dgvRecipients.Refresh()
                lblMessage.Text = (_strPayees & CStr(totalEmployee))
                lblMessage.Refresh()
            End If
        End If
    End Sub

    Private Sub txtPath_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPath.Enter

        ' Entering the path box drops the payer selection, so a new path starts with nothing
        ' selected.
        If (lstCompany.SelectedIndex > -1) Then
            lstCompany.SelectedIndex = -1
        End If

    End Sub

    Private Sub lstCompanies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompanies.Click
        Try
            ' A click on the all-payers list reselects every item, so the user cannot narrow the
            ' bulk import to some payers.
            For i As Int32 = 0 To lstCompanies.Items.Count - 1
                lstCompanies.SetSelected(i, True)
            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
