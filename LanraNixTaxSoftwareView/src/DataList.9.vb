' Handles the events of a form that lists recipient forms in two grids, one for records not ready
' for filing and one for records ready for filing. Deleting and closing both first call
' UnsavedPopup. A Yes answer keeps the user on the current record, and any other answer lets the
' delete or close go ahead. A delete is routed by SelectedIrsForm to the hosted control for that
' form type, and then the recipient lists and record counts are rebuilt. The print button closes
' this form and, only when that close was not cancelled, calls MdiHost.CloseForms and opens a
' TaxPrint window for the selected filer and form type.
Option Explicit On

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel


Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repaints both grids each time the form becomes active again.
    ''' </summary>
    Private Sub DataList_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Me.dgvRecipFormsNotReadyForFiling.Refresh()
        Me.dgvRecipFormsReadyForFiling.Refresh()
    End Sub

    ''' <summary>
    ''' Deletes the selected record through the control that hosts the current form type, unless the
    ''' unsaved-changes prompt returns Yes.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click

        ' A Yes answer from UnsavedPopup cancels the delete and moves the selection back to the
        ' record that was being worked on.
        If UnsavedPopup() = MsgBoxResult.Yes Then
            For Each item As System.Windows.Forms.DataGridViewRow In Me.dgvRecipFormsReadyForFiling.Rows
                ' A row matches only when cell 0 equals _selectedRecipientId and cell 5 equals
                ' _selectedtransId. The first match ends the loop, and if no row matches, the
                ' selection is left as it was.
                If item.Cells(0).Value = _selectedRecipientId AndAlso item.Cells(5).Value = _selectedtransId Then
                    ' Setting CurrentCell makes the matched row current. The other grid's
                    ' selection is then cleared so that only one record shows as selected.
                    Me.dgvRecipFormsReadyForFiling.CurrentCell = item.Cells(1)
                    Me.dgvRecipFormsNotReadyForFiling.ClearSelection()
                    Exit For
                End If
            Next
        Else
            ' Nothing happens unless the ready-for-filing grid has at least one selected row. With
            ' none, the buttons are also left unchanged.
            If dgvRecipFormsReadyForFiling.SelectedRows.Count >= 1 Then

                ' Each case calls Delete on the user control for that form type. Types with no
                ' case here, such as FormW3, FormW3C, Form1096, Form1094b and Form1094c, delete
                ' nothing but still run the refresh steps after the Select.
                Select Case SelectedIrsForm
                    Case IrsFormType.Form1099Misc
                        IrsForm1099MiscUc1.Delete
                    Case IrsFormType.Form1099Nec
                        IrsForm1099NecUc1.Delete()
                    Case IrsFormType.FormW2
                        UcIrsFormW2.Delete()
                    Case IrsFormType.Form1098
                        IrsForm1098Uc1.Delete()
                    Case IrsFormType.Form3921
                        IrsForm3921Uc1.Delete()
                    Case IrsFormType.Form3922
                        IrsForm3922Uc1.Delete()
                    Case IrsFormType.Form1098T
                        IrsForm1098Tuc1.Delete()
                    Case IrsFormType.Form1099Int
                        IrsForm1099IntUc1.Delete()
                    Case IrsFormType.Form1099Sa
                        IrsForm1099SaUc1.Delete()
                    Case IrsFormType.FormW2G
                        IrsFormW2GUc1.Delete()
                    Case IrsFormType.FormW2C
                        IrsFormW2Cuc1.Delete()
                    Case IrsFormType.Form1099OID
                        IrsForm1099OidUc1.Delete()
                    Case IrsFormType.Form5498ESA
                        IrsForm5498EsaUc1.Delete()
                    Case IrsFormType.Form5498SA
                        IrsForm5498SaUc1.Delete()
                    Case IrsFormType.Form5498
                        IrsForm5498Uc1.Delete()
                    Case IrsFormType.Form1098E
                        IrsForm1098Euc1.Delete()
                    Case IrsFormType.Form1099C
                        IrsForm1099Cuc1.Delete()
                    Case IrsFormType.Form1099CAP
                        IrsForm1099CapUc1.Delete()
                    Case IrsFormType.Form1099A
                        IrsForm1099Auc1.Delete()
                    Case IrsFormType.Form1099Q
                        IrsForm1099Quc1.Delete()
                    Case IrsFormType.Form1099PATR
                        IrsForm1099PatrUc1.Delete()
                    Case IrsFormType.Form1099B
                        IrsForm1099Buc1.Delete()
                    Case IrsFormType.Form1095B
                        IrsForm1095Buc1.Delete()
                    Case IrsFormType.Form1095C
                        IrsForm1095Cuc1.Delete()
                    Case IrsFormType.Form1099LTC
                        IrsForm1099LtcUc1.Delete()
                    Case IrsFormType.Form1099DIV
                        IrsForm1099DivUc1.Delete()
                    Case IrsFormType.Form1099S
                        IrsForm1099Suc1.Delete()
                    Case IrsFormType.Form1099R
                        IrsForm1099Ruc1.Delete()
                    Case IrsFormType.Form1099G
                        IrsForm1099Guc1.Delete()
                End Select

                ' Runs after the Delete call and before SetRecordCount, so the counts are taken
                ' from the grids as CollectingRecipients leaves them.
                CollectingRecipients()

                ' The grids are paired with their count panels: the not-ready grid with pnlCount1
                ' and the ready grid with pnlCount2.
                Me._vm.SetRecordCount(Me.dgvRecipFormsNotReadyForFiling, Me.pnlCount1, Me.dgvRecipFormsReadyForFiling, Me.pnlCount2)

                ' Cancel, Delete, Save and New all stay disabled after a delete until another
                ' handler enables them again. CmdCancel_Click, for example, re-enables Delete.
                Me.CmdCancel.Enabled = False
                Me.cmdDelete.Enabled = False
                Me.btnSave.Enabled = False
                Me.cmdNew.Enabled = False

            End If
        End If

    End Sub

#Region "Form Delete changes"

    ''' <summary>
    ''' A Yes from UnsavedPopup cancels the close so the user stays on the form. Otherwise the form
    ''' disposes itself here, and cmdCompPrint_Click tests for that through IsDisposed after it
    ''' calls Close.
    ''' </summary>
    Private Sub DataList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UnsavedPopup() = MsgBoxResult.Yes Then
            e.Cancel = True
        Else
            ' Disposing inside FormClosing means IsDisposed is already true when Close returns to
            ' its caller.
            Me.Dispose()
            e.Cancel = False
        End If
    End Sub

    Private Sub DataList_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

#End Region

    ''' <summary>
    ''' If an update has been downloaded, this handler only offers to install it and then returns,
    ''' whether the answer is OK or Cancel. The print window opens only when no update is pending
    ''' and closing this form succeeds.
    ''' </summary>
    Private Sub cmdCompPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdCompPrint.Click
        If MdiHost.CheckUpdater() = MdiHost.UpdaterStatus.Downloaded Then
            If MsgBox("New update available. Do you want to install?", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                MdiHost.RunUpdater(MdiHost.GetUpdater)
            End If
        Else
            Me.Close()
            ' IsDisposed is true only when FormClosing got past the unsaved prompt. If the user
            ' chose to stay, none of the steps below run.
            If Me.IsDisposed Then
                MdiHost.CloseForms()

                ' The reminder shows only when the host view model asks for the check and the
                ' connection test fails. Because of AndAlso, IsInternetConnected is not called at
                ' all when checking is turned off.
                If CurrentMdiHostVm.WillCheckInternetConnection AndAlso Not CurrentMdiHostVm.IsInternetConnected() Then
                    MsgBox("You must have Internet Access to ensure that you have the latest " & "updates." & vbCrLf & vbCrLf & "If you have further questions, please contact customer support.", MsgBoxStyle.Information, "Reminder")
                End If

                ' A new TutorialOnScreenVm decides whether to show the tutorial. Tab index 4 is
                ' set on both tab controls after Show, so the window opens on those pages.
                If (New TutorialOnScreenVm()).CheckTutorial Then
                    Dim newTuts = New TutorialOnScreen
                    newTuts.Show()
                    newTuts.tabTutorial.SelectedIndex = 4
                    newTuts.TabACAguide.SelectedIndex = 4
                End If

                ' This TaxPrint, built with Nothing for both filer and form, is used only when
                ' SelectedIrsForm matches none of the cases below. Each listed case replaces it
                ' with one built from SelectedFiler and a form label, for example "1099-MISC" for
                ' Form1099Misc.
                Dim printOptions = New TaxPrint(CurrentMdiHostVm, Nothing, Nothing)
                Select Case SelectedIrsForm
                    Case IrsFormType.Form1098
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1098")
                    Case IrsFormType.Form1098E
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1098-E")
                    Case IrsFormType.Form1098T
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1098-T")
                    Case IrsFormType.Form1099A
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-A")
                    Case IrsFormType.Form1099B
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-B")
                    Case IrsFormType.Form1099C
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-C")
                    Case IrsFormType.Form1099CAP
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-CAP")
                    Case IrsFormType.Form1099DIV
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-DIV")
                    Case IrsFormType.Form1099G
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-G")
                    Case IrsFormType.Form1099Int
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-INT")
                    Case IrsFormType.Form1099LTC
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-LTC")
                    Case IrsFormType.Form1099Misc
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-MISC")
                    Case IrsFormType.Form1099Nec
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-NEC")
                    Case IrsFormType.Form1099OID
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-OID")
                    Case IrsFormType.Form1099PATR
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-PATR")
                    Case IrsFormType.Form1099Q
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-Q")
                    Case IrsFormType.Form1099R
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-R")
                    Case IrsFormType.Form1099S
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-S")
                    Case IrsFormType.Form1099Sa
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1099-SA")
                    Case IrsFormType.Form3921
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "3921")
                    Case IrsFormType.Form3922
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "3922")
                    Case IrsFormType.FormW2G
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "W-2G")
                    Case IrsFormType.Form5498
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "5498")
                    Case IrsFormType.Form5498ESA
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "5498-ESA")
                    Case IrsFormType.Form5498SA
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "5498-SA")
                    Case IrsFormType.FormW2
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "W-2")
                    Case IrsFormType.FormW2C
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "W-2C")
                    Case IrsFormType.FormW3
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "W-3")
                        Me.lbFilingMethod.Visible = True
                        Me.cbGetEfile.Visible = True
                    Case IrsFormType.FormW3C
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "W-3C")
                    Case IrsFormType.Form1096
                        ' For Form1096 the third argument is whatever GetFormName on the 1096
                        ' control returns, not a fixed label like the other cases.
                        Dim companyName As String = IrsForm1096Uc1.GetFormName
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, companyName)
                        Me.lbFilingMethod.Visible = True
                        Me.cbGetEfile.Visible = True
                    Case IrsFormType.Form1094b
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1094-B")
                    Case IrsFormType.Form1094c
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1094-C")
                        Me.lbFilingMethod.Visible = True
                        Me.cbGetEfile.Visible = True
                    Case IrsFormType.Form1095B
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1095-B")
                    Case IrsFormType.Form1095C
                        printOptions = New TaxPrint(CurrentMdiHostVm, SelectedFiler, "1095-C")
                End Select
                ' Show opens the print window without blocking, so this handler returns right
                ' after it appears.
                printOptions.Show()
            End If
        End If
    End Sub

#Region "Left Pane"
    ''' <summary>
    ''' Clicking the company combo hides txtCompList and empties its text, so no stale list text is
    ''' left behind.
    ''' </summary>
    Private Sub cboCompany_Click(sender As System.Object, e As System.EventArgs) Handles cboCompany.Click
        Me.txtCompList.Visible = False
        Me.txtCompList.Text = String.Empty
    End Sub
#End Region

    Private Sub CmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles CmdCancel.Click
        ' This resets the hosted form's view model to a blank form of the payer.
        ' SelectedFiler must be set, or reading Id throws.
        HostedIrsForm().SetNewViewModelByBtn(SelectedFiler.Id)
        ' Once used, Cancel disables and hides itself, and Delete becomes enabled and visible
        ' again.
        cmdDelete.Enabled = True
        cmdDelete.Visible = True
        CmdCancel.Enabled = False
        CmdCancel.Visible = False
    End Sub
End Class
