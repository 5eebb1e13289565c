' Lists payers in a grid bound to a MasterPayersVm and shows the clicked payer's recipient data in
' the embedded ucFilerDetails control. The constructor builds the view model from the host view
' model and relabels the form for ACA software. Load binds the grid, fetching data first when the
' list is empty or the rollover flag is set. Adding a payer opens a modal Filer dialog, then
' refetches through Rebind and resets the details control to an empty FilerVm.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel

Friend Class ManagePayersAndRecipients
    ReadOnly _currMdiHostVm As MdiHostVm
    ReadOnly _vm As MasterPayersVm
    ''' <summary>
    ''' Set True at construction and again at the end of Load; the first grid selection change sets
    ''' it back to False.
    ''' </summary>
    Dim _bIsLoading As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The same host view model is kept for the Filer dialog and the details control. The labels
    ''' change only when the host's TaxSoftware string contains "ACA Software"; otherwise the
    ''' designer text stays.
    ''' </summary>
    Public Sub New(currentMdiHostVm As MdiHostVm)
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm

        _vm = New MasterPayersVm(currentMdiHostVm)

        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then

            lbPayerList.Text = "Company:"

            btnNewPayer.Text = "Add New Company"

            Text = "Manage Companies and Employees"

            ucFilerDetails.lbPayerDetails.Text = "Company Details:"
            ucFilerDetails.lbRecipientList.Text = "Employees:"

            ucFilerDetails.lbSearch.Text = "Search (Employees)"
            ucFilerDetails.cmdImport.Text = "Import Employees"
            ucFilerDetails.btnNewRecipient.Text = "Add Employees Manually"
            ucFilerDetails.btnRecipientEdit.Text = "View / Edit Employee"

        End If

    End Sub

    Public Sub GetData()

        _vm.GetData()

    End Sub
    ''' <summary>
    ''' Runs after the new-payer dialog closes, so the refetch in Rebind sees any payer saved there.
    ''' </summary>
    Public Sub CopyVmToView()

        If cboCompany.InvokeRequired Then

        End If

        ' The payer list is read again, so a payer just added or changed shows.
        Rebind()

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnNewPayer_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btnNewPayer.Click

        Dim f As New Filer(_currMdiHostVm, Nothing, Nothing, Filer.EntityTypeEnum.Filer)

        ' When SoftwareVersion is 1, the dialog keeps only company fields: the SSN option is
        ' disabled, the state ID and kind controls are hidden, the contact fields move up into the
        ' freed space and the form shrinks to 445 by 405.
        If _currMdiHostVm.SoftwareVersion = 1 Then

            f.Text = "New Company"
            f.lbTaxId.Text = "Company TIN:"
            f.optSSN.Enabled = False
            f.lbPayerName.Text = "Company Name:"
            f.lbStateId.Visible = False
            f.btStateId.Visible = False
            f.lbKind.Visible = False
            f.cboKindOfEmployer.Visible = False
            f.lbType.Visible = False
            f.cboKindOfPayer.Visible = False
            f.lbContactName.Location = New Point(4, 8)
            f.txtContactName.Location = New Point(130, 8)
            f.lbContactEmail.Location = New Point(5, 27)
            f.txtContactEmail.Location = New Point(130, 27)
            f.Size = New Size(445, 405)
        End If
        f.StartPosition = FormStartPosition.CenterParent
        f.lbPhone.Font = New System.Drawing.Font(f.lbPhone.Font, FontStyle.Bold)
        ' ShowDialog blocks, so the dispose and refetch below run only after the dialog closes.
        f.ShowDialog()
        f.Dispose()
        CopyVmToView()
        ' After the refetch no payer is selected, so the details control gets an empty FilerVm and
        ' its recipient buttons stay disabled until a row is clicked.
        If dgvFiler.Rows.Count > 0 Then dgvFiler.Rows(0).Selected = False

        ucFilerDetails.CurrentFilerVm = New FilerVm
        ucFilerDetails.CurrentMdiHostVm = _currMdiHostVm
        ucFilerDetails.lblTIN.Visible = False
        ucFilerDetails.txtSearch.Text = String.Empty

        ucFilerDetails.btnNewRecipient.Enabled = False
        ucFilerDetails.cmdImport.Enabled = False
        ucFilerDetails.btnRecipientEdit.Enabled = False
    End Sub

    Private Sub cmdTaxForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxForm.Click
        Dim msg As String = "You must create at least one payer before you can create a tax form."
        ' The grid row count stands for the payer count; with no rows the form stays open.
        If Me.dgvFiler.Rows.Count = 0 Then
            MsgBox(msg, MsgBoxStyle.Critical, _currMdiHostVm.TaxSoftware)
            Exit Sub
        End If

        ' Reuses the close handler so this form closes before the popup menu on MdiHost is shown.
        cmdClose_Click(eventSender, eventArgs)
        MdiHost.mnuPopup1.Visible = True
    End Sub
    Private Sub btnReloadData_Click(sender As Object, e As EventArgs) Handles btnReloadData.Click
        GetData()
    End Sub


    Private Sub cboCompany_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCompany.SelectedValueChanged
        txtPayerName.Text = cboCompany.Text
    End Sub

    Private Sub MasterPayers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        dgvFiler.AutoGenerateColumns = False
        dgvFiler.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        dgvFiler.DefaultCellStyle.Font = New Font("Arial", 9)

        Dim x As Form
        x = MdiHost
        Me.MdiParent = x

        ' Data is fetched only when the view model holds no filers or after a rollover. The flag
        ' is cleared so later loads reuse the list already held.
        If _vm.Filers.Count = 0 OrElse BaseVm.BRollover Then
            Me.Cursor = Cursors.WaitCursor
            GetData()

            BaseVm.BRollover = False
            Me.Cursor = Cursors.Default
        End If


        ' AutoGenerateColumns is off, so only the designer-defined columns show.
        dgvFiler.DataSource = _vm.Filers

        dgvFiler.ClearSelection()
        ' Row 0 is deselected as well, in case the grid selected it when bound.
        If _vm.Filers.Count > 0 Then dgvFiler.Rows(0).Selected = False

        txtPayerName.Text = Selectpayer

        _bIsLoading = True

        MyMsg.FlushMemory()
    End Sub
    ''' <summary>
    ''' Refetches through the view model, reassigns Filers to the grid and clears the selection so
    ''' no payer looks chosen.
    ''' </summary>
    Public Sub Rebind()
        GetData()
        dgvFiler.DataSource = _vm.Filers
        dgvFiler.ClearSelection()
    End Sub

    Private Sub dgvFiler_SelectionChanged(sender As Object, e As EventArgs) Handles dgvFiler.SelectionChanged
        txtPayerName.Text = cboCompany.Text
        If _bIsLoading Then
            _bIsLoading = False
        End If
    End Sub
    Private Sub cboCompany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCompany.SelectedIndexChanged

        txtPayerName.Text = cboCompany.Text
    End Sub

    Private Sub cboCompany_Click(sender As Object, e As EventArgs) Handles cboCompany.Click

        ' The grid is re-enabled and rebound only when the payer text holds a name, not empty and
        ' not the "Select Payer" prompt, and the combo has an item selected.
        If txtPayerName.Text <> "" AndAlso txtPayerName.Text <> Selectpayer Then

            Select Case cboCompany.SelectedIndex

                Case Is > -1

                    dgvFiler.Enabled = True
                    dgvFiler.DataSource = _vm.Filers

            End Select


        End If

    End Sub

    Private Sub cboCompany_GotFocus(sender As Object, e As EventArgs) Handles cboCompany.GotFocus

        ' Shows the prompt when the field is empty on focus; cboCompany_Click treats that text as
        ' no selection.
        If txtPayerName.Text = "" Then

            txtPayerName.Text = Selectpayer

        End If

    End Sub
    Private Const Selectpayer As String = "Select Payer"

    Private Sub ManagePayersAndRecipients_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Clearing CurrentCell as well as the selection leaves no row highlighted when the form
        ' first appears.
        dgvFiler.CurrentCell = Nothing
        dgvFiler.ClearSelection()
    End Sub

    Private Sub dgvFiler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFiler.CellClick
        Try
            If dgvFiler.Rows.Count > 0 Then
                Dim fVm As New FilerVm
                ' A RowIndex of -1 is the header row, which loads nothing.
                If e.RowIndex > -1 Then
                    ' The first selected cell's value is taken as the filer ID; CInt throws on a
                    ' non-numeric value, which lands in the Catch below.
                    Dim FilerId As String = dgvFiler.SelectedCells(0).Value.ToString
                    Me.Cursor = Cursors.WaitCursor
                    fVm.GetPayerRecipientData(CInt(FilerId))
                    Me.Cursor = Cursors.Default

                    ucFilerDetails.CurrentFilerVm = fVm
                    ucFilerDetails.CurrentMdiHostVm = _currMdiHostVm
                    ucFilerDetails.lblTIN.Visible = True
                    ucFilerDetails.txtSearch.Text = String.Empty

                    MyMsg.FlushMemory()
                End If

            End If
        Catch ex As Exception
            ' The cursor is reset here because the exception may be raised between setting and
            ' restoring the wait cursor.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, , "Manage Payers/Recipients")
        End Try
    End Sub

    Private Sub dgvFiler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFiler.CellContentClick

    End Sub
End Class
