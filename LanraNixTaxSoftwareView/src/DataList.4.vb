' Builds and reacts to the company drop-down on the filing list form. CopyVmToView fills
' cboCompany from the view model's filers, filtered by the selected IRS form, with a blank entry
' always at index 0. When the selection changes, cboCompany_SelectedIndexChanged either reverts it
' (if UnsavedPopup returns Yes) or stores SelectedFiler, reloads the recipient grids, resets the
' form's user control and runs form-specific payer checks. SetW3 and SetW3C run after
' CollectingRecipients, so they can test whether the ready-for-filing grid has rows. Both can drop
' the combo back to the blank entry.
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data.SQLite
Imports System.Text.RegularExpressions
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the search box and rebinds cboCompany to the filers allowed for SelectedIrsForm. The
    ''' prompt text for the company list depends on the label caption.
    ''' </summary>
    Public Sub CopyVmToView()
        ' Collects the filers that will be bound to cboCompany. Every branch adds a blank FilerVm
        ' first, so a real company is always at index 1 or above.
        Dim allowedFilers As New BindingList(Of FilerVm)

        txtSearch.Text = String.Empty
        Select Case SelectedIrsForm
            Case IrsFormType.F1095C
                ' The blank FilerVm at index 0 stands for "no company". Code elsewhere tests
                ' SelectedIndex > 0 to tell a real choice from this entry.
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    ' Each filer costs one SQLite query, keyed on its country code. The filer is
                    ' kept only when the query returns at least one row, so a filer whose country
                    ' the lookup does not find is left out of the list.
                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", filerItem.CountryCode.CountryCode.ToString)
                    ' The connection string is read again from the application config on every
                    ' pass of the loop.
                    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim ds As DataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetAcaSelfCountryName, sparams)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        allowedFilers.Add(filerItem)
                    End If

                Next
            Case IrsFormType.F1095B
                ' Same country lookup as the F1095C branch.
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", filerItem.CountryCode.CountryCode.ToString)
                    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim ds As DataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetAcaSelfCountryName, sparams)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        allowedFilers.Add(filerItem)
                    End If

                Next
            Case IrsFormType.F1094C
                ' Same country lookup as the F1095C branch.
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", filerItem.CountryCode.CountryCode.ToString)
                    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim ds As DataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetAcaSelfCountryName, sparams)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        allowedFilers.Add(filerItem)
                    End If

                Next
            Case IrsFormType.F1094B
                ' Same country lookup as the F1095C branch.
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    Dim sparams(1) As SQLiteParameter
                    sparams(1) = New SQLiteParameter("@CountryCode", filerItem.CountryCode.CountryCode.ToString)
                    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim ds As DataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetAcaSelfCountryName, sparams)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        allowedFilers.Add(filerItem)
                    End If

                Next
            Case IrsFormType.F5498Esa
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    ' Filers whose TaxId contains the SSN shape are dropped. The pattern is not
                    ' anchored, so it matches anywhere in the string. For example, "123-45-6789"
                    ' is dropped, while the EIN form "12-3456789" does not match and the filer is
                    ' kept.
                    If Not Regex.IsMatch(filerItem.TaxId, "\d{3}-\d{2}-\d{4}") Then
                        allowedFilers.Add(filerItem)
                    End If
                Next
            Case Else
                ' All other forms list every filer, after the blank entry.
                allowedFilers.Add(New FilerVm)
                For Each filerItem As FilerVm In _vm.Filers
                    allowedFilers.Add(filerItem)
                Next
        End Select
        ' DisplayMember and ValueMember are set after the DataSource, so the combo shows each
        ' filer's LocationAndName and yields its Id as the value.
        cboCompany.DataSource = allowedFilers
        If lblCompany.Text.Contains("Payer/Company") Then
            txtCompList.Text = SelectPayer
        Else
            txtCompList.Text = "Select Company"
        End If
        cboCompany.DisplayMember = "LocationAndName"
        cboCompany.ValueMember = "Id"
        ' Clears the visible text so no company appears chosen until the user picks one.
        cboCompany.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Returns True only for a non-null filer whose tax id is flagged as an SSN. A null filer
    ''' counts as not SSN.
    ''' </summary>
    Private Function CheckFedId(ByVal taxFiler As FilerVm) As Boolean
        If taxFiler Is Nothing Then Return False
        If taxFiler.IsTaxIdSsn Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Runs on every selection change of cboCompany. If UnsavedPopup answers Yes and the pick
    ''' differs from CurrentFilerId, the previous selection is restored. Otherwise the new filer
    ''' becomes SelectedFiler, the grids and buttons are refreshed, and per-form payer checks run.
    ''' </summary>
    Public Sub cboCompany_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboCompany.SelectedValueChanged
        ' Cleared by any failed SSN check. At the end it decides whether both recipient grids are
        ' enabled.
        Dim checkEntity2 = True
        If UnsavedPopup() = DialogResult.Yes Then
            ' changing selected index and the user selects Yes then reset the drop down to 
            ' the original data
            If TryCast(Me.cboCompany.SelectedItem, FilerVm).Id <> CurrentFilerId Then
                ' The handler is detached while the index is restored, so the revert does not run
                ' this handler again. It is attached again right after.
                RemoveHandler cboCompany.SelectedValueChanged, AddressOf cboCompany_SelectedIndexChanged
                Me.cboCompany.SelectedIndex = cboCompany.Items.IndexOf(SelectedFiler)
                AddHandler cboCompany.SelectedValueChanged, AddressOf cboCompany_SelectedIndexChanged
                Exit Sub
            End If
        Else
            ' SelectedFiler is Nothing when the selected item is not a FilerVm.
            SelectedFiler = TryCast(Me.cboCompany.SelectedItem, FilerVm)
            Dim hasSelectedFiler As Boolean = (SelectedFiler IsNot Nothing)
            ' Recipient search is available only with a filer selected, and never for W-3, W-3C or
            ' 1094-B.
            pnlRecipientSearch.Enabled = hasSelectedFiler AndAlso SelectedIrsForm <> IrsFormType.W3 AndAlso SelectedIrsForm <> IrsFormType.W3c AndAlso SelectedIrsForm <> IrsFormType.F1094B
            ' The grids are emptied when there is no filer, the prompt text is showing, or the
            ' form is 1096 or 1094-B. Otherwise recipients are loaded for the new filer.
            If Not hasSelectedFiler Or txtCompList.Text = SelectPayer Or SelectedIrsForm = IrsFormType.F1096 Or SelectedIrsForm = IrsFormType.F1094B Then
                Me.txtSearch.Text = String.Empty
                Me.dgvRecipFormsNotReadyForFiling.DataSource = Nothing
                Me.dgvRecipFormsReadyForFiling.DataSource = Nothing
            Else
                ' This must run before the Set* routines below, because SetW3 and SetW3C decide
                ' from the ready-for-filing grid's row count.
                CollectingRecipients()
            End If
            ' All action buttons start disabled. New is turned back on only for a real company.
            Me.cmdDelete.Enabled = False

            Me.cmdNew.Enabled = False
            Me.cmdCompPrint.Enabled = False
            Me.btnSave.Enabled = False

            ' Index 0 is the blank placeholder added by CopyVmToView.
            If cboCompany.SelectedIndex > 0 Then
                Me.cmdNew.Enabled = True
            End If
            Select Case SelectedIrsForm
                Case IrsFormType.F1099Misc
                    IrsForm1099MiscUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Nec
                    IrsForm1099NecUc1.ResetWithoutRecipient()
                Case IrsFormType.W2
                    UcIrsFormW2.ResetWithoutRecipient()
                    ' Reloads the payer's stored data by Id, so the checks below use current
                    ' values and not the combo's copy.
                    Dim w2Filer As New FilerVm(CurrentMdiHostVm, SelectedFiler.Id)
                    w2Filer.GetTaxPayerData(SelectedFiler.Id)
                    ' An SSN payer gets a message and the grids are disabled by the flag. The
                    ' territory check below still runs.
                    If CheckFedId(w2Filer) Then
                        MsgBox("This Payer is setup with an SSN and Form W-2 cannot be filed with an SSN; a payer EIN is required to file Form W-2.", MsgBoxStyle.Critical, "W-2")
                        checkEntity2 = False
                    Else
                        ' Exits for the blank entry before the grid and cursor updates at the end
                        ' of this handler.
                        If SelectedFiler.Id = 0 Then
                            Exit Sub
                        End If
                        ' If either kind is blank, the payer editor opens as a modal dialog so the
                        ' user can fill them in. The handler then returns without the final grid
                        ' and cursor updates.
                        If String.IsNullOrWhiteSpace(w2Filer.KindOfPayer) OrElse String.IsNullOrWhiteSpace(w2Filer.KindOfEmployer) Then
                            MsgBox("'Kind of Payer' and 'Kind of Employer' are required to file Form W-2.", MsgBoxStyle.Critical, "W-2")
                            Dim frm As New Filer(CurrentMdiHostVm, w2Filer, Nothing, Filer.EntityTypeEnum.FFiler)
                            ' Both combos are bound to enum description pairs, showing the Value
                            ' text and storing the Key.
                            frm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
                            frm.cboKindOfPayer.DisplayMember = "Value"
                            frm.cboKindOfPayer.ValueMember = "Key"
                            frm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
                            frm.cboKindOfEmployer.DisplayMember = "Value"
                            frm.cboKindOfEmployer.ValueMember = "Key"
                            frm.GetData()
                            ' The phone and contact labels are set in bold, and the email field is
                            ' hidden, before the dialog is shown.
                            frm.lbPhone.Font = New Font(frm.lbPhone.Font, FontStyle.Bold)
                            frm.lbContactName.Font = New Font(frm.lbContactName.Font, FontStyle.Bold)
                            frm.lbRecipientEmail.Visible = False
                            frm.txtEmail.Visible = False
                            frm.Width = 445
                            frm.StartPosition = FormStartPosition.CenterParent
                            frm.ShowDialog(Me)
                            ' The dialog is disposed once ShowDialog returns, because a modal form
                            ' is not disposed when it closes.
                            frm.Dispose()
                            Return
                        End If
                    End If

                    ' W-2 filers located in the listed territory codes are rejected. The Return
                    ' skips the grid enabling and cursor reset.
                    Select Case w2Filer.StateOrProvince.StateOrProvince
                        Case "GU", "PR", "MP", "VI", "AS"
                            MsgBox("Form W-2 cannot be filed with these states: American Samoa, Guam, Northern Mariana Islands, Puerto Rico, and Virgin Islands.", MsgBoxStyle.Critical, "W-2")
                            Return
                    End Select
                Case IrsFormType.F1098
                    IrsForm1098Uc1.ResetWithoutRecipient()
                Case IrsFormType.F3921
                    IrsForm3921Uc1.ResetWithoutRecipient()
                Case IrsFormType.F3922
                    IrsForm3922Uc1.ResetWithoutRecipient()
                Case IrsFormType.F1098T
                    IrsForm1098Tuc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Int
                    IrsForm1099IntUc1.ResetWithoutRecipient()
                Case IrsFormType.W2G
                    IrsFormW2GUc1.ResetWithoutRecipient()
                Case IrsFormType.W2C
                    IrsFormW2Cuc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Oid
                    IrsForm1099OidUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Sa
                    IrsForm1099SaUc1.ResetWithoutRecipient()
                Case IrsFormType.F5498Esa
                    IrsForm5498EsaUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099C
                    IrsForm1099Cuc1.ResetWithoutRecipient()
                Case IrsFormType.Fcons1098e
                    IrsForm1098Euc1.ResetWithoutRecipient()
                Case IrsFormType.F5498
                    IrsForm5498Uc1.ResetWithoutRecipient()
                Case IrsFormType.F5498Sa
                    IrsForm5498SaUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Ltc
                    IrsForm1099LtcUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Cap
                    IrsForm1099CapUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099A
                    IrsForm1099Auc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Q
                    IrsForm1099Quc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Patr
                    IrsForm1099PatrUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099B
                    IrsForm1099Buc1.ResetWithoutRecipient()
                Case IrsFormType.F1099Div
                    IrsForm1099DivUc1.ResetWithoutRecipient()
                Case IrsFormType.F1099S
                    IrsForm1099Suc1.ResetWithoutRecipient()
                Case IrsFormType.F1099R
                    IrsForm1099Ruc1.ResetWithoutRecipient()
                Case IrsFormType.F1099G
                    IrsForm1099Guc1.ResetWithoutRecipient()
                Case IrsFormType.F1096
                    IrsForm1096Uc1.ResetWithoutRecipient()
                    Set1096()
                    ' False converts to 0 here, selecting the first filing method.
                    cbGetEfile.SelectedIndex = False
                    lbFilingMethod.Visible = True
                    cbGetEfile.Visible = True
                Case IrsFormType.W3
                    UcIrsFormW3.ResetWithoutRecipient()
                    ' The filing-method label and combo are made visible after SetW3 returns, so
                    ' they end up shown whichever branch SetW3 took.
                    SetW3()
                    lbFilingMethod.Visible = True
                    cbGetEfile.Visible = True
                Case IrsFormType.W3c
                    IrsFormW3Cuc1.ResetWithoutRecipient()
                    SetW3C()
                    ' Save is set after SetW3C returns, so it ends enabled even though SetW3C
                    ' disables it.
                    btnSave.Enabled = True
                Case IrsFormType.F1094C
                    IrsForm1094Cuc1.ResetWithoutRecipient()
                    Set1094C()
                    btnSave.Enabled = True
                Case IrsFormType.F1094B
                    IrsForm1094Bvb1.ResetWithoutRecipient()
                    Set1094B()
                    btnSave.Enabled = True
                Case IrsFormType.F1095B
                    IrsForm1095Buc1.ResetWithoutRecipient()
                    ' Same SSN check as for W-2, but only a reminder is shown. The flow goes on,
                    ' and only the grids are disabled.
                    Dim acaFiler As New FilerVm(CurrentMdiHostVm, SelectedFiler.Id)
                    acaFiler.GetTaxPayerData(SelectedFiler.Id)
                    If CheckFedId(acaFiler) Then
                        MsgBox("This Payer is setup with an SSN and Form 1095-B cannot be filed with an SSN; a payer EIN is required to file Form 1095-B.", MsgBoxStyle.Critical, "Reminder")
                        checkEntity2 = False
                    End If
                Case IrsFormType.F1095C
                    IrsForm1095Cuc1.ResetWithoutRecipient()
                    Dim acaFiler As New FilerVm(CurrentMdiHostVm, SelectedFiler.Id)
                    acaFiler.GetTaxPayerData(SelectedFiler.Id)
                    If CheckFedId(acaFiler) Then
                        MsgBox("This Payer is setup with an SSN and Form 1095-C cannot be filed with an SSN; a payer EIN is required to file Form 1095-C.", MsgBoxStyle.Critical, "Reminder")
                        checkEntity2 = False
                    End If
            End Select
            ' Grids are disabled only when an SSN check failed in this call. Any other path
            ' re-enables them.
            If Not checkEntity2 Then
                dgvRecipFormsNotReadyForFiling.Enabled = False
                dgvRecipFormsReadyForFiling.Enabled = False
            Else
                dgvRecipFormsNotReadyForFiling.Enabled = True
                dgvRecipFormsReadyForFiling.Enabled = True
            End If

            Cursor = Cursors.Default
            MyMsg.FlushMemory()
        End If
    End Sub

    ''' <summary>
    ''' Shows the W-3 summary when a real payer is selected and has recipients ready for filing.
    ''' Otherwise it hides the filing controls and, for a real company, sends the combo back to the
    ''' blank entry.
    ''' </summary>
    Private Sub SetW3()
        ' RowCount reflects the grid that CollectingRecipients just loaded for this filer.
        If SelectedFiler IsNot Nothing AndAlso txtCompList.Text <> SelectPayer AndAlso
           dgvRecipFormsReadyForFiling.RowCount > 0 Then

            ' Picks the fourth entry of the filing-method combo before the W-3 view model is
            ' built.
            cbGetEfile.SelectedIndex = 3
            UcIrsFormW3.SetViewModel(SelectedFiler.Id, FilingTypeEnum.ForceRepaint)
            cmdCompPrint.Enabled = True
            btnSave.Enabled = False
            cbGetEfile.Visible = True
            lbFilingMethod.Visible = True
        Else
            cmdCompPrint.Enabled = False
            btnSave.Enabled = False
            cbGetEfile.Visible = False
            lbFilingMethod.Visible = False
            ' A message is shown only when a real company was chosen. The blank entry just leaves
            ' the controls hidden.
            If cboCompany.SelectedIndex > 0 Then
                MsgBox("No W-3 information for this company.", MsgBoxStyle.Information, "Reminder")
                ' False converts to 0, selecting the blank placeholder. This selection change can
                ' raise the combo's change event again.
                cboCompany.SelectedIndex = False
                Me.dgvRecipFormsNotReadyForFiling.Focus()
                ' The combo text is set to the payer prompt after the index moves back to the
                ' blank entry.
                cboCompany.Text = SelectPayer
                cbGetEfile.SelectedIndex = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as SetW3 for W-3C, without the filing-method controls.
    ''' </summary>
    Private Sub SetW3C()
        If SelectedFiler IsNot Nothing AndAlso txtCompList.Text <> SelectPayer AndAlso
          dgvRecipFormsReadyForFiling.RowCount > 0 Then
            IrsFormW3Cuc1.SetViewModel(SelectedFiler.Id, FilingTypeEnum.ForceRepaint)
            cmdCompPrint.Enabled = True
            btnSave.Enabled = False
        Else
            cmdCompPrint.Enabled = False
            btnSave.Enabled = False
            ' The message and the reset to the blank entry happen only when a real company was
            ' chosen.
            If cboCompany.SelectedIndex > 0 Then
                MsgBox("No W-3C information for this company.", MsgBoxStyle.Information, "Reminder")
                cboCompany.SelectedIndex = False
                Me.dgvRecipFormsNotReadyForFiling.Focus()
                cboCompany.Text = SelectPayer
            End If
        End If
    End Sub
End Class
