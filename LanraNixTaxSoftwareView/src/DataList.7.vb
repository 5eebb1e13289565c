' Loads and refreshes a form that lists a selected filer's recipients in two grids: forms not
' ready for filing on top and forms ready for filing below. Load positions the form, restores the
' current filer in the company combo box and clears the grid selections. CollectingRecipients and
' the search-driven CollectingRecipientsVm both read the shared SelectedFiler and SelectedIrsForm
' and pass the grids to _vm, which fills them and updates the record counts. UnsavedPopup and
' ResetButton each route to the one user control that matches SelectedIrsForm. They ask that
' control whether it has pending edits, or clear it.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class DataList
    Inherits Form

#Region "   Form Event Handlers   "

    Private Sub DataList_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner of its container before it is shown.
        Top = 0
        Left = 0
        BringToFront()
        CopyVmToView()
        ' Clearing the selection leaves no row highlighted at load, so the selection readers below
        ' return -1 or Nothing until the user clicks a row.
        dgvRecipFormsNotReadyForFiling.ClearSelection()
        dgvRecipFormsReadyForFiling.ClearSelection()
        gbxRecipients.ForeColor = Color.Blue
        dgvRecipFormsNotReadyForFiling.ColumnHeadersDefaultCellStyle.Font =
            New Font("Arial", 9, FontStyle.Bold)
        dgvRecipFormsReadyForFiling.ColumnHeadersDefaultCellStyle.Font =
            New Font("Arial", 9, FontStyle.Bold)

        ' A CurrentFilerId of zero means no filer is preselected, so the combo box keeps its
        ' default selection.
        If CurrentFilerId <> 0 Then
            Dim filerIdx = 0
            ' Each combo item is cast to FilerVm, so every item in cboCompany must be of that
            ' type.
            For Each item As FilerVm In cboCompany.Items
                If item.Id = CurrentFilerId Then
                    filerIdx = cboCompany.Items.IndexOf(item)
                    txtCompList.Text = item.FullPayerName
                    Exit For
                End If
            Next
            ' filerIdx starts at 0. If no item's Id matches, the first filer is selected and
            ' txtCompList keeps its old text. Setting SelectedIndex raises SelectedIndexChanged
            ' only when the index actually changes.
            cboCompany.SelectedIndex = filerIdx

        End If

    End Sub

    Public Sub CollectingRecipients()
        ' Nothing is populated when no filer is selected, and the grids and counts keep their
        ' previous contents.
        If Not SelectedFiler Is Nothing Then
            ' FormW3, Form1096, FormW3C, Form1094B and Form1094C skip the top grid, so that grid
            ' is not repopulated for them.
            If SelectedIrsForm <> IrsFormType.FormW3 AndAlso SelectedIrsForm <> IrsFormType.Form1096 AndAlso SelectedIrsForm <> IrsFormType.FormW3C AndAlso
               SelectedIrsForm <> IrsFormType.Form1094B AndAlso SelectedIrsForm <> IrsFormType.Form1094C Then
                _vm.PopulateNotFillRecipients(SelectedFiler.Id, dgvRecipFormsNotReadyForFiling, TopColIndex)
            End If

            ' FormW2C and FormW3C share the W2C-specific loader for the bottom grid. Every other
            ' form type uses the general loader with the current filing method.
            If SelectedIrsForm = IrsFormType.FormW2C Or SelectedIrsForm = IrsFormType.FormW3C Then
                _vm.PopulateW2CFilledRecipients(SelectedFiler.Id, dgvRecipFormsReadyForFiling, GetFillingMethod(), ColName)
            Else
                _vm.PopulateFilledRecipients(SelectedFiler.Id, dgvRecipFormsReadyForFiling, GetFillingMethod(), ColName)
            End If

            dgvRecipFormsNotReadyForFiling.Refresh()
            dgvRecipFormsReadyForFiling.Refresh()
            ' Repopulating can leave a row selected, so the selection is cleared again after the
            ' refresh.
            dgvRecipFormsNotReadyForFiling.ClearSelection()
            dgvRecipFormsReadyForFiling.ClearSelection()

            ' The counts are set only after both grids are filled, so they reflect the rows just
            ' loaded.
            _vm.SetRecordCount(dgvRecipFormsNotReadyForFiling, pnlCount1, dgvRecipFormsReadyForFiling, pnlCount2)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CollectingRecipients but filters both grids by hasText. The bottom grid is loaded
    ''' without a filing method.
    ''' </summary>
    Private Sub CollectingRecipientsVm(hasText As String)

        If Not SelectedFiler Is Nothing Then
            ' The same form types as in CollectingRecipients keep the top grid unchanged.
            If SelectedIrsForm <> IrsFormType.FormW3 And SelectedIrsForm <> IrsFormType.Form1096 AndAlso SelectedIrsForm <> IrsFormType.FormW3C AndAlso
               SelectedIrsForm <> IrsFormType.Form1094B AndAlso SelectedIrsForm <> IrsFormType.Form1094C Then
                ' populate the top grid with data
                _vm.PopulateNotFillRecipientsChange(SelectedFiler.Id, dgvRecipFormsNotReadyForFiling, hasText, TopColIndex)
            End If

            ' populate the bottom grid with data.

            If SelectedIrsForm = IrsFormType.FormW2C Or SelectedIrsForm = IrsFormType.FormW3C Then
                _vm.PopulateFilledW2CRecipientsChange(SelectedFiler.Id, dgvRecipFormsReadyForFiling, hasText, ColName)
            Else
                _vm.PopulateFilledRecipientsChange(SelectedFiler.Id, dgvRecipFormsReadyForFiling, hasText, ColName)
            End If

            dgvRecipFormsNotReadyForFiling.Refresh()
            dgvRecipFormsReadyForFiling.Refresh()
            dgvRecipFormsNotReadyForFiling.ClearSelection()
            dgvRecipFormsReadyForFiling.ClearSelection()
            ' set the data grid view record count 

            _vm.SetRecordCount(dgvRecipFormsNotReadyForFiling, pnlCount1, dgvRecipFormsReadyForFiling, pnlCount2)
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke reloads both grids with the current search text. The open form editor is
    ''' then cleared, because the grid selection no longer points at the recipient it showed.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        CollectingRecipientsVm(txtSearch.Text)
        ResetButton()
    End Sub

    ''' <summary>
    ''' Reads the first cell of the first selected row as an integer. For example, a selected row
    ''' whose first cell holds 42 returns 42. It returns -1 when no row is selected.
    ''' </summary>
    Public Function DgvGetRecipientVm(sender As Object) As Integer
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        If dgv.SelectedRows.Count > 0 Then
            Return CInt(dgv.SelectedRows(0).Cells(0).Value)
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when the sender is not a DataGridView or when zero or several rows are
    ''' selected. Otherwise it returns the value of the sixth cell (index 5) of the single selected
    ''' row.
    ''' </summary>
    Private Function dgvClientIdVM(sender As Object) As String
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        If dgv Is Nothing Then
            Return Nothing
        ElseIf dgv.SelectedRows.Count <> 1 Then
            Return Nothing
        Else
            Return dgv.SelectedRows(0).Cells(5).Value
        End If
    End Function

    ''' <summary>
    ''' Returns -1 when the active form control reports no changes, or when SelectedIrsForm matches
    ''' none of the cases. Otherwise it returns the MsgBox result of a Yes/No prompt, so callers
    ''' compare the value against the Yes and No results.
    ''' </summary>
    Public Function UnsavedPopup() As Object
        Dim result As Integer = -1
        Dim checking As Boolean


        ' Each case reads the Changes flag from the user control that edits that form type.
        ' checking stays False for any other type.
        Select Case SelectedIrsForm
        Case IrsFormType.Form1099Misc
            checking = IrsForm1099MiscUc1.Changes

        Case IrsFormType.Form1099Nec
            checking = IrsForm1099NecUc1.Changes

        Case IrsFormType.FormW2
            checking = UcIrsFormW2.Changes

        Case IrsFormType.Form1098
            checking = IrsForm1098Uc1.Changes

        Case IrsFormType.Form3921
            checking = IrsForm3921Uc1.Changes

        Case IrsFormType.Form3922
            checking = IrsForm3922Uc1.Changes

        Case IrsFormType.Form1098T
            checking = IrsForm1098Tuc1.changes

        Case IrsFormType.Form1099Int
            checking = IrsForm1099IntUc1.Changes

        Case IrsFormType.Form1099Oid
            checking = IrsForm1099OidUc1.Changes
            
        Case IrsFormType.FormW2G
            checking = irsFormW2GUc1.changes
            
        Case IrsFormType.FormW2C
            checking = IrsFormW2Cuc1.Changes

        Case IrsFormType.Form5498Esa
            checking = IrsForm5498EsaUc1.Changes

        Case IrsFormType.Form1098E
            checking = IrsForm1098Euc1.Changes

        Case IrsFormType.Form5498Sa
            checking = IrsForm5498SaUc1.Changes

        Case IrsFormType.Form5498
            checking = IrsForm5498Uc1.Changes

        Case IrsFormType.Form1099C
            checking = IrsForm1099Cuc1.Changes

        Case IrsFormType.Form1099Ltc
            checking = IrsForm1099LtcUc1.Changes

        Case IrsFormType.Form1099Sa
            checking = IrsForm1099SaUc1.Changes

        Case IrsFormType.Form1099Cap
            checking = IrsForm1099CapUc1.Changes

        Case IrsFormType.Form1099A
            checking = IrsForm1099Auc1.Changes

        Case IrsFormType.Form1099Q
            checking = IrsForm1099Quc1.Changes

        Case IrsFormType.Form1099Patr
            checking = IrsForm1099PatrUc1.Changes

        Case IrsFormType.Form1099B
            checking = IrsForm1099Buc1.Changes

        Case IrsFormType.Form1095B
            checking = IrsForm1095Buc1.Changes

        Case IrsFormType.Form1095C
            checking = IrsForm1095Cuc1.Changes

        Case IrsFormType.Form1099Div
            checking = IrsForm1099DivUc1.Changes

        Case IrsFormType.Form1099S
            checking = IrsForm1099Suc1.Changes

        Case IrsFormType.Form1099R
            checking = IrsForm1099Ruc1.Changes

        Case IrsFormType.Form1099G
            checking = IrsForm1099Guc1.Changes

        Case IrsFormType.FormW3
            checking = UcIrsFormW3.Changes

        Case IrsFormType.Form1094B
            checking = IrsForm1094Bvb1.Changes

        Case IrsFormType.Form1094C
            checking = IrsForm1094Cuc1.Changes

        Case IrsFormType.Form1096
            checking = IrsForm1096Uc1.Changes

        End Select

        If checking Then
            ' The enum's description text becomes the caption of the message box.
            Dim s As String = EnumUtil.GetEnumDescription(SelectedIrsForm)
            result = MsgBox(QueryBuilder.StrDataEditedUpdate, MsgBoxStyle.YesNo + MsgBoxStyle.Question, s)
        End If

        Return result
    End Function

    Private Sub btnResizeDisplaySections_Click(sender As Object, e As EventArgs) Handles btnResizeDisplaySections.Click
        ' Each click flips the collapsed state. When the selector panel is now collapsed, the
        ' label reads "<-- Show Selectors". When it is expanded again, the label reads "<-- Hide
        ' Selectors".
        splitcontainerMain.Panel1Collapsed = Not splitcontainerMain.Panel1Collapsed
        btnResizeDisplaySections.Text = $"<-- {If(splitcontainerMain.Panel1Collapsed, "Show", "Hide")} Selectors"
    End Sub

    Private Sub ResetButton()
        ' Clears the editor control for the current form type while keeping the filer context. No
        ' recipient stays loaded after the grids are refiltered.
        Select Case SelectedIrsForm
        Case IrsFormType.Form1099Misc
            IrsForm1099MiscUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Nec
            IrsForm1099NecUc1.ResetWithoutRecipient()

        Case IrsFormType.FormW2
            UcIrsFormW2.ResetWithoutRecipient()

        Case IrsFormType.Form1098
            IrsForm1098Uc1.ResetWithoutRecipient()

        Case IrsFormType.Form3921
            IrsForm3921Uc1.ResetWithoutRecipient()

        Case IrsFormType.Form3922
            IrsForm3922Uc1.ResetWithoutRecipient()

        Case IrsFormType.Form1098T
            IrsForm1098Tuc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Int
            IrsForm1099IntUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Sa
            IrsForm1099SaUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Oid
            IrsForm1099OidUc1.ResetWithoutRecipient()
            
        Case IrsFormType.Form1099Ltc
            IrsForm1099LtcUc1.ResetWithoutRecipient()

        Case IrsFormType.FormW2G
            irsFormW2GUc1.ResetWithoutRecipient()
            
        Case IrsFormType.FormW2C
            IrsFormW2Cuc1.ResetWithoutRecipient()

        Case IrsFormType.Form5498Esa
            IrsForm5498EsaUc1.ResetWithoutRecipient()

        Case IrsFormType.Form5498Sa
            IrsForm5498SaUc1.ResetWithoutRecipient()

        Case IrsFormType.Form5498
            IrsForm5498Uc1.ResetWithoutRecipient()

        Case IrsFormType.Form1098E
            IrsForm1098Euc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099C
            IrsForm1099Cuc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Cap
            IrsForm1099CapUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099A
            IrsForm1099Auc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Q
            IrsForm1099Quc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Patr
            IrsForm1099PatrUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099B
            IrsForm1099Buc1.ResetWithoutRecipient()

        Case IrsFormType.Form1095B
            IrsForm1095Buc1.ResetWithoutRecipient()

        Case IrsFormType.Form1095C
            IrsForm1095Cuc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099Div
            IrsForm1099DivUc1.ResetWithoutRecipient()

        Case IrsFormType.Form1099S
            IrsForm1099Suc1.ResetWithoutRecipient()
        Case IrsFormType.Form1099R
            IrsForm1099Ruc1.ResetWithoutRecipient()
             
        Case IrsFormType.Form1099G
            IrsForm1099Guc1.ResetWithoutRecipient()

        ' Besides resetting its control, FormW3 makes the filing-method label and selector visible
        ' again.
        Case IrsFormType.FormW3
            UcIrsFormW3.ResetWithoutRecipient()
            lbFilingMethod.Visible = True
            cbGetEfile.Visible = True

        Case IrsFormType.Form1094C
            IrsForm1094Cuc1.ResetWithoutRecipient()

        ' Form1096 calls no control reset. It only makes the filing-method label and selector
        ' visible.
        Case IrsFormType.Form1096
            lbFilingMethod.Visible = True 'SFr-3315
            cbGetEfile.Visible = True

        ' Any form type not listed here is left unchanged.
        Case Else

        End Select
    End Sub

#End Region
End Class
