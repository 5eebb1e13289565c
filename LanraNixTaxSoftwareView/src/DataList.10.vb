' Reacts to the filing-method combo box by reloading the ready-for-filing grid and setting up the
' transmittal form panel for whichever IRS form type is selected. GetFillingMethod turns the combo
' text into a code of 0, 1 or 2. Each branch passes that code to the view model and panels, and
' uses it to decide which fields stay editable. The column-header click handlers record the
' clicked column name in ColName and TopColName. ColName is handed to the view model when the
' ready grid is refilled, so a header click affects only a later reload. The W-3, W-3C and 1094-C
' branches act only when a company past index 0 is selected, while the 1094-B and 1096 branches
' rely on the panel's own SetTaxForm result.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on SelectedIrsForm; Visual Basic cases do not fall through, so the Form_W2 and
    ''' Form_1099 cases below do nothing here.
    ''' </summary>
    Private Sub cbGetEfile_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbGetEfile.SelectedValueChanged
        Select Case SelectedIrsForm
            Case IrsFormType.Form_W3
                Dim irsForm As IrsFormw3Uc = UcIrsFormW3
                ' Index 0 and no selection (-1) skip the whole reload, leaving the grids and panel
                ' as they were.
                If (Me.cboCompany.SelectedIndex > 0) Then

                    ' The panel is cleared before the grid is refilled, so values from the
                    ' previous filing method do not linger when the new one has no rows.
                    irsForm.ResetWithoutRecipient()
                    ' Fills the ready grid for the selected filer under the current method code,
                    ' passing along ColName as last set by the ready grid's header click handler.
                    _vm.PopulateFilledRecipients(SelectedFiler.Id, Me.dgvRecipFormsReadyForFiling, GetFillingMethod(), ColName)
                    Me.dgvRecipFormsReadyForFiling.Refresh()
                    ' The row count after refilling decides everything below: rows mean the W-3
                    ' panel is loaded and print is enabled, while none means the panel is reset
                    ' through SetW3 and both grids are unbound.
                    If Me.dgvRecipFormsReadyForFiling.RowCount > 0 Then
                        irsForm.SetViewModel(SelectedFiler.Id, GetFillingMethod())
                        Me.cmdCompPrint.Enabled = True
                        Me.btnSave.Enabled = True
                        ' Method 1, combo text containing Paper, is the only case that opens the
                        ' contact, identification and employer-kind fields for editing;
                        ' txtOfficeOnly is made read-only in both branches.
                        If GetFillingMethod() = 1 Then
                            irsForm.txtOfficeOnly.ReadOnly = True
                            irsForm.txtContactPerson.Enabled = True
                            irsForm.txtPhoneNum.Enabled = True
                            irsForm.txtFaxNum.Enabled = True
                            irsForm.txtEmail.Enabled = True
                            irsForm.txtOtherEIN.Enabled = True
                            irsForm.txtEstablishmentNumber.Enabled = True
                            irsForm.txtControlNumber.Enabled = True

                            irsForm.txtContactPerson.ReadOnly = False
                            irsForm.txtPhoneNum.ReadOnly = False
                            irsForm.txtFaxNum.ReadOnly = False
                            irsForm.txtEmail.ReadOnly = False
                            irsForm.txtOtherEIN.ReadOnly = False
                            irsForm.txtEstablishmentNumber.ReadOnly = False
                            irsForm.txtControlNumber.ReadOnly = False
                            irsForm.cbIsNoneApply.Enabled = True
                            irsForm.cbIs501c.Enabled = True
                            irsForm.cbIsStateLocalNon501c.Enabled = True
                            irsForm.cbIsStateLocal501c.Enabled = True
                            irsForm.cbIsFederal.Enabled = True
                            irsForm.cbIs941.Enabled = True
                            irsForm.cbIsMilitary.Enabled = True
                            irsForm.cbIs943.Enabled = True
                            irsForm.cbIs944.Enabled = True
                            irsForm.cbIsCT1.Enabled = True
                            irsForm.cbIsHshld.Enabled = True
                            irsForm.cbIsMedicare.Enabled = True
                            irsForm.cbIsThirdPartySickPay.Enabled = True
                            Me.btnSave.Enabled = True
                        Else
                            ' For E-File (0) and All (2), the contact and identification fields
                            ' are locked and saving is turned off.
                            irsForm.txtContactPerson.ReadOnly = True
                            irsForm.txtPhoneNum.ReadOnly = True
                            irsForm.txtOfficeOnly.ReadOnly = True
                            irsForm.txtFaxNum.ReadOnly = True
                            irsForm.txtEmail.ReadOnly = True
                            irsForm.txtOtherEIN.ReadOnly = True
                            irsForm.txtEstablishmentNumber.ReadOnly = True
                            irsForm.txtControlNumber.ReadOnly = True
                            ' E-File also clears the third-party sick pay check box and the state
                            ' wages and sick pay text, while All keeps those values but makes
                            ' their boxes read-only.
                            If GetFillingMethod() = 0 Then
                                irsForm.cbIsThirdPartySickPay.Checked = False
                                irsForm.txtStateWages.Text = String.Empty
                                irsForm.txtThirdPartySickPay.Text = String.Empty
                            Else
                                irsForm.txtStateWages.ReadOnly = True
                                irsForm.txtThirdPartySickPay.ReadOnly = True
                            End If


                            Me.btnSave.Enabled = False
                        End If
                    Else
                        If GetFillingMethod() = 1 Then
                            Me.btnSave.Enabled = True
                        Else
                            Me.btnSave.Enabled = False
                        End If
                        ' These assignments come after the method check, so an empty grid ends
                        ' with print and save both disabled whatever the method.
                        Me.cmdCompPrint.Enabled = False
                        Me.btnSave.Enabled = False
                        SetW3()
                        Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                        Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
                    End If
                End If
            ' W-3C fills the grid through the W-2C population call and tells the user when the
            ' chosen method has no rows.
            Case IrsFormType.Form_W3C
                If (Me.cboCompany.SelectedIndex > 0) Then
                    IrsFormW3Cuc1.ResetWithoutRecipient()
                    _vm.PopulateW2CFilledRecipients(SelectedFiler.Id, Me.dgvRecipFormsReadyForFiling, GetFillingMethod(), ColName)
                    Me.dgvRecipFormsReadyForFiling.Refresh()
                    If Me.dgvRecipFormsReadyForFiling.RowCount > 0 Then
                        ' The W-3C panel receives the method code, while the 1094-C panel below
                        ' gets only the filer id.
                        IrsFormW3Cuc1.SetViewModel(SelectedFiler.Id, GetFillingMethod())
                        Me.cmdCompPrint.Enabled = True
                        Me.btnSave.Enabled = True
                    Else
                        Me.cmdCompPrint.Enabled = False
                        Me.btnSave.Enabled = False
                        MsgBox("No W-3C information for this Filing Method.", MsgBoxStyle.Information, "Reminder")
                        Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                        Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
                    End If
                End If
            ' 1094-C refills the grid through the same call as W-3, then loads its panel only when
            ' rows came back.
            Case IrsFormType.Form_1094C
                If (Me.cboCompany.SelectedIndex > 0) Then
                    IrsForm1094Cuc1.ResetWithoutRecipient()
                    _vm.PopulateFilledRecipients(SelectedFiler.Id, Me.dgvRecipFormsReadyForFiling, GetFillingMethod(), ColName)
                    Me.dgvRecipFormsReadyForFiling.Refresh()
                    If Me.dgvRecipFormsReadyForFiling.RowCount > 0 Then
                        IrsForm1094Cuc1.SetViewModel(SelectedFiler.Id)
                        Me.cmdCompPrint.Enabled = True
                        Me.btnSave.Enabled = True
                    Else
                        Me.cmdCompPrint.Enabled = False
                        Me.btnSave.Enabled = False
                        MsgBox("No 1094-C information for this Filing Method.", MsgBoxStyle.Information, "Reminder")
                        Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                        Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
                    End If
                End If
            Case IrsFormType.Form_1094B
                ' SetTaxForm loads the 1094-B panel for its own form type, the filer and the
                ' method; a return of "1" is taken as no data, which unbinds both grids.
                If IrsForm1094Bvb1.SetTaxForm(IrsForm1094Bvb1.GetFormType(), SelectedFiler.Id, GetFillingMethod()) = "1" Then
                    MsgBox("No 1094-B information for this Filing Method.")
                    Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                    Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
                End If
                ' The filing-method label and combo are shown after the load whether or not data
                ' was found.
                Me.lbFilingMethod.Visible = True
                Me.cbGetEfile.Visible = True
            Case IrsFormType.Form_W2
            Case IrsFormType.Form_1099
            Case IrsFormType.Form_1096
                ' For 1096, paper (1) unlocks the contact fields and saving, while any other
                ' method locks them plus the total and federal amount boxes; these flags are set
                ' before SetTaxForm loads the panel.
                If GetFillingMethod() = 1 Then
                    IrsForm1096Uc1.txtPersonName.ReadOnly = False
                    IrsForm1096Uc1.txtPhone.ReadOnly = False
                    IrsForm1096Uc1.txtEmailAddress.ReadOnly = False
                    IrsForm1096Uc1.txtFaxNum.ReadOnly = False
                    Me.btnSave.Enabled = True
                Else
                    IrsForm1096Uc1.txtPersonName.ReadOnly = True
                    IrsForm1096Uc1.txtPhone.ReadOnly = True
                    IrsForm1096Uc1.txtEmailAddress.ReadOnly = True
                    IrsForm1096Uc1.txtFaxNum.ReadOnly = True
                    IrsForm1096Uc1.txtTotalAmout.ReadOnly = True
                    IrsForm1096Uc1.txtFederal.ReadOnly = True
                    Me.btnSave.Enabled = False
                End If
                If IrsForm1096Uc1.SetTaxForm(IrsForm1096Uc1.GetFormType(), SelectedFiler.Id, GetFillingMethod()) = "1" Then
                    MsgBox("No 1096 information for this Filing Method.", MsgBoxStyle.Exclamation, "1096")
                    Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                    Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
                End If
                Me.lbFilingMethod.Visible = True
                Me.cbGetEfile.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Maps the combo text to a method code by substring tests run in order, so a later match
    ''' overrides an earlier one. For example, "Paper" gives 1, text holding both "Paper" and "All"
    ''' gives 2, and text matching none, or blank after trimming, keeps the default 2.
    ''' </summary>
    Private Function GetFillingMethod() As Integer
        Dim fillingType As Integer = 2
        If Me.cbGetEfile.Text.Contains("E-File") Then fillingType = 0
        If Me.cbGetEfile.Text.Contains("Paper") Then fillingType = 1
        If Me.cbGetEfile.Text.Contains("All") Then fillingType = 2
        If Me.cbGetEfile.Text.Trim() = "" Then
            fillingType = 2
        End If
        Return fillingType
    End Function

    ''' <summary>
    ''' Records which column of the ready grid was clicked, so the next reload in
    ''' cbGetEfile_SelectedValueChanged passes it as ColName.
    ''' </summary>
    Private Sub dgvRecipFormsReadyForFiling_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRecipFormsReadyForFiling.ColumnHeaderMouseClick
        ' Both values are reset first, so a click on an empty grid leaves ColIndex at -1 and
        ' ColName empty.
        ColIndex = -1
        ColName = String.Empty
        ' A nonzero RowCount converts to True, so the block runs only when the grid has rows and
        ' Rows(0) exists.
        If Me.dgvRecipFormsReadyForFiling.RowCount Then
            Me.dgvRecipFormsReadyForFiling.Rows(0).Selected = False
            ColIndex = e.ColumnIndex
            ColName = Me.dgvRecipFormsReadyForFiling.Columns(ColIndex).Name
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the ready-grid handler for the not-ready grid, storing into TopColIndex and
    ''' TopColName; no code in this file reads those values.
    ''' </summary>
    Private Sub dgvRecipFormsNotReadyForFiling_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRecipFormsNotReadyForFiling.ColumnHeaderMouseClick
        TopColIndex = -1
        TopColName = String.Empty
        If Me.dgvRecipFormsNotReadyForFiling.RowCount Then
            Me.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = False
            TopColIndex = e.ColumnIndex
            TopColName = Me.dgvRecipFormsNotReadyForFiling.Columns(TopColIndex).Name
        End If
    End Sub

    Private Sub cboCompany_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cboCompany.SelectedIndexChanged
    End Sub

    Private Sub dgvRecipFormsNotReadyForFiling_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsNotReadyForFiling.CellContentClick
    End Sub
    Private Sub txtCompList_TextChanged(sender As Object, e As EventArgs) Handles txtCompList.TextChanged
    End Sub

    ''' <summary>
    ''' Changes on the method combo are acted on through cbGetEfile_SelectedValueChanged, not
    ''' through this index-change handler.
    ''' </summary>
    Private Sub cbGetEfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGetEfile.SelectedIndexChanged
    End Sub
    Private Sub splitcontainerMain_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles splitcontainerMain.Paint
    End Sub

    Private Sub dgvRecipFormsReadyForFiling_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsReadyForFiling.CellContentClick
    End Sub
End Class
