' Prints W-2C forms for the entries listed in lstSSN, once for each copy checkbox that is checked.
' For each checked copy among A, B, C, D, 1 and 2, it mirrors the list into lstTemp. It then
' passes every entry's recipient id and transaction code through the form's text boxes into
' _vmw2C.PrepareW2C, and finishes with one _vmw2C.PrintW2C call that carries the copy code and the
' twip offsets. Copies are handled in that fixed order, so several checked boxes give several
' print calls in sequence. After all copies, any output value other than "View" marks each listed
' entry as printed.
Imports Microsoft.Reporting.WinForms
Imports LanraNix.Utilities

Partial Class TaxPrint
    Inherits Form

    'This is for the W-2C Original and Corrected
    Private Sub PrintFormW2C(ByRef output As String)
        ' Holds the copy code for the current block and is handed to PrintW2C as the copy
        ' selector.
        Dim Z As String = String.Empty
        Dim K As Integer
        Dim m As Integer
        Dim count As Integer

        ' The error flag is cleared before any copy is prepared, so a value left from an earlier
        ' run does not remain in place.
        ViewModel.PrintTaxW2C.BPrintError = False
        ' for Original(s) and Corrected
        count = lstSSN.Items.Count()
        ' With no entries in lstSSN, this block and every later copy block are skipped, and
        ' PrintW2C is not called.
        If count > 0 Then
            If chkA.CheckState = CheckState.Checked Then
                Z = "A"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    ' Each entry holds the recipient id in its first 9 characters and the
                    ' transaction code in its last 3, and both are trimmed. For example,
                    ' "ABCDEFGHI-XYZ" gives "ABCDEFGHI" and "XYZ". The text boxes carry these
                    ' values to PrepareW2C and are left holding the last entry's values.
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                ' Only one print call is made for the copy, after every entry has been prepared;
                ' the offsets are passed as the raw text of the twip boxes.
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If

        count = lstSSN.Items.Count()
        If count > 0 Then
            If chkB.CheckState = CheckState.Checked Then
                ' Copy B repeats copy A's steps with code "B", and copies C and D below follow the
                ' same pattern.
                Z = "B"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If
        count = lstSSN.Items.Count()
        If count > 0 Then
            If chkC.CheckState = CheckState.Checked Then
                Z = "C"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If
        count = lstSSN.Items.Count()
        If count > 0 Then
            If chkD.CheckState = CheckState.Checked Then
                Z = "D"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If
        'For W-2C Original and Corrected
        count = lstSSN.Items.Count()
        If count > 0 Then
            If chk1.CheckState = CheckState.Checked Then
                ' Copies "1" and "2" use the same preparation loop and a single print call, each
                ' with its numeric copy code.
                Z = "1"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If
        count = lstSSN.Items.Count()
        If count > 0 Then
            If chk2.CheckState = CheckState.Checked Then
                Z = "2"
                lstTemp.Items.Clear()
                k = 0
                Do While (k <> count)
                    lstTemp.Items.Add(lstSSN.Items(k).ToString)
                    k = k + 1
                Loop
                m = 0
                Do While (m <> lstSSN.Items.Count())
                    txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(m).ToString, 9))
                    txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(m).ToString, 3))
                    _vmw2C.PrepareW2C(txtCompID.Text, txtRecipId.Text, txtTrans.Text)
                    m = m + 1
                Loop
                _vmw2C.PrintW2C(output, Z, txtTwipUpDown1.Text, txtTwipLeftRight.Text)
            End If
        End If

        ' This step runs after every copy block, whether or not any box was checked, so for any
        ' output other than "View" each listed entry is marked printed.
        If output <> "View" Then
            Dim iRec As Integer = 0
            Do While (iRec <> lstSSN.Items.Count())
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items(iRec).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items(iRec).ToString, 3))
                ' It uses the same 9-character and 3-character split as the preparation loops, so
                ' the keys match the entries that were just prepared.
                _vmw2C.SetPrintedW2C(txtRecipId.Text, txtTrans.Text)
                iRec += 1
            Loop

        End If
    End Sub

    'end of PrintFormW2C for W2C

End Class
