' Shows one filer and its recipients in a grid, and opens modal dialogs to edit the filer, add or
' edit a recipient, or import recipients from Excel. It holds two view models, the filer and the
' host, and CopyVmToView fills the labels only once both are set. After each dialog closes, the
' control reloads the recipient list from the filer view model, rebinds the grid and updates the
' count label. Search text filters the in-memory recipient list into a new list that the grid then
' shows.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities


Public Class FilerUc


    ''' <summary>
    ''' Host view model. It is passed to every dialog, gives the software version used to relabel
    ''' dialogs, and runs the country lookup query. While it is Nothing, CopyVmToView does nothing.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Filer view model. Its Recipients list feeds the grid, and an Id of 0 is treated as no filer.
    ''' </summary>
    Private _vm As FilerVm

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Property CurrentFilerVm() As FilerVm
        Get

           
            Return _vm

        End Get
        Set(ByVal value As FilerVm)
            ' Bindings are set before the view is copied. Because CopyVmToView exits until the
            ' host view model is also set, the two properties can be assigned in either order, and
            ' the second assignment fills the view.
            _vm = value
            SetBindings()
            CopyVmToView()
        End Set
    End Property

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get


            Return _currMdiHostVm

        End Get
        Set(ByVal value As MdiHostVm)
            ' Setting the host also refreshes the view, so labels appear once both view models are
            ' present.
            _currMdiHostVm = value
            CopyVmToView()
        End Set
    End Property


    ''' <summary>
    ''' Switches each binding on the grid control itself to update its source on every property
    ''' change rather than on validation. Column-level bindings are not touched, and nothing happens
    ''' while no filer view model is set.
    ''' </summary>
    Private Sub SetBindings()
        If _vm IsNot Nothing Then

            For Each binding As Binding In dgvRecipients.DataBindings
                If binding.DataSourceUpdateMode <> DataSourceUpdateMode.OnPropertyChanged Then
                    binding.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
                End If
            Next
        End If
    End Sub


    Public Sub CopyVmToView()
        ' Or evaluates both sides, so CurrentMdiHostVm is read even when _vm is Nothing.
        If _vm Is Nothing Or CurrentMdiHostVm Is Nothing Then Exit Sub


        With _vm
            lblTaxId.Text = .TaxId
            lblFilerName1.Text = .EntityName1
            lblFilerName2.Text = .EntityName2
            lblTotalRecipients.Text = .CountOfRecipients

            ' -------- Payer Address --------
            Dim locAddress As String = .EntityAddress.AddressLines1And2
            ' Trailing spaces and commas are stripped in any mix, so "12 Main St, " becomes "12
            ' Main St".
            locAddress = locAddress.TrimEnd(New [Char]() {" "c, ","c})
            Dim locCity As String
            Dim locCountryCode As String = .EntityAddress.CountryCode
            Dim locCountry As String

            ' Single quotes in the code are doubled so the code stays one quoted literal in the
            ' query text.
            Dim locCountrySql As String = "Select Name FROM lkupCountry WHERE Code = '" & Replace(locCountryCode, "'", "''") & "'"
            ' A blank or unknown country code finds no row and leaves the country empty.
            Dim locCountryTable As DataTable = CurrentMdiHostVm.GetDetails(locCountrySql)
            If locCountryTable.Rows.Count > 0 Then
                locCountry = locCountryTable.Rows(0).Item("Name").ToString()
            Else
                locCountry = String.Empty
            End If

            ' The country name follows two spaces, for example "Toronto, ON, M5V" plus "Canada"
            ' gives "Toronto, ON, M5V  Canada".
            locCity = .EntityAddress.CityProvincePostal & "  " & locCountry
            ' When the composed text contains ", , ," the whole line, country included, is
            ' cleared.
            If locCity.Contains(", , ,") Then locCity = String.Empty
            Dim locPhone As String = .Phone.Number
            lblPayerAddress.Text = locAddress & ControlChars.NewLine & locCity & ControlChars.NewLine & locPhone

            ' -------- Recipients List  -------
            dgvRecipients.AutoGenerateColumns = False
            ' Reapplies the current search text, so a refresh keeps the user's filter.
            SetListOfRecipients(txtSearch.Text)

            ' Search controls appear when more than 8 rows are listed after filtering, or while
            ' search text is set. For example, with no search text 9 rows shows them and 8 hides them.
            If dgvRecipients.RowCount > 8 OrElse txtSearch.Text <> String.Empty Then
                lbSearch.Visible = True
                txtSearch.Visible = True
            Else
                lbSearch.Visible = False
                txtSearch.Visible = False
            End If

            ' Enable / Disable controls based on the presence of data
            If _vm.Id = 0 Then
                lblFilerName1.Visible = False
                lblFilerName2.Visible = False
                lblTaxId.Visible = False
                lblPayerAddress.Visible = False
                lblTIN.Visible = False
                btnEditFilerDetails.Enabled = False
                btnRecipientEdit.Enabled = False
                cmdImport.Enabled = False
                btnNewRecipient.Enabled = False

            Else
                lblFilerName1.Visible = True
                lblFilerName2.Visible = True
                lblTaxId.Visible = True
                lblPayerAddress.Visible = True
                lblTIN.Visible = True
                btnEditFilerDetails.Enabled = True
                btnRecipientEdit.Enabled = True
                cmdImport.Enabled = True
                btnNewRecipient.Enabled = True

            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the Filer dialog in filer mode on the shared view model. In ACA mode it relabels the
    ''' dialog as a company, hides the state and kind fields, and moves the contact fields to the
    ''' top, into the space those fields used.
    ''' </summary>
    Private Sub btnEditFilerDetails_Click(sender As Object, e As EventArgs) Handles btnEditFilerDetails.Click


        '*******************************************************************************
        ' This sub routine opens a Filer with datasource of the current filer view model
        '*******************************************************************************

        Dim filerDialog As New Filer(_currMdiHostVm, _vm, Nothing, Filer.EntityTypeEnum.Filer)

        ' edit the text and text locations for the form/dialog
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACASoftware Then

            filerDialog.Text = "Edit Company"
            filerDialog.lbTaxId.Text = "Company TIN:"
            filerDialog.optSSN.Enabled = False
            filerDialog.lbPayerName.Text = "Company Name:"
            filerDialog.lbStateId.Visible = False
            filerDialog.btStateId.Visible = False
            filerDialog.lbKind.Visible = False
            filerDialog.cboKindOfEmployer.Visible = False
            filerDialog.lbType.Visible = False
            filerDialog.cboKindOfPayer.Visible = False

            filerDialog.lbContactName.Location = New System.Drawing.Point(4, 8)
            filerDialog.txtContactName.Location = New System.Drawing.Point(130, 8)
            filerDialog.lbContactEmail.Location = New System.Drawing.Point(5, 27)
            filerDialog.txtContactEmail.Location = New System.Drawing.Point(130, 27)
            filerDialog.Size = New System.Drawing.Size(475, 405)
        End If


        ' The enum descriptions are bound as Key/Value pairs, so the description is shown and the
        ' key is the selected value. Both combo lists are filled before GetData runs on the
        ' dialog.
        filerDialog.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        filerDialog.cboKindOfPayer.DisplayMember = "Value"
        filerDialog.cboKindOfPayer.ValueMember = "Key"


        filerDialog.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        filerDialog.cboKindOfEmployer.DisplayMember = "Value"
        filerDialog.cboKindOfEmployer.ValueMember = "Key"

        filerDialog.GetData()

        'edit the label to bold, remove email fields, reset the width
        filerDialog.lbPhone.Font = New Font(filerDialog.lbPhone.Font, FontStyle.Bold)
        filerDialog.lbContactName.Font = New Font(filerDialog.lbContactName.Font, FontStyle.Bold)
        filerDialog.lbRecipientEmail.Visible = False
        filerDialog.txtEmail.Visible = False
        filerDialog.Width = 475

        'open the form
        filerDialog.StartPosition = FormStartPosition.CenterParent
        ' The dialog is modal, with this control as owner, so CenterParent centers it over the
        ' control.
        filerDialog.ShowDialog(Me)
        filerDialog.Dispose()

        ' Reload is read only after the dialog has closed, through the view model the dialog
        ' shared.
        If _vm.Reload = 1 Then
            ' The parent form must be a ManagePayersAndRecipients for its Rebind to run.
            TryCast(Me.ParentForm, ManagePayersAndRecipients).Rebind()

            CurrentFilerVm.GetData(CurrentFilerVm.Id)

            'check to see if there is data, i.e., filer exists, if get data return nothing
            If CurrentFilerVm.GetData(CurrentFilerVm.Id) IsNot Nothing Then
                dgvRecipients.DataSource = CurrentFilerVm.Recipients
                lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString

            Else
                ' When the filer can no longer be loaded, an empty view model with an empty
                ' recipient list takes its place. Assigning the property runs SetBindings and
                ' CopyVmToView.
                CurrentFilerVm = New FilerVm
                CurrentFilerVm.Recipients = New BindingList(Of RecipientVm)
            End If

            CopyVmToView()
        End If

    End Sub


    ''' <summary>
    ''' Runs the Excel import modally, then detaches and clears the grid before reloading recipients
    ''' with GetPayerRecipientData. The full list is rebound, so any search filter is not reapplied
    ''' here.
    ''' </summary>
    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        Dim importvm As New ExcelImport(_currMdiHostVm, _vm)

        importvm.ShowDialog()
        importvm.Dispose()
        dgvRecipients.DataSource = Nothing
        dgvRecipients.Rows.Clear()
        dgvRecipients.Refresh()

        CurrentFilerVm.GetPayerRecipientData(CurrentFilerVm.Id)

        dgvRecipients.DataSource = CurrentFilerVm.Recipients
        dgvRecipients.Refresh()
        lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString

    End Sub

    Private Sub ucRecipients_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipients.CellDoubleClick
        ' PerformClick raises Click only when the button can be selected, so a disabled edit
        ' button also blocks editing by double-click.
        btnRecipientEdit.PerformClick()
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        ' Each keystroke refilters the list.
        SetListOfRecipients(txtSearch.Text)
    End Sub
    ''' <summary>
    ''' Empty search text keeps every recipient. Otherwise the match is case-insensitive against
    ''' TaxIdAndEntityName or AvailableCompanyName, so "smi" matches "Smith". ToList binds a
    ''' snapshot, which the grid shows until the next call.
    ''' </summary>
    Private Sub SetListOfRecipients(searchText As String)
        'Get the list of receipients related to the Filer as per the searchtext
        Me.dgvRecipients.DataSource = _vm.Recipients.Where(
            Function(r) searchText = String.Empty _
                OrElse (r.TaxIdAndEntityName.ToLower().Contains(searchText.ToLower()) _
                        Or r.AvailableCompanyName.ToLower().Contains(searchText.ToLower()))
            ).ToList
    End Sub

    Private Sub btnDeleteFiler_Click(sender As Object, e As EventArgs) Handles btnDeleteFiler.Click
        MsgBox(String.Format("Are you sure you want to delete the Payer/Company '{0}' and all of its Recipient data?", _vm.LocationAndName), _
               MsgBoxStyle.Critical, _
               "Delete Payer and Recipients")
    End Sub

    ''' <summary>
    ''' Opens the Filer dialog in recipient mode with no recipient, so it starts blank. After the
    ''' dialog closes, CopyVmToView refreshes the labels, the search filter and the search
    ''' visibility.
    ''' </summary>
    Private Sub btnNewRecipient_Click(sender As Object, e As EventArgs) Handles btnNewRecipient.Click

        '*******************************************************************************
        ' This sub routine opens a recipient with a blank data source 
        '*******************************************************************************
        Dim newRecipientDialog As New Filer(_currMdiHostVm, _vm, Nothing, Filer.EntityTypeEnum.Recipient)
        ' The literal "save" is handed to the dialog's CheckSave.
        newRecipientDialog.CheckSave = "save"

        If Not _currMdiHostVm Is Nothing Then


            ' edit the text and text locations for the form/dialog
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACASoftware Then

                newRecipientDialog.Text = "New Employee"
                newRecipientDialog.lbTaxId.Text = "Employee TIN:"
                newRecipientDialog.optEIN.Visible = False
                newRecipientDialog.lbPayerName.Text = "Company Name:"
                newRecipientDialog.lbAlternateName.Visible = False
                newRecipientDialog.txtRecipientNameAlternate.Visible = False
                ' In ACA mode the EIN option is hidden, and the SSN option is moved into its
                ' place.
                newRecipientDialog.optSSN.Location = New System.Drawing.Point(265, 33)
            End If

            newRecipientDialog.splitFilerVsRecipientContactInfo.Size = New System.Drawing.Size(435, 70)
            newRecipientDialog.Size = New System.Drawing.Size(475, 400)

            newRecipientDialog.StartPosition = FormStartPosition.CenterParent
            newRecipientDialog.ShowDialog()
            newRecipientDialog.Dispose()

            '         refresh the display
            CopyVmToView()


        End If

    End Sub


    ''' <summary>
    ''' Edits run only when exactly one row is selected and that row is bound to a RecipientVm.
    ''' Otherwise the method returns without a message.
    ''' </summary>
    Private Sub btnRecipientEdit_Click(sender As Object, e As EventArgs) Handles btnRecipientEdit.Click
        If dgvRecipients.Rows.Count <= 0 Then
            Return
        End If

        If dgvRecipients.SelectedRows.Count <> 1 Then
            Return
        End If

        Dim locRecipientVm As RecipientVm = TryCast(dgvRecipients.SelectedRows(0).DataBoundItem, RecipientVm)
        If locRecipientVm Is Nothing Then
            Return
        End If

        Dim locRecipient As New Filer(_currMdiHostVm, _vm, locRecipientVm, Filer.EntityTypeEnum.Recipient)
        If _currMdiHostVm Is Nothing Then Return


        ' edit the text and text locations for the form/dialog
        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then

            locRecipient.Text = "Edit Employee"
            locRecipient.lbTaxId.Text = "Employee TIN:"
            locRecipient.optEIN.Visible = False
            locRecipient.lbPayerName.Text = "Company Name:"
            locRecipient.lbAlternateName.Visible = False
            locRecipient.txtRecipientNameAlternate.Visible = False
            locRecipient.optSSN.Location = New System.Drawing.Point(265, 33)
        End If

        locRecipient.splitFilerVsRecipientContactInfo.Size = New System.Drawing.Size(435, 70)
        locRecipient.Size = New System.Drawing.Size(475, 400)

        locRecipient.lbRecipientName.Font = New Font(locRecipient.lbRecipientName.Font, FontStyle.Bold)
        locRecipient.ShowDialog()
        locRecipient.Dispose()

        ' Reloads the filer and rebinds the full recipient list, then sets the count from the grid
        ' rows.
        CurrentFilerVm.GetData(CurrentFilerVm.Id)
        dgvRecipients.DataSource = CurrentFilerVm.Recipients
        dgvRecipients.Refresh()
        lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString

        ' If the box held text, clearing it raises TextChanged, which refilters with empty text
        ' and rebinds the grid once more.
        txtSearch.Text = String.Empty

        ' With the search now empty, visibility depends only on the row count: 9 rows shows the
        ' search controls and 8 hides them.
        If dgvRecipients.RowCount > 8 Then
            lbSearch.Visible = True
            txtSearch.Visible = True
        Else
            lbSearch.Visible = False
            txtSearch.Visible = False
        End If

    End Sub
    Private Sub dgvRecipients_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvRecipients.DataSourceChanged
        ' Repaints the grid whenever any code path swaps its data source.
        dgvRecipients.Refresh()
    End Sub

    Private Sub FilerUc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Headers use bold Arial 9 and cells use plain Arial 9.
        Me.dgvRecipients.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Me.dgvRecipients.DefaultCellStyle.Font = New Font("Arial", 9)

    End Sub
End Class
