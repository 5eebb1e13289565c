' Prepares the transmittal form controls (1094-C, 1094-B, 1096) for the selected filer and
' switches printing on or off. Printing is enabled when a filer is selected and the company list
' text differs from SelectPayer; the 1094 forms also need rows in the ready-for-filing grid.
' Otherwise printing is disabled, and if a real company is chosen the picker is reset. On that
' failing path the 1094 routines first delete the filer's stored 1094 record through a SQLite
' non-query.
Partial Class DataList
    Inherits System.Windows.Forms.Form

    Private Sub Set1094C()
        ' Passes the form type, filer Id and filing method to the control before its view model is
        ' loaded; skipped when no filer is selected.
        If SelectedFiler IsNot Nothing Then IrsForm1094Cuc1.SetTaxForm(IrsForm1094Cuc1.GetFormType, SelectedFiler.Id, GetFillingMethod)
        ' At least one recipient form must be ready for filing; the 1094-B check's "<> 0" is the
        ' same test on a row count.
        If SelectedFiler IsNot Nothing AndAlso txtCompList.Text <> SelectPayer AndAlso dgvRecipFormsReadyForFiling.RowCount > 0 Then
            IrsForm1094Cuc1.SetViewModel(SelectedFiler.Id)
            cmdCompPrint.Enabled = True
            ' Save stays disabled on both branches.
            btnSave.Enabled = False
        Else
            cmdCompPrint.Enabled = False
            btnSave.Enabled = False
            ' Index 0 is the placeholder entry, so cleanup and reset run only for a real company.
            If cboCompany.SelectedIndex > 0 Then
                Try
                    Dim params() As SQLite.SQLiteParameter = New SQLite.SQLiteParameter(3) {}
                    params(1) = New SQLite.SQLiteParameter("@FilerId", SelectedFiler.Id)
                    Dim connString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Utilities.DbUtils.ExecuteSqLiteNonQuery(connString, Utilities.QueryBuilder.Delete1094C, params)
                Catch ex As Exception
                    ' A failed delete is reported, but the reminder and reset still follow.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Delete 1094-C")
                End Try
                MsgBox("No 1094-C information for this company.", MsgBoxStyle.Information, "Reminder")
                ' Index 0 plus the "Select Payer" text returns the picker to its no-payer state.
                cboCompany.SelectedIndex = 0
                dgvRecipFormsNotReadyForFiling.Focus()
                cboCompany.Text = "Select Payer"
            End If
        End If
    End Sub

    Private Sub Set1094B()
        If SelectedFiler IsNot Nothing Then IrsForm1094Bvb1.SetTaxForm(IrsForm1094Bvb1.GetFormType, SelectedFiler.Id, GetFillingMethod)
        If SelectedFiler IsNot Nothing AndAlso txtCompList.Text <> SelectPayer AndAlso dgvRecipFormsReadyForFiling.RowCount <> 0 Then
            IrsForm1094Bvb1.SetViewModel(SelectedFiler.Id)
            cmdCompPrint.Enabled = True
        Else
            cmdCompPrint.Enabled = False
            If cboCompany.SelectedIndex > 0 Then
                Try
                    Dim params() As SQLite.SQLiteParameter = New SQLite.SQLiteParameter(3) {}
                    params(1) = New SQLite.SQLiteParameter("@FilerId", SelectedFiler.Id)
                    Dim connString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Utilities.DbUtils.ExecuteSqLiteNonQuery(connString, Utilities.QueryBuilder.Delete1094B, params)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Delete 1094-B")
                End Try
                MsgBox("No 1094-B information for this company.", MsgBoxStyle.Information, "Reminder")
                cboCompany.SelectedIndex = 0
                dgvRecipFormsNotReadyForFiling.Focus()
                cboCompany.Text = "Select Payer"
            End If
        End If

    End Sub

    Private Sub Set1096()
        ' 1096 needs no ready-for-filing rows, only a nonzero filer Id.
        IrsForm1096Uc1.GetFormType = String.Empty
        If SelectedFiler IsNot Nothing AndAlso txtCompList.Text <> SelectPayer AndAlso SelectedFiler.Id <> 0 Then
            IrsForm1096Uc1.SetViewModel(SelectedFiler.Id)
            cmdCompPrint.Enabled = True
        Else
            cmdCompPrint.Enabled = False
            ' Unlike the 1094 routines, nothing is deleted here.
            If cboCompany.SelectedIndex > 0 Then
                MsgBox("No 1096 information for this company.", MsgBoxStyle.Information, "Reminder")
                cboCompany.SelectedIndex = 0
                dgvRecipFormsNotReadyForFiling.Focus()
                cboCompany.Text = "Select Payer"
            End If
        End If

    End Sub

End Class
