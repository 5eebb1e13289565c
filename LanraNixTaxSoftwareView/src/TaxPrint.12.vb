' Handles the button that returns records chosen in the printed list to a not-printed state for
' whichever tax-form option is checked. The handler copies each selected row of lstPrinted into
' lstSSN as a padded text record, then splits each record back into a recipient id and a short
' code and passes them to the matching form's view model. txtRecipId and txtTrans hold those two
' values for each call, so afterwards they show the last record handled. The shared counter
' ListNumber drives every form block, and the method finishes by calling the reset helpers.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

#Region "Properties"
#End Region

#Region "Events"
    ''' <summary>
    ''' The loops below read only lstSSN, not lstPrinted, so lstSSN must be filled from the
    ''' selection first; the form blocks depend on that order.
    ''' </summary>
    Private Sub cmdUp_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdUp.Click
        ' Leaves when the printed list is empty. An empty selection in a non-empty list is handled
        ' further down with a message.
        If lstPrinted.Items.Count = 0 Then Exit Sub

        ' Shared index for every form block below. It is set to zero here and never reset, so once
        ' one block has walked lstSSN to the end, any later block finds its loop condition already
        ' met and makes no calls.
        Dim ListNumber As Integer = 0
        Dim LeftText As String
        Dim RightText As String
        Dim ListRecord As String
        Dim ListNumBlank As String
        ' Clears lstSSN first so records from an earlier click can't be sent again.
        lstSSN.Items.Clear()
        ' Ten spaces keep the id and the short code apart inside each record, so each end can be
        ' cut off again by position.
        ListNumBlank = New String(" "c, 10)
        ' Fills txtLink from StrFormLink before any record is handled; the rest of this method
        ' doesn't read it.
        txtLink.Text = StrFormLink
        ' Only selected rows are used. Column 0 of each DataRowView gives the recipient id and
        ' column 1 gives the source of the short code.
        For Each dw As DataRowView In lstPrinted.SelectedItems
            LeftText = dw.Item(0).ToString
            ' GetRight with 2 keeps the last two characters of column 1, and Trim removes spaces.
            ' For example, column 1 "AB 07" gives "07", and "  5" gives "5".
            RightText = Trim(StringUtil.GetRight(dw.Item(1).ToString, 2))
            ' Example: LeftText "ABCDEFGHI" and RightText "07" give "ABCDEFGHI" + 10 spaces +
            ' "07", a 21-character record. Because RightText is at most two characters, the last
            ' three characters of the record always include at least one padding space.
            ListRecord = LeftText & ListNumBlank & RightText
            lstSSN.Items.Add(ListRecord)
        Next

        ' lstSSN is empty only when nothing was selected, because every selected row adds exactly
        ' one record.
        If lstSSN.Items.Count = 0 Then
            ' Only the message text depends on SoftwareVersion. With CraftSql it asks for
            ' employees; with any other value it asks for recipients or payees. Both paths leave
            ' before any view model is called.
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.CraftSql Then
                MsgBox("Please select employee(s) from the bottom window first.", MsgBoxStyle.Critical, "Print ACA Form")
            Else
                MsgBox("Please select recipient(s)/payee(s) from the bottom window first.", MsgBoxStyle.Critical, "Print Tax Form")
            End If
            Exit Sub
        End If


        ' Each block below has the same shape: if its option is checked, it walks lstSSN from the
        ' current ListNumber to the end and calls that form's view model once per record.
        If opt1095B.Checked = True Then
            ' The loop uses Do Until on the count rather than a For Each, so it depends on
            ' ListNumber being advanced at the end of each pass; without that step it never ends.
            Do Until ListNumber = lstSSN.Items.Count
                ' The first nine characters of the record give the recipient id. With "ABCDEFGHI"
                ' + 10 spaces + "07" this is "ABCDEFGHI". A shorter id such as "ABC" takes padding
                ' spaces into the nine, and Trim removes them. An id longer than nine characters
                ' comes out cut to nine.
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                ' The last three characters of the record are " 07" in the running example, and
                ' Trim turns them into "07". A one-character code "5" gives "  5" and then "5". An
                ' empty code gives three spaces and then an empty string.
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                ' The trimmed text box values, not the raw record parts, are what reach the view
                ' model, so any edit to the parsing above changes the key that is passed.
                _vm1095B.SetNotPrinted1095B(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' Same pattern for 1095-C, using _vm1095C and starting from whatever ListNumber the blocks
        ' above left.
        If opt1095C.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1095C.SetNotPrinted1095C(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt1094B.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1094B.SetNotPrinted1094B(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt1094C.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1094C.SetNotPrinted1094C(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If


        ' W-2 records go to _vmw2, and the next two blocks send W-2C and W-2G records to their own
        ' view models with the same id and code pair.
        If optW2.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vmw2.SetNotPrintedW2(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If
        If optW2C.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vmw2C.SetNotPrintedW2C(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If optW2G.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vmW2G.SetNotPrintedW2G(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' From here through the 1099 family, each option maps to one view model and one
        ' SetNotPrinted method. Method names are not uniform (for example SetNotPrinted99B against
        ' SetNotPrinted1099A), so a new form type has to be wired by hand to the right member.
        If opt99A.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099A.SetNotPrinted1099A(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99B.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099B.SetNotPrinted99B(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99C.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099C.SetNotPrinted1099C(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99CAP.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Cap.SetNotPrinted1099Cap(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99DIV.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Div.SetNotPrinted99Div(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99G.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099G.SetNotPrinted1099G(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99INT.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Int.SetNotPrinted99Int(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99LTC.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Ltc.SetNotPrinted1099Ltc(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99MISC.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Misc.SetNotPrinted99Misc(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99NEC.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Nec.SetNotPrinted99Nec(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99MSA.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Sa.SetNotPrinted1099Sa(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99OID.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099OId.SetNotPrinted99Oid(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99PATR.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Patr.SetNotPrinted1099Patr(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99Q.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099Q.SetNotPrinted1099Q(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99R.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099R.SetNotPrinted99R(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt99S.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1099S.SetNotPrinted1099S(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' The 1098 family follows the same mapping: opt98 goes to _vm1098, opt98E to _vm1098E and
        ' opt98T to _vm1098T.
        If opt98.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1098.SetNotPrinted1098(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt98E.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1098E.SetNotPrinted1098E(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt98T.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm1098T.SetNotPrinted1098T(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' Forms 3921 and 3922 use the same two-value call as every other form. Each receives the
        ' recipient id and the trimmed short code.
        If opt3921.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm3921.SetNotPrinted3921(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt3922.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm3922.SetNotPrinted3922(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' The 5498 options route to _vm5498, _vm5498Esa and _vm5498Sa. opt5498MSA is wired to
        ' _vm5498Sa, in the same way that opt99MSA is wired to _vm1099Sa.
        If opt5498.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm5498.SetNotPrinted5498(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt5498ESA.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm5498Esa.SetNotPrinted5498Esa(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        If opt5498MSA.Checked = True Then
            Do Until ListNumber = lstSSN.Items.Count
                txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(ListNumber).ToString, 9))
                txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(ListNumber).ToString, 3))
                _vm5498Sa.SetNotPrinted5498Sa(txtRecipId.Text, txtTrans.Text)
                ListNumber = ListNumber + 1
            Loop
        End If

        ' Runs after every form block, whether or not any view model was called.
        MyMsg.FlushMemory()
        ResetListboxes()
        ' Empties lstSSN again after the reset helpers, so no staged records remain once the
        ' method returns.
        lstSSN.Items.Clear()
        ResetButton1094()
    End Sub
#End Region
End Class
