' A dialog asks the user whether to e-file. OK checks the Internet connection when the host view
' model asks for that check, then hides the dialog with an OK result and closes every MDI child
' form. It then reads the preparer row from SQLite, builds the export payer table, and opens
' either a login form or an account-creation form. No records "Denied" through its view model, and
' Later only closes the dialog.
Imports LanraNix.TaxSoftware.ViewModel


Public Class OptionToEfile

    Public CurrMdiHostVm As MdiHostVm = New MdiHostVm
    Public Vm As OptionToEfileVm = New OptionToEfileVm

    Private Sub btnLater_Click(sender As Object, e As EventArgs) Handles btnLater.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' The connection is tested only when the host view model turns checking on. If the test
        ' fails, the handler returns and the dialog stays open.
        If CurrMdiHostVm.WillCheckInternetConnection Then
            If CurrMdiHostVm.IsInternetConnected = False Then
                MsgBox("Unable to connect to the Internet." & vbCrLf & "Please check your Internet connection and try again.", vbInformation, "E-file")
                Exit Sub
            End If
        End If

        Me.Hide()
        DialogResult = DialogResult.OK ' Mono keeps a hidden modal dialog's loop running

        ' Every open child of the MDI host is closed before the export flow starts.
        For Each thisForm In My.Forms.MdiHost.MdiChildren
            thisForm.Close()
        Next

        Dim connectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        Dim PayerRecTaxSoftwareSet As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(connectionString, Utilities.QueryBuilder.GetPreparer)
        CurrMdiHostVm.CreateExportPayerTable()


        ' Only the first row of the first table is read, so the query must return at least one row
        ' or Rows(0) throws. A value of "True" leads to the login form. Any other value leads to
        ' account creation.
        If PayerRecTaxSoftwareSet.Tables(0).Rows(0)("IsUsed").ToString() = "True" Then

            Dim IsUsed As String = PayerRecTaxSoftwareSet.Tables(0).Rows(0)("IsUsed").ToString

            If String.IsNullOrEmpty(IsUsed) = False Then

                Dim frmExistingLoginin As New LoginIn(CurrMdiHostVm, My.Forms.MdiHost, "ExportPayerList") With {
                        .StartPosition = FormStartPosition.CenterScreen}

                frmExistingLoginin.lblLogin.Text = ("In order to export your payers and recipients you must log in to your e-file account.")
                ' ShowDialog blocks this handler until the login form closes.
                frmExistingLoginin.ShowDialog()
            Else

                Dim CreateAcount_Inst As New CreateAcount(CurrMdiHostVm) With {
                        .GetLoginin = "getexport",
                        .StartPosition = FormStartPosition.CenterScreen
                                           }
                CreateAcount_Inst.ShowDialog()

            End If
        Else

            Dim CreateAcount_Inst As New CreateAcount(CurrMdiHostVm) With {
                    .GetLoginin = "getexport",
                    .StartPosition = FormStartPosition.CenterScreen
                                           }
            CreateAcount_Inst.ShowDialog()

        End If

    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        ' The choice is stored before the form is closed.
        Vm.UpdateOptionToEfile("Denied")
        Me.Close()
    End Sub

    ''' <summary>
    ''' The label reads "New for " followed by the tax year from BaseVm.
    ''' </summary>
    Private Sub OptionToEfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbNew.Text = "New for " & BaseVm.SoftwareTaxYear
    End Sub

End Class
