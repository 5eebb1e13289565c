' Offers e-filing from a prompt form and persists the user's "do not show again" choice. The
' e-file button stops with a message when the software title contains "ACA" or the Internet check
' fails. Otherwise it hides the form and closes every MDI child. It then reads the preparer row
' from the SQLite database and opens either the login dialog or the account creation dialog. Both
' buttons save the checkbox choice through CheckPopUp and then dispose the form.
Imports LanraNix.TaxSoftware.ViewModel

Public Class EfileEncourage

    Public CurrMdiHostVm As New MdiHostVm
    Public Vm As New EfileEncourageVm

    Private Sub btnEfile_Click(sender As Object, e As EventArgs) Handles btnEfile.Click
        If ViewModel.BaseVm.SoftwareTitle.Contains("ACA") Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
            Return
        ElseIf CurrMdiHostVm.WillCheckInternetConnection AndAlso Not CurrMdiHostVm.IsInternetConnected() Then
            MsgBox("Unable to connect to the Internet." & vbNewLine & "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
            Return
        Else
            Hide()
            Dim form As Form
            For Each form In MdiHost.MdiChildren
                form.Close()
            Next

            Dim _connectionString = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
            Dim lDataSet As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(_connectionString, Utilities.QueryBuilder.GetPreparer)
            ' The query must return at least one row, or indexing Rows(0) throws. The IsUsed value
            ' is compared as text, so only the exact string "True" leads to the login dialog.
            If lDataSet.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
                If Not String.IsNullOrEmpty(lDataSet.Tables(0).Rows(0)("IsUsed").ToString) Then
                    Dim lg As New LoginIn(CurrMdiHostVm, My.Forms.MdiHost, String.Empty)
                    lg.StartPosition = FormStartPosition.CenterParent
                    lg.ShowDialog()
                Else
                    Dim lca As New CreateAcount(CurrMdiHostVm)
                    lca.GetLoginin = "getLoginin"
                    lca.StartPosition = FormStartPosition.CenterParent
                    lca.ShowDialog()
                End If
            Else
                ' If the preparer is not marked as used, an account is created first rather than
                ' logging in.
                Dim ca As New CreateAcount(CurrMdiHostVm)
                ca.GetLoginin = "getLoginin"
                ca.StartPosition = FormStartPosition.CenterParent
                ca.ShowDialog()
            End If
            ' ShowDialog blocks until the dialog closes, so the preference is saved only after
            ' login or account creation ends.
            CheckPopUp()
            Dispose()
        End If
    End Sub
    Private Sub CheckPopUp()
        ' The preference is written only when the box is checked, and nothing is cleared when it
        ' is unchecked.
        If cbIsNotShow.Checked Then
            Vm.UpdateEfilePopUp()

        End If
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        CheckPopUp()
        Dispose()

    End Sub

    Private Sub EfileEncourage_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
