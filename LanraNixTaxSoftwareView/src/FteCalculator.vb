''' <summary>
''' Computes a full-time-equivalent head count from a count of full-time employees and a part-time
''' hours figure, on a form with an input panel and a result panel. Load and Back show the input
''' panel at left offset 4 and park the result panel at 500, and Calculate does the reverse after
''' writing the total. Both text boxes filter key presses, select all their text on entry and
''' regroup digits with commas on leave. The calculation strips those commas before reading values,
''' and any key press in either box blanks the result label.
''' </summary>
Friend Class FteCalculator

  Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
    picCalculator.Visible = True
    picFTE.Visible = False
    picCalculator.Left = 4
    picFTE.Left = 500
  End Sub

  Private Sub cmdCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
    Dim FT_Employees As Double
    Dim PT_Employees As Double
    Dim Calculate_Employees As Double
    Dim errMessage As String

    errMessage = "Please enter number of full-time employees " & vbCrLf
    errMessage = errMessage & "and/or hours worked by part-time employees."

    ' Empty boxes become 0 so the check below can tell that nothing was entered; when both are
    ' zero, only the message is shown and no result is calculated.
    If txtFullTime.Text = "" Then txtFullTime.Text = 0
    If txtPartTime.Text = "" Then txtPartTime.Text = 0
    If Val(txtFullTime.Text) = 0 And Val(txtPartTime.Text) = 0 Then
      MsgBox(errMessage, MsgBoxStyle.Information, "FTE Calculator")
      Return
    End If

    'get value for full time employees
    FT_Employees = Val(Replace(txtFullTime.Text, ",", String.Empty))

    'get value for part time employees (divided by 1440 then rounded down)
    If txtPartTime.Text <> "" Then
      ' Commas added by the Leave handlers are removed first, so 3,000 becomes 3000; 3000 / 1440 ≈
      ' 2.08, which Fix truncates to 2, so 10 full-time employees give a total of 12.
      PT_Employees = Val(Replace(txtPartTime.Text, ",", String.Empty)) / 1440
      PT_Employees = Fix(PT_Employees)
    Else
      PT_Employees = 0
    End If

    'add em' all up....
    Calculate_Employees = FT_Employees + PT_Employees

    'use correct format
    lblEmployees.Text = Calculate_Employees
    ' Groups thousands and still shows a zero result as "0", so 1234 displays as "1,234".
    lblEmployees.Text = Calculate_Employees.ToString("#,###,###,##0")

    ' Moves the result panel to offset 4 and parks the input panel at 500.
    picCalculator.Visible = False
    picFTE.Visible = True
    picCalculator.Left = 500
    picFTE.Left = 4
  End Sub

  Private Sub frmFTE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    picCalculator.Visible = True
    picFTE.Visible = False
    picCalculator.Left = 4
    picFTE.Left = 500
  End Sub

  Private Sub txtFullTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFullTime.Enter
    ' Selecting the whole value on entry lets the next keystroke replace it.
    txtFullTime.SelectionStart = 0
    txtFullTime.SelectionLength = Len(txtFullTime.Text)
  End Sub

  Private Sub txtFullTime_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFullTime.KeyPress
    ' Blanking the result here keeps a stale total from showing beside edited input.
    lblEmployees.Text = ""
    If [Char].IsDigit(e.KeyChar) OrElse e.KeyChar = ControlChars.Back Then
      e.Handled = False
    Else
      e.Handled = True
    End If
  End Sub

  Private Sub txtFullTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFullTime.Leave
    Dim Value As Double
    Dim c As System.Windows.Forms.TextBox = eventSender
    ' Text that does not parse is left exactly as typed.
    If Double.TryParse(c.Text, Value) Then
      c.Text = Value.ToString("#,###,###,##0")
    End If
  End Sub

  Private Sub txtPartTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartTime.Enter
    txtPartTime.SelectionStart = 0
    txtPartTime.SelectionLength = Len(txtPartTime.Text)
  End Sub

  'if entry is not numerical, it's zapped....
  Private Sub txtPartTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPartTime.KeyPress
    ' Codes 48 to 57 are the digits, 8 is backspace and 9 is tab. Any other key is turned into
    ' Chr(0) and marked handled so it never reaches the box.
    Dim keyascii As Short = CShort(Asc(eventArgs.KeyChar))
    Select Case keyascii
      Case 48 To 57, 8, 9 'numbers
      Case Else
        keyascii = 0
    End Select
    lblEmployees.Text = ""
    eventArgs.KeyChar = Chr(keyascii)
    If keyascii = 0 Then eventArgs.Handled = True
  End Sub

  Private Sub txtPartTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartTime.Leave
    Dim Value As Double
    Dim c As System.Windows.Forms.TextBox = eventSender
    If Double.TryParse(c.Text, Value) Then
      c.Text = Value.ToString("#,###,###,##0")
    End If
  End Sub

  Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
    ' Resets only the inputs and the result; the panel currently shown stays as it is.
    txtFullTime.Text = ""
    txtPartTime.Text = ""
    lblEmployees.Text = ""
  End Sub

  Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

End Class
