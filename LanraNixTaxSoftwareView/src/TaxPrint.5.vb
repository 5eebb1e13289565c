' Handles two buttons on the tax print form. The down button copies the payee rows selected in
' lstPayees into lstSSN as fixed-layout strings. It then walks lstSSN and, for the form type whose
' option is checked, passes each entry's recipient id and trailing code to that form type's view
' model through its SetPrinted method. lstSSN, txtRecipId and txtTrans are scratch state shared
' between the build step and the per-form loops. The exit button closes the popup, this form and
' the other open forms, then may open the tutorial.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class TaxPrint
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Builds the work list, then hands each entry to one view model. v is a single counter shared by
  ''' every option block below and is never reset. Once one checked option's loop has run, v equals
  ''' lstSSN.Items.Count and every later Do Until exits at once, so only the first checked option in
  ''' this order is processed.
  ''' </summary>
  Private Sub cmdDown_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDown.Click
    Dim fname As String
    Dim lname As String
    Dim c_rec As String
    Dim s_rec As String
    Dim v As Integer
    If lstPayees.Items.Count = 0 Then 'No payees in the list
      Exit Sub
    End If
    v = 0
    ' lstSSN is emptied first so entries from an earlier click do not mix with the current
    ' selection.
    lstSSN.Items.Clear()
    ' Ten spaces separate the two fields so that the left and right slices taken later each fall
    ' inside one field. For example, a 9-character id and a 2-character tail give a 21-character
    ' entry: the id, 10 spaces, then the tail.
    s_rec = New String(" "c, 10)
    ' Only the selected rows are used, in the order SelectedItems returns them. Column 0 supplies
    ' the id, and the last two characters of column 1, trimmed, supply the tail.
    For Each cr As System.Data.DataRowView In lstPayees.SelectedItems
      fname = cr.Item(0).ToString()
      lname = Trim(StringUtil.GetRight(cr.Item(1).ToString(), 2))
      c_rec = fname & s_rec & lname
      lstSSN.Items.Add(c_rec)
    Next

    ' Rows exist at this point, so an empty lstSSN means none were selected. The warning says
    ' employees in ACA mode and recipients otherwise, and nothing is processed.
    If lstSSN.Items.Count = 0 Then
      If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.ACA Then
        MsgBox("Please select employee(s) from the top window first.", MsgBoxStyle.Critical, "Print ACA Form")
      Else
        MsgBox("Please select recipient(s) from the top window first.", MsgBoxStyle.Critical, "Print Tax Form")
      End If

      Exit Sub
    End If

    If optW2.Checked = True Then 'W2 forms were selected
      ' Do Until tests before each pass, so the body never runs when v already equals the count,
      ' including after an earlier option's loop.
      Do Until v = lstSSN.Items.Count
        ' The first 9 and last 3 positions of the entry are requested and trimmed, which strips
        ' the padding spaces. A 2-character tail makes the 3-position slice reach one space into
        ' the gap, and Trim removes it; an id shorter than 9 loses its trailing gap spaces the
        ' same way.
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        ' The view model receives the values read back from the text boxes, so the boxes show the
        ' entry being handled and still hold the last entry after the loop ends.
        _vmw2.SetPrintedW2(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    ' The same per-entry pattern repeats for each form type below; only the option checked, the
    ' view model and its method differ.
    If optW2C.Checked = True Then 'W2C forms were selected
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vmw2C.SetPrintedW2C(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If optW2G.Checked = True Then 'W2G forms were selected
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vmW2G.SetPrintedW2G(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    ' The 1099 blocks follow, each reading the same lstSSN entries with the same 9 and 3 position
    ' slices.
    If opt99A.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099A.SetPrinted1099A(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99B.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099B.SetPrinted99B(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99C.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099C.SetPrinted1099C(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99CAP.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Cap.SetPrinted1099Cap(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99DIV.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Div.SetPrinted99Div(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99G.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099G.SetPrinted1099G(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99INT.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Int.SetPrinted99Int(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99LTC.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Ltc.SetPrinted1099Ltc(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99MISC.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Misc.SetPrinted99Misc(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99NEC.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Nec.SetPrinted99Nec(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99MSA.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Sa.SetPrinted1099Sa(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99OID.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099OId.SetPrinted99Oid(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99PATR.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Patr.SetPrinted1099Patr(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99Q.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099Q.SetPrinted1099Q(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99R.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099R.SetPrinted99R(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt99S.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1099S.SetPrinted1099S(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    ' The 1098 blocks use the same id and tail extraction as above.
    If opt98.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1098.SetPrinted1098(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If

    If opt98E.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1098E.SetPrinted1098E(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If

    If opt98T.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1098T.SetPrinted1098T(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If

    ' The 3921, 3922 and 5498 variants follow the same pattern, still sharing the counter v.
    If opt3921.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm3921.SetPrinted3921(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt3922.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm3922.SetPrinted3922(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt5498.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm5498.SetPrinted5498(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt5498ESA.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm5498Esa.SetPrinted5498Esa(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt5498MSA.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm5498Sa.SetPrinted5498Sa(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If

    ' The 1095 and 1094 blocks come last, so they run only when no earlier option in this sequence
    ' is checked.
    If opt1095B.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1095B.SetPrinted1095B(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt1095C.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1095C.SetPrinted1095C(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If
    If opt1094B.Checked = True Then
      Do Until v = lstSSN.Items.Count
        txtRecipId.Text = Trim(StringUtil.GetLeft(lstSSN.Items.Item(v).ToString(), 9))
        txtTrans.Text = Trim(StringUtil.GetRight(lstSSN.Items.Item(v).ToString(), 3))
        _vm1094B.SetPrinted1094B(txtRecipId.Text, txtTrans.Text)
        v += 1
      Loop
    End If


    ' After the entries are handed off, memory is flushed, ResetListboxes is called and lstSSN is
    ' cleared, so the next click starts with an empty work list.
    Utilities.MyMsg.FlushMemory()
    ResetListboxes()
    Call lstSSN.Items.Clear()
    Exit Sub
  End Sub


  ''' <summary>
  ''' Me.Close does not end this handler, so the statements after it still run. The other forms are
  ''' therefore closed, and the tutorial check happens, after this form has closed.
  ''' </summary>
  Private Sub cmdExit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdExit.Click
    ClosePopupMessage()
    Me.Close()

    'Closes all radio forms that are opened
    MdiHost.CloseForms()

    ' A new TutorialOnScreenVm is created on each exit to read the tutorial setting at that
    ' moment.
    Dim tutorialVm As TutorialOnScreenVm = New TutorialOnScreenVm
    If tutorialVm.CheckTutorial Then    'If the tutorial checkbox is clicked
      Dim tutorialForm As New TutorialOnScreen   'Open the tutorial
      tutorialForm.Show()
      ' The tab indices are set after Show, so the new tutorial form opens on the first page of
      ' both of its tab controls.
      tutorialForm.tabTutorial.SelectedIndex = 0
      tutorialForm.TabACAguide.SelectedIndex = 0
    End If
  End Sub

End Class
