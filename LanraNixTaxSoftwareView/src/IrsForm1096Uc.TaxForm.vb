Partial Public Class IrsForm1096Uc

    ''' <summary>
    ''' Shows the 1096 totals of the chosen return type for the filer and filing method (0 E-File,
    ''' 1 Paper, 2 All). Returns "1" when there is no such data, as the callers expect. An empty
    ''' type only clears the totals.
    ''' </summary>
    Public Function SetTaxForm(formType As String, filerId As String, Optional findAll As Integer = 2) As String
        Dim mdl As String = String.Empty
        ResetTaxData()
        If String.IsNullOrEmpty(formType) Then Return mdl
        Dim dt As DataTable = Vm.RetrieveTaxData(formType, filerId, findAll)
        If dt.Rows.Count = 0 Then mdl = "1"
        FillTaxData()
        FormatTaxData()
        Return mdl
    End Function

    ''' <summary>
    ''' Keeps the key last pressed in a phone or fax box for its KeyPress filter.
    ''' </summary>
    Private Sub PhoneBox_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPhone.KeyDown, txtFaxNum.KeyDown
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Phone and fax numbers take digits only; Backspace still edits.
    ''' </summary>
    Private Sub PhoneBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhone.KeyPress, txtFaxNum.KeyPress
        If _changeCode <> Keys.Back AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The contact boxes are locked unless the filing method is Paper; a click on one says so.
    ''' </summary>
    Private Sub ContactBox_Click(sender As Object, e As EventArgs) Handles txtEmailAddress.Click, txtFaxNum.Click, txtPersonName.Click, txtPhone.Click
        If Not CType(Me.ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "1096")
        End If
    End Sub

End Class
