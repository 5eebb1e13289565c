' Drives the rows for covered people numbered 17 to 34. Each row has name labels, a TIN box, a
' birth-date box and thirteen month check boxes whose names embed the two-digit row number.
' Clicking a row's name box opens the CoveredIndividual dialog prefilled from that row, and row 17
' falls back to the current recipient in the view model. The dialog's NotCancel string then
' decides whether the row is saved and unlocked, cleared and locked, or left alone. The month
' handlers keep a row's AllMonths box and its single months from being checked together.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1095Buc : Inherits UserControl

  ''' <summary>
  ''' Runs for a click on the name box of any row from 17 to 34; characters 5 and 6 of the sender's
  ''' name give the row, so txtL21_Name yields 21. Because sender is typed Object, sender.Name() and
  ''' sender.Text are late-bound calls, which need Option Strict Off.
  ''' </summary>
  Private Sub Covered_Click(sender As Object, e As EventArgs) Handles txtL28_Name.Click, txtL29_Name.Click, txtL33_Name.Click, txtL32_Name.Click, txtL31_Name.Click, txtL30_Name.Click,
      txtL24_Name.Click, txtL21_Name.Click, txtL20_Name.Click, txtL22_Name.Click, txtL23_Name.Click, txtL19_Name.Click,
      txtL18_Name.Click, txtL26_Name.Click, txtL27_Name.Click, txtL25_Name.Click, txtL34_Name.Click, txtL17_Name.Click

    ' Integer.Parse throws FormatException if this handler is ever attached to a control without
    ' two digits at positions 5 and 6.
    Dim personNumber As String = (Integer.Parse(Mid(CStr(sender.Name()), 5, 2))).ToString
    ' The dialog gets the view-model host, the row number plus 6 as text (row 17 passes "23", row
    ' 34 passes "40") and the form type "1095-B".
    Dim form As New CoveredIndividual(_currMdiHostVm, (Integer.Parse(Mid(CStr(sender.Name()), 5, 2)) + 6).ToString, "1095-B")
    ' Both boxes start empty; the TIN and birth-date lookups further down assign them again on
    ' every path and have the final say.
    form.txtSSN.Text = String.Empty
    form.txtDOB.Text = String.Empty
    Dim lbl As Label
    ' lbl, lblMI and lblL are the row's own labels, so writing to them after the dialog closes
    ' updates the panel.
    Dim lblctr2 As Control = Me.Controls.Find("lblL" & personNumber & "_FirstName", True).FirstOrDefault()
    ' With True, Controls.Find also searches nested containers. If no control has the built name,
    ' FirstOrDefault yields Nothing and the first use of lbl throws NullReferenceException, so
    ' every wired row needs its lblL##_FirstName label.
    lbl = CType(lblctr2, Label)
    'Person Number 17 check for the First name across all occurrences
    If personNumber = "17" And lbl.Text = "" Then
      form.txtFirstName.Text = Vm.CurrRecipientVm.PersonNameFirst
      ' txtRecipientDob holds the MM/DD/YYYY placeholder when no date was entered; a real date is
      ' carried over, otherwise the recipient's TaxId is offered instead.
      If txtRecipientDob.Text.Trim <> "MM/DD/YYYY" Then
        form.txtSSN.Text = String.Empty
        form.txtDOB.Text = txtRecipientDob.Text.Trim
      Else
        form.txtSSN.Text = Vm.CurrRecipientVm.TaxId
        form.txtDOB.Text = String.Empty
      End If
    Else
      ' Other rows, and row 17 once it has a first name, reopen with whatever the row's own labels
      ' show.
      form.txtFirstName.Text = lbl.Text
      form.txtSSN.Text = String.Empty
      form.txtDOB.Text = String.Empty
    End If

    Dim lblMI As Label
    Dim lblctr As Control = Me.Controls.Find("lblL" & personNumber & "_MI", True).FirstOrDefault()
    lblMI = CType(lblctr, Label)
    ' Each name part is tested on its own label, so a row 17 that has only a first name still gets
    ' the recipient's middle and last names from the view model.
    If personNumber = "17" And lblMI.Text = "" Then
      form.txtMiName.Text = Vm.CurrRecipientVm.PersonNameMiddle
    Else
      form.txtMiName.Text = lblMI.Text
    End If
    Dim lblL As Label
    Dim lblLn As Control = Me.Controls.Find("lblL" & personNumber & "_LastName", True).FirstOrDefault()
    lblL = CType(lblLn, Label)
    If personNumber = "17" And lblL.Text = "" Then
      form.txtLastName.Text = Vm.CurrRecipientVm.PersonNameLast
    Else
      form.txtLastName.Text = lblL.Text
    End If
    Dim txtTin As TextBox
    Dim txtTin1 As Control = Me.Controls.Find("txtL" & personNumber & "_TIN", True).FirstOrDefault()
    txtTin = CType(txtTin1, TextBox)

    ' A blank row-17 TIN is filled from the recipient only when the dialog's first and last names
    ' equal the view model's names exactly, with case and spaces counted; otherwise the row's own
    ' empty TIN is used.
    If personNumber = "17" And txtTin.Text = "" Then
      If form.txtFirstName.Text = Vm.CurrRecipientVm.PersonNameFirst AndAlso form.txtLastName.Text = Vm.CurrRecipientVm.PersonNameLast Then
        ' A TaxId containing the substring 0000 anywhere is not offered, so the dialog opens with
        ' an empty SSN box.
        If Not Vm.CurrRecipientVm.TaxId.Contains("0000") Then
          form.txtSSN.Text = Vm.CurrRecipientVm.TaxId
        Else
          form.txtSSN.Text = String.Empty
        End If
      Else
        form.txtSSN.Text = txtTin.Text
      End If

    Else
      form.txtSSN.Text = txtTin.Text
    End If


    Dim dtp As TextBox
    ' Despite the Dtp prefix, this control must be a TextBox. CType throws InvalidCastException
    ' for any other type, while the TryCast calls further down would give Nothing instead.
    Dim dtp1 As Control = Me.Controls.Find("DtpL" & personNumber & "_Dob", True).FirstOrDefault()
    dtp = CType(dtp1, TextBox)
    ' If txtRecipientDob still shows the MM/DD/YYYY placeholder, a blank row-17 birth date passes
    ' that placeholder text into the dialog unchanged.
    If personNumber = "17" And dtp.Text = "" Then
      form.txtDOB.Text = txtRecipientDob.Text.Trim
    Else
      form.txtDOB.Text = dtp.Text
    End If

    form.StartPosition = FormStartPosition.CenterParent
    ' ShowDialog blocks until the dialog closes. The outcome is read from its NotCancel string
    ' rather than from a DialogResult, and any value other than Cancel, Save or Delete leaves the
    ' row untouched.
    form.ShowDialog()
    If form.NotCancel = "Cancel" Then
      form.NotCancel = String.Empty
    ElseIf form.NotCancel = "Save" Then
      Dim tb As TextBox
      ' The row is read again from the sender as unparsed text, which for rows 17 to 34 is the
      ' same as personNumber.
      Dim personNumValue As String = Mid(CStr(sender.name()), 5, 2)
      Dim txtTin2 As Control = Me.Controls.Find("txtL" & personNumValue & "_TIN", True).FirstOrDefault()
      tb = CType(txtTin2, TextBox)
      ' Saving unlocks the row: the TIN and birth-date boxes become enabled and editable, and each
      ' month box is enabled without its checked state being changed.
      tb.Enabled = True
      tb.ReadOnly = False
      Dim dtb As TextBox
      Dim dtp2 As Control = Me.Controls.Find("DtpL" & personNumValue & "_Dob", True).FirstOrDefault()
      dtb = CType(dtp2, TextBox)
      dtb.Enabled = True
      dtb.ReadOnly = False
      Dim chk1 As CheckBox
      Dim chk As Control
      chk = Me.Controls.Find("chkIs" & personNumValue & "Jan", True).FirstOrDefault()
      chk1 = TryCast(chk, CheckBox)
      chk1.Enabled = True
      Dim chk2 As Control = Me.Controls.Find("chkIs" & personNumValue & "Feb", True).FirstOrDefault()
      Dim chk3 As CheckBox = TryCast(chk2, CheckBox)
      chk3.Enabled = True

      Dim chk4 As Control = Me.Controls.Find("chkIs" & personNumValue & "April", True).FirstOrDefault()
      Dim chk5 As CheckBox = TryCast(chk4, CheckBox)
      chk5.Enabled = True

      Dim chk6 As Control = Me.Controls.Find("chkIs" & personNumValue & "Aug", True).FirstOrDefault()
      Dim chk7 As CheckBox = TryCast(chk6, CheckBox)
      chk7.Enabled = True

      Dim chk8 As Control = Me.Controls.Find("chkIs" & personNumValue & "Dec", True).FirstOrDefault()
      Dim chk9 As CheckBox = TryCast(chk8, CheckBox)
      chk9.Enabled = True

      Dim chk10 As Control = Me.Controls.Find("chkIs" & personNumValue & "July", True).FirstOrDefault()
      Dim chk11 As CheckBox = TryCast(chk10, CheckBox)
      chk11.Enabled = True

      Dim chk12 As Control = Me.Controls.Find("chkIs" & personNumValue & "June", True).FirstOrDefault()
      Dim chk13 As CheckBox = TryCast(chk12, CheckBox)
      chk13.Enabled = True

      Dim chk14 As Control = Me.Controls.Find("chkIs" & personNumValue & "Mar", True).FirstOrDefault()
      Dim chk15 As CheckBox = TryCast(chk14, CheckBox)
      chk15.Enabled = True

      Dim chk16 As Control = Me.Controls.Find("chkIs" & personNumValue & "May", True).FirstOrDefault()
      Dim chk17 As CheckBox = TryCast(chk16, CheckBox)
      chk17.Enabled = True

      Dim chk18 As Control = Me.Controls.Find("chkIs" & personNumValue & "Nov", True).FirstOrDefault()
      Dim chk19 As CheckBox = TryCast(chk18, CheckBox)
      chk19.Enabled = True

      Dim chk20 As Control = Me.Controls.Find("chkIs" & personNumValue & "Oct", True).FirstOrDefault()
      Dim chk21 As CheckBox = TryCast(chk20, CheckBox)
      chk21.Enabled = True

      Dim chk22 As Control = Me.Controls.Find("chkIs" & personNumValue & "Sep", True).FirstOrDefault()
      Dim chk23 As CheckBox = TryCast(chk22, CheckBox)
      chk23.Enabled = True


      ' AllMonths is enabled along with the twelve months, so a saved row can use either the
      ' whole-year box or single months.
      Dim chk24 As Control = Me.Controls.Find("chkIs" & personNumValue & "AllMonths", True).FirstOrDefault()
      Dim chk25 As CheckBox = TryCast(chk24, CheckBox)
      chk25.Enabled = True

      lbl.Text = form.txtFirstName.Text.Trim
      lblMI.Text = form.txtMiName.Text.Trim
      lblL.Text = form.txtLastName.Text.Trim
      ' The three parts are joined by single spaces and only the ends are trimmed, so Ann, an
      ' empty middle initial and Lee become "Ann  Lee" with two spaces.
      sender.Text = (lbl.Text & " " & lblMI.Text & " " & lblL.Text).Trim()

      Dim txtTin3 As TextBox
      Dim dtp3 As TextBox
      ' If the saved first and last names match the recipient boxes, row 17 copies txtTaxpayerNo
      ' and the recipient birth date. Otherwise it keeps the dialog's TIN and birth date like the
      ' other rows, but clears each one that is the recipient's. The TaxId check still reads the
      ' view model, not txtTaxpayerNo.
      If personNumber = "17" Then
        Dim txtTinCtrl As Control = Me.Controls.Find("txtL" & personNumValue & "_TIN", True).FirstOrDefault()
        txtTin3 = TryCast(txtTinCtrl, TextBox)
        Dim dtpCntrl As Control = Me.Controls.Find("DtpL" & personNumValue & "_Dob", True).FirstOrDefault()
        dtp3 = TryCast(dtpCntrl, TextBox)
        ' Both sides are trimmed, but the comparison is case-sensitive, so "ann" does not match
        ' "Ann" and the row takes the else branch.
        If ((lbl.Text.Trim = txtRecipientNameFirst.Text.Trim)) AndAlso ((lblL.Text.Trim = txtRecipientNameLast.Text.Trim)) Then
          ' When the TaxId contains 0000, the TIN box keeps whatever it held before the dialog
          ' opened, not the dialog's SSN.
          If Not Vm.CurrRecipientVm.TaxId.Contains("0000") Then
            txtTin3.Text = txtTaxpayerNo.Text.Trim
          End If

          dtp3.Text = txtRecipientDob.Text.Trim
        Else
          txtTin3.Text = If(form.txtSSN.Text.Trim = txtTaxpayerNo.Text.Trim, "", form.txtSSN.Text.Trim)
          dtp3.Text = If(form.txtDOB.Text.Trim = txtRecipientDob.Text.Trim, "", form.txtDOB.Text.Trim)
        End If
      Else
        Dim txtTinCtrl As Control = Me.Controls.Find("txtL" & personNumValue & "_TIN", True).FirstOrDefault()
        txtTin3 = TryCast(txtTinCtrl, TextBox)
        Dim dtpCntrl As Control = Me.Controls.Find("DtpL" & personNumValue & "_Dob", True).FirstOrDefault()
        dtp3 = TryCast(dtpCntrl, TextBox)
        ' Rows other than 17 take the dialog's SSN and birth date as given, after trimming, with
        ' no comparison against the recipient.
        txtTin3.Text = form.txtSSN.Text.Trim
        dtp3.Text = form.txtDOB.Text.Trim
      End If


    ElseIf form.NotCancel = "Delete" Then
      ' Delete locks the row. The TIN and birth-date boxes become read-only and empty but stay
      ' enabled, while each month box is disabled and unchecked, which reverses what Save does.
      Dim tb As TextBox
      Dim personNumValue() As String = Split(CStr(sender.name()), ",")
      Dim personNumValueT As String = Mid(CStr(sender.name()), 5, 2)
      Dim txtTin2 As Control = Me.Controls.Find("txtL" & personNumValueT & "_TIN", True).FirstOrDefault()
      tb = CType(txtTin2, TextBox)
      tb.ReadOnly = True
      tb.Text = String.Empty
      Dim dtb As TextBox
      Dim dtp2 As Control = Me.Controls.Find("DtpL" & personNumValueT & "_Dob", True).FirstOrDefault()
      dtb = CType(dtp2, TextBox)
      dtb.ReadOnly = True
      dtb.Text = String.Empty

      Dim chk1 As CheckBox
      Dim chk As Control
      chk = Me.Controls.Find("chkIs" & personNumValueT & "Jan", True).FirstOrDefault()
      chk1 = TryCast(chk, CheckBox)
      ' Setting Checked from code does not raise Click, so the month and AllMonths handlers below
      ' do not run during this reset.
      chk1.Enabled = False
      chk1.Checked = False
      Dim chk2 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Feb", True).FirstOrDefault()
      Dim chk3 As CheckBox
      chk3 = TryCast(chk2, CheckBox)
      chk3.Enabled = False
      chk3.Checked = False

      Dim chk4 As Control = Me.Controls.Find("chkIs" & personNumValueT & "April", True).FirstOrDefault()
      Dim chk5 As CheckBox
      chk5 = TryCast(chk4, CheckBox)
      chk5.Enabled = False
      chk5.Checked = False

      Dim chk6 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Aug", True).FirstOrDefault()
      Dim chk7 As CheckBox
      chk7 = TryCast(chk6, CheckBox)
      chk7.Enabled = False
      chk7.Checked = False

      Dim chk8 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Dec", True).FirstOrDefault()
      Dim chk9 As CheckBox
      chk9 = TryCast(chk8, CheckBox)
      chk9.Enabled = False
      chk9.Checked = False

      Dim chk10 As Control = Me.Controls.Find("chkIs" & personNumValueT & "July", True).FirstOrDefault()
      Dim chk11 As CheckBox
      chk11 = TryCast(chk10, CheckBox)
      chk11.Enabled = False
      chk11.Checked = False

      Dim chk12 As Control = Me.Controls.Find("chkIs" & personNumValueT & "June", True).FirstOrDefault()
      Dim chk13 As CheckBox
      chk13 = TryCast(chk12, CheckBox)
      chk13.Enabled = False
      chk13.Checked = False

      Dim chk14 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Mar", True).FirstOrDefault()
      Dim chk15 As CheckBox
      chk15 = TryCast(chk14, CheckBox)
      chk15.Enabled = False
      chk15.Checked = False

      Dim chk16 As Control = Me.Controls.Find("chkIs" & personNumValueT & "May", True).FirstOrDefault()
      Dim chk17 As CheckBox
      chk17 = TryCast(chk16, CheckBox)
      chk17.Enabled = False
      chk17.Checked = False

      Dim chk18 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Nov", True).FirstOrDefault()
      Dim chk19 As CheckBox
      chk19 = TryCast(chk18, CheckBox)
      chk19.Enabled = False
      chk19.Checked = False

      Dim chk20 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Oct", True).FirstOrDefault()
      Dim chk21 As CheckBox
      chk21 = TryCast(chk20, CheckBox)
      chk21.Enabled = False
      chk21.Checked = False

      Dim chk22 As Control = Me.Controls.Find("chkIs" & personNumValueT & "Sep", True).FirstOrDefault()
      Dim chk23 As CheckBox
      chk23 = TryCast(chk22, CheckBox)
      chk23.Enabled = False
      chk23.Checked = False

      Dim chk24 As Control = Me.Controls.Find("chkIs" & personNumValueT & "AllMonths", True).FirstOrDefault()
      Dim chk25 As CheckBox
      chk25 = TryCast(chk24, CheckBox)
      chk25.Enabled = False
      chk25.Checked = False

      ' The labels take whatever the dialog's name boxes hold after Delete, so the row's name is
      ' blank only if the dialog emptied them.
      lbl.Text = form.txtFirstName.Text.Trim
      lblMI.Text = form.txtMiName.Text.Trim
      lblL.Text = form.txtLastName.Text.Trim
      sender.Text = (lbl.Text & " " & lblMI.Text & " " & lblL.Text).Trim()

      Dim dtb2 As TextBox
      Dim dtp4 As Control = Me.Controls.Find("DtpL" & personNumValueT & "_Dob", True).FirstOrDefault()
      dtb2 = TryCast(dtp4, TextBox)
      ' Because the box is no longer empty, reopening this row passes the placeholder into the
      ' dialog's birth-date box, and row 17 no longer falls back to the recipient's date.
      dtb2.Text = "MM/DD/YYYY"
      dtb2.ForeColor = Drawing.Color.Gray
    End If

  End Sub

  ''' <summary>
  ''' Clicking a row's AllMonths box, whether to check or uncheck it, clears that row's twelve month
  ''' boxes; this handler is wired for rows 17 to 34. Characters 6 and 7 of the sender's name give
  ''' the row, so chkIs25AllMonths yields 25.
  ''' </summary>
  Private Sub chkIs17AllMonths_Click(sender As Object, e As EventArgs) Handles chkIs28AllMonths.Click, chkIs29AllMonths.Click, chkIs22AllMonths.Click, chkIs31AllMonths.Click, chkIs32AllMonths.Click, chkIs30AllMonths.Click,
      chkIs24AllMonths.Click, chkIs20AllMonths.Click, chkIs21AllMonths.Click, chkIs18AllMonths.Click, chkIs23AllMonths.Click, chkIs19AllMonths.Click,
      chkIs26AllMonths.Click, chkIs27AllMonths.Click, chkIs25AllMonths.Click, chkIs17AllMonths.Click, chkIs34AllMonths.Click, chkIs33AllMonths.Click

    Dim chkItem() As String = Split(CStr(sender.name()), ",")
    Dim chkbx As CheckBox
    Dim chk1 As Control
    Dim pnum As String = Mid(CStr(sender.name()), 6, 2)

    chk1 = Me.Controls.Find("chkIs" & pnum & "Jan", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    ' Unchecking from code raises no Click, so the month handler does not fire back and uncheck
    ' AllMonths.
    chkbx.Checked = False
    chk1 = Me.Controls.Find("chkIs" & pnum & "Feb", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Mar", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "April", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "May", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "June", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "July", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Aug", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Sep", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Oct", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Nov", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

    chk1 = Me.Controls.Find("chkIs" & pnum & "Dec", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False
  End Sub
  ''' <summary>
  ''' A click on a month box, whether it checks or unchecks the box, clears the row's AllMonths box
  ''' and leaves the other months alone. The row comes from characters 6 and 7 of the sender's name,
  ''' so chkIs30Sep yields 30.
  ''' </summary>
  Private Sub chkIs17Jan_Click(sender As Object, e As EventArgs) Handles chkIs29June.Click, chkIs27Oct.Click, chkIs27Nov.Click, chkIs28Jan.Click, chkIs28June.Click, chkIs28Feb.Click,
      chkIs28Mar.Click, chkIs29Feb.Click, chkIs28April.Click, chkIs29Jan.Click, chkIs28May.Click, chkIs28July.Click,
      chkIs28Dec.Click, chkIs28Nov.Click, chkIs28Oct.Click, chkIs28Sep.Click, chkIs28Aug.Click, chkIs27Sep.Click,
      chkIs27Dec.Click, chkIs27July.Click, chkIs27May.Click, chkIs27Aug.Click, chkIs22Nov.Click, chkIs22Oct.Click,
      chkIs22Sep.Click, chkIs22Aug.Click, chkIs22Dec.Click, chkIs22July.Click, chkIs22May.Click, chkIs22April.Click,
      chkIs22Mar.Click, chkIs22Feb.Click, chkIs22June.Click, chkIs22Jan.Click, chkIs31July.Click, chkIs31Nov.Click,
      chkIs31Dec.Click, chkIs31Oct.Click, chkIs31Aug.Click, chkIs31Sep.Click, chkIs31May.Click, chkIs31April.Click,
      chkIs31Mar.Click, chkIs31Feb.Click, chkIs31June.Click, chkIs31Jan.Click, chkIs30Nov.Click, chkIs32Dec.Click,
      chkIs32July.Click, chkIs32Aug.Click, chkIs32April.Click, chkIs32Sep.Click, chkIs32Mar.Click, chkIs32Feb.Click,
      chkIs32Oct.Click, chkIs32June.Click, chkIs32Jan.Click, chkIs32Nov.Click, chkIs32May.Click, chkIs29Sep.Click,
      chkIs29Aug.Click, chkIs29Oct.Click, chkIs29Nov.Click, chkIs29Dec.Click, chkIs29July.Click, chkIs29May.Click,
      chkIs29April.Click, chkIs29Mar.Click, chkIs27April.Click, chkIs30Oct.Click, chkIs30Mar.Click, chkIs30Sep.Click,
      chkIs30April.Click, chkIs30Aug.Click, chkIs30May.Click, chkIs30Dec.Click, chkIs30July.Click, chkIs30Feb.Click,
      chkIs30Jan.Click, chkIs30June.Click, chkIs24Jan.Click, chkIs20Mar.Click, chkIs20Feb.Click, chkIs20April.Click,
      chkIs20July.Click, chkIs20May.Click, chkIs20Aug.Click, chkIs20Dec.Click, chkIs20Oct.Click, chkIs20Sep.Click,
      chkIs20Nov.Click, chkIs23Nov.Click, chkIs20June.Click, chkIs23Feb.Click, chkIs23Mar.Click, chkIs23April.Click,
      chkIs23May.Click, chkIs19Aug.Click, chkIs23July.Click, chkIs19Oct.Click, chkIs19Sep.Click, chkIs23Dec.Click,
      chkIs19Nov.Click, chkIs23Aug.Click, chkIs23Sep.Click, chkIs20Jan.Click, chkIs23Oct.Click, chkIs24Oct.Click,
      chkIs24May.Click, chkIs24July.Click, chkIs24Dec.Click, chkIs21Nov.Click, chkIs21Dec.Click, chkIs24Aug.Click,
      chkIs21Oct.Click, chkIs21Sep.Click, chkIs24Sep.Click, chkIs21Aug.Click, chkIs21July.Click, chkIs21June.Click,
      chkIs21May.Click, chkIs24June.Click, chkIs21April.Click, chkIs21Mar.Click, chkIs21Feb.Click, chkIs24Feb.Click,
      chkIs21Jan.Click, chkIs24Mar.Click, chkIs24April.Click, chkIs19Dec.Click, chkIs23Jan.Click, chkIs18Jan.Click,
      chkIs18June.Click, chkIs23June.Click, chkIs19April.Click, chkIs19July.Click, chkIs19May.Click, chkIs19Mar.Click,
      chkIs19June.Click, chkIs19Jan.Click, chkIs19Feb.Click, chkIs18Nov.Click, chkIs18Oct.Click, chkIs18Sep.Click,
      chkIs18Aug.Click, chkIs18Dec.Click, chkIs18July.Click, chkIs18May.Click, chkIs18April.Click, chkIs18Mar.Click,
      chkIs18Feb.Click, chkIs26July.Click, chkIs26May.Click, chkIs26April.Click, chkIs26Mar.Click, chkIs26Feb.Click,
      chkIs26June.Click, chkIs26Jan.Click, chkIs25Nov.Click, chkIs26Dec.Click, chkIs27Mar.Click, chkIs27Feb.Click,
      chkIs27June.Click, chkIs27Jan.Click, chkIs25Oct.Click, chkIs26Nov.Click, chkIs26Oct.Click, chkIs26Sep.Click,
      chkIs26Aug.Click, chkIs17May.Click, chkIs25Feb.Click, chkIs17Mar.Click, chkIs25Mar.Click, chkIs17April.Click,
      chkIs25April.Click, chkIs25Sep.Click, chkIs25July.Click, chkIs25Dec.Click, chkIs25Aug.Click, chkIs25May.Click,
      chkIs25June.Click, chkIs25Jan.Click, chkIs17Feb.Click, chkIs17June.Click, chkIs24Nov.Click, chkIs17Nov.Click,
      chkIs17Oct.Click, chkIs17Sep.Click, chkIs17Aug.Click, chkIs17Dec.Click, chkIs17July.Click, chkIs17Jan.Click,
      chkIs34Nov.Click, chkIs34Oct.Click, chkIs34Sep.Click, chkIs34Aug.Click, chkIs34Dec.Click, chkIs34July.Click,
      chkIs34May.Click, chkIs34April.Click, chkIs34Mar.Click, chkIs34Feb.Click, chkIs34June.Click, chkIs34Jan.Click,
      chkIs33Nov.Click, chkIs33Oct.Click, chkIs33Sep.Click, chkIs33Aug.Click, chkIs33Dec.Click, chkIs33July.Click,
      chkIs33May.Click, chkIs33April.Click, chkIs33Mar.Click, chkIs33Feb.Click, chkIs33June.Click, chkIs33Jan.Click
    Dim chkItem() As String = Split(CStr(sender.name()), ",")
    Dim chkbx As CheckBox
    Dim chk1 As Control
    Dim pnum As String = Mid(CStr(sender.name()), 6, 2)

    ' Each wired row needs a chkIs##AllMonths box; without it, TryCast passes on Nothing and the
    ' next line throws NullReferenceException.
    chk1 = Me.Controls.Find("chkIs" & pnum & "AllMonths", True).FirstOrDefault()
    chkbx = TryCast(chk1, CheckBox)
    chkbx.Checked = False

  End Sub

  ''' <summary>
  ''' Stores the key code of each key pressed in a TIN box of rows 17 to 34 in _changeCode. Each key
  ''' down overwrites the previous value, so only the latest key is kept.
  ''' </summary>
  Private Sub txtPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles txtL28_TIN.KeyDown, txtL29_TIN.KeyDown, txtL31_TIN.KeyDown, txtL32_TIN.KeyDown, txtL30_TIN.KeyDown, txtL24_TIN.KeyDown,
      txtL20_TIN.KeyDown, txtL22_TIN.KeyDown, txtL21_TIN.KeyDown, txtL18_TIN.KeyDown, txtL23_TIN.KeyDown, txtL19_TIN.KeyDown,
      txtL26_TIN.KeyDown, txtL27_TIN.KeyDown, txtL25_TIN.KeyDown, txtL17_TIN.KeyDown, txtL34_TIN.KeyDown, txtL33_TIN.KeyDown
    _changeCode = e.KeyCode
  End Sub


End Class
