' Switches the print form between a no-record state and a record-found state by toggling control
' visibility and enabled flags. NoRecordFoundUI shows a message, hides the recipient and printing
' controls and blanks the totals, and RecordFoundUI reverses most of that. Whichever ran last
' decides what the user sees.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums


Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "Validations"
    Private Sub NoRecordFoundUI()
        'Do not display other form information if no selected tax form information is present.

        Dim noRecordMessage As String

        ' Corporate reports word the message around a company; every other software version words
        ' it around a payer.
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.CorporateReport Then
            noRecordMessage = "No " & cboTaxForm.Text & " information for this company!" & vbCrLf & vbCrLf
        Else
            noRecordMessage = "No " & cboTaxForm.Text & " tax information for this payer!" & vbCrLf & vbCrLf
        End If

        ' The message is kept only when the combo text differs from the view model's
        ' SelectTaxForm; when they match, the label is shown with empty text.
        If cboTaxForm.Text <> _vm.SelectTaxForm Then
            noRecordMessage = noRecordMessage + "Please select a proper tax form."
        Else
            noRecordMessage = String.Empty
        End If

        lblMessage.Text = noRecordMessage
        lblMessage.Visible = True

        'Hide controls
        DiplayRecipientList(False)
        lbSort.Visible = False
        cboSort.Visible = False
        fraYearW2C.Visible = False
        cmdSelectAll.Enabled = False
        cmdUp.Enabled = False
        cmdDown.Enabled = False
        cmdPrint.Enabled = False
        cmdPreview.Enabled = False
        btCallView.Enabled = False
        cmdTestPrint.Visible = False
        fraAlign.Visible = False
        fraPayees.Visible = False

        ' The totals are blanked so figures from an earlier selection are not left beside the
        ' message.
        txtCount.Text = String.Empty
        txtAmt.Text = String.Empty
        txtFedTax.Text = String.Empty
        txtPrinted.Text = String.Empty

    End Sub

    Private Sub RecordFoundUI()
        lblMessage.Visible = False

        'Show controls
        DiplayRecipientList(True)
        lbSort.Visible = True
        cboSort.Visible = True
        cmdSelectAll.Enabled = True
        ' Up is disabled while W3C is selected, while Down stays enabled.
        cmdUp.Enabled = Not optW3C.Checked
        cmdDown.Enabled = True
        cmdPrint.Enabled = True
        ' Print is set True first and then turned off for 1096 or W3 while lstPrinted is empty.
        If lstPrinted.Items.Count = 0 And opt1096.CheckState = CheckState.Checked Then
            cmdPrint.Enabled = False
        End If
        If lstPrinted.Items.Count = 0 And optW3.Checked Then
            cmdPrint.Enabled = False
        End If
        cmdPreview.Enabled = True
        btCallView.Enabled = True

        cmdTestPrint.Visible = True
        fraAlign.Visible = True
        fraPayees.Visible = True

        ' Set default option button
        If chkContinuation.Visible = False And chkContinuation.CheckState = CheckState.Unchecked Then
            optPreprinted.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' This handler does nothing, but RecordFoundUI reads the 1096 state when deciding whether to
    ''' enable Print.
    ''' </summary>
    Private Sub opt1096_CheckedChanged(sender As Object, e As EventArgs) Handles opt1096.CheckedChanged
    End Sub

    Private Sub chkContinuation_CheckedChanged(sender As Object, e As EventArgs) Handles chkContinuation.CheckedChanged
    End Sub

    Private Sub txtCompList_TextChanged(sender As Object, e As EventArgs) Handles txtCompList.TextChanged
    End Sub

    Private Sub chkCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkCorrected.CheckedChanged
    End Sub

    Private Sub chk1_CheckedChanged(sender As Object, e As EventArgs) Handles chk1.CheckedChanged
    End Sub
#End Region
End Class
