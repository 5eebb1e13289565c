' Event handlers and helpers for a tax-form printing dialog. The checkbox and option handlers keep
' the copy, totals and instructions controls consistent with the chosen form and layout. Fill and
' load routines copy totals, states and correction years from the PrintTax1096, PrintTaxW3,
' PrintTaxW3C and PrintTaxW2C tables into text boxes and combo boxes. Viewing runs through
' btCallView_Click: it may first show an e-file prompt, then turns the selected rows of lstPayees
' or lstPrinted into lstSSN entries, appends totals and void entries for 2-up and 3-up layouts,
' checks the print options and calls cmdPreview_Click. lstSSN, lstTemp, _intTotal, _bList1 and
' _bList2 are state shared across these steps, and the lists are cleared after each preview so the
' next view starts empty.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ties copy 1 to this option: selecting it checks chk1 and hides and clears the totals
    ''' checkbox, and deselecting it clears chk1.
    ''' </summary>
    Private Sub opt1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged

        ' sender is typed Object, so Checked is resolved late at run time.
        If CBool(sender.Checked) = True Then
            chk1.CheckState = System.Windows.Forms.CheckState.Checked
            chkTotal.Visible = False
            chkTotal.CheckState = System.Windows.Forms.CheckState.Unchecked

        Else
            chk1.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Mirrors opt1_CheckedChanged for copy 2, driving chk2 and hiding and clearing the totals
    ''' checkbox when selected.
    ''' </summary>
    Private Sub opt2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt2.CheckedChanged

        If CBool(sender.Checked) = True Then
            chk2.CheckState = System.Windows.Forms.CheckState.Checked
            chkTotal.Visible = False
            chkTotal.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            chk2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Opens the help file that matches the licensed edition (ACA, e-file, or any other value) at
    ''' the print topic, with the path taken relative to the application directory.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Dim strHelpFile As String

        If _currMdiHostVm.SoftwareVersion = TaxSoftware.Enums.ApplicationPermissionEnum.Aca Then
            strHelpFile = _currMdiHostVm.HelpFileAca
        ElseIf _currMdiHostVm.SoftwareVersion = TaxSoftware.Enums.ApplicationPermissionEnum.Efile Then
            strHelpFile = _currMdiHostVm.Helpfile
        Else
            strHelpFile = _currMdiHostVm.HelpfileTfp
        End If
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & strHelpFile, HelpNavigator.Topic, _currMdiHostVm.PrintHelpTopic)

    End Sub
    ''' <summary>
    ''' Printing instructions cannot be combined with totals, a second form or recipient selections,
    ''' so checking it clears all of them.
    ''' </summary>
    Private Sub chkPrintInstructions_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintInstructions.CheckStateChanged
        If chkPrintInstructions.CheckState = CheckState.Checked Then
            chkTotal.CheckState = CheckState.Unchecked
            chkSecondForm.CheckState = CheckState.Unchecked
            lstPayees.SelectedIndex = -1
            lstPrinted.SelectedIndex = -1
            ' Refresh repaints both lists so the cleared selection is visible right away.
            Me.lstPayees.Refresh()
            Me.lstPrinted.Refresh()
        End If
    End Sub
    Private Sub chk2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk2.CheckedChanged
        W2OtherFormats()
    End Sub

    ''' <summary>
    ''' Rechecks the W-2 copy defaults first, then decides whether the print-instructions option
    ''' applies, which depends on laser output, the checked copy and the selected form.
    ''' </summary>
    Private Sub chkB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkB.CheckedChanged
        W2OtherFormats()
        ' Instructions are only offered for laser-generated output; any other mode hides the
        ' option and unchecks it.
        If Not optLaser.Checked Then
            chkPrintInstructions.Visible = False
            chkPrintInstructions.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If optLaser.Checked Then
            ' Copy B with any form except 1099-B offers instructions and clears copy B2. With copy
            ' B unchecked, copy C still offers them, but only for 1099-SA, 1099-DIV and 1099-B.
            If chkB.CheckState = System.Windows.Forms.CheckState.Checked And _
                Not cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099B) Then
                chkPrintInstructions.Visible = True
                chkB2.CheckState = System.Windows.Forms.CheckState.Unchecked
            ElseIf chkC.CheckState = System.Windows.Forms.CheckState.Checked Then
                If cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Sa) Or _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Div) Or _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099B) Then

                    chkPrintInstructions.Visible = True
                Else

                    chkPrintInstructions.Visible = False
                    chkPrintInstructions.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else
                chkPrintInstructions.Visible = False
                chkPrintInstructions.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

        End If

    End Sub


    ''' <summary>
    ''' For a W-2 printed 3-up, 4-up horizontal or 4-up vertical with copy A unchecked, forces
    ''' copies B, C and 2 on. Setting chkB or chk2 raises their handlers, which call back into this
    ''' method; the chain ends because a CheckedChanged event fires only when the value really
    ''' changes.
    ''' </summary>
    Private Sub W2OtherFormats()

        If optW2.Checked = True Then
            If Not chkA.Checked Then
                If opt3Up.Checked Or opt4Horiz.Checked Or opt4Vert.Checked Then
                    chkA.Checked = False
                    chkB.Checked = True
                    chkC.Checked = True
                    chk2.Checked = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears the transmittal totals and state list, then titles the info frame for a W-3 or, for
    ''' any other form, a 1096.
    ''' </summary>
    Private Sub ResetTaxDatatransmittal()
        txtCount.Text = ""
        txtAmt.Text = ""
        txtFedTax.Text = ""

        ' The data source must be removed before Items.Clear, because WinForms does not allow
        ' changes to the item collection of a bound combo box.
        Me.cboState.DataSource = Nothing
        Me.cboState.Items.Clear()
        Me.cboState.Text = String.Empty

        Me.fra96Info.Visible = True

        If cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.FormW3) Then
            fra96Info.Text = _vm.TitleW3
        Else
            fra96Info.Text = _vm.Title1096
        End If

    End Sub

    ''' <summary>
    ''' Blanks the corrected and reported state labels and unbinds the year and W-3C state combos,
    ''' unbinding each before clearing it.
    ''' </summary>
    Private Sub ResetTaxDataTransmittal3C()
        lblStateCorrect.Text = String.Empty
        lblStateIdCorrect.Text = String.Empty
        lblStateReported.Text = String.Empty
        lblStateIdReported.Text = String.Empty

        Me.cboYear.DataSource = Nothing
        Me.cboYear.Items.Clear()
        Me.cboState3C.DataSource = Nothing
        Me.cboState3C.Items.Clear()

    End Sub
    ''' <summary>
    ''' Fills the 1096 summary boxes from PrintTax1096.DtTax. With two or more rows, only the first
    ''' two are summed, null cells counting as zero. With one row, each non-null column is used
    ''' directly. With no rows, the boxes are blanked and the printed count falls back to the number
    ''' of items in lstPrinted.
    ''' </summary>
    Private Sub FillTaxData1096()
        Dim intCount As Integer
        Dim intPrinted As Integer
        Dim decAmount As Decimal
        Dim decFedTax As Decimal

        If PrintTax1096.DtTax.Rows.Count > 0 Then
            If PrintTax1096.DtTax.Rows.Count > 1 Then
                ' NullToZero returns Object, so the addition is resolved at run time; form counts
                ' of 3 and 5 in the two rows give 8.
                intCount = CType(NullToZero(PrintTax1096.DtTax.Rows(0).Item("TotalFormCount")) +
                        NullToZero(PrintTax1096.DtTax.Rows(1).Item("TotalFormCount")), Integer)
                intPrinted = CType(NullToZero(PrintTax1096.DtTax.Rows(0).Item("TotalPrinted")) +
                        NullToZero(PrintTax1096.DtTax.Rows(1).Item("TotalPrinted")), Integer)
                decFedTax = CType(NullToZero(PrintTax1096.DtTax.Rows(0).Item("FederalTaxWithheld")) +
                        NullToZero(PrintTax1096.DtTax.Rows(1).Item("FederalTaxWithheld")), Decimal)
                decAmount = CType(NullToZero(PrintTax1096.DtTax.Rows(0).Item("TotalReportedAmount")) +
                        NullToZero(PrintTax1096.DtTax.Rows(1).Item("TotalReportedAmount")), Decimal)
            End If

            ' With a single row, a null column leaves its variable at the default 0, which is
            ' still written to the text boxes below.
            If PrintTax1096.DtTax.Rows.Count = 1 Then
                If Not IsDBNull(PrintTax1096.DtTax.Rows(0).Item("TotalFormCount")) Then
                    intCount = CType(PrintTax1096.DtTax.Rows(0).Item("TotalFormCount"), Integer)
                End If
                If Not IsDBNull(PrintTax1096.DtTax.Rows(0).Item("TotalPrinted")) Then
                    intPrinted = CType(PrintTax1096.DtTax.Rows(0).Item("TotalPrinted"), Integer)
                End If
                If Not IsDBNull(PrintTax1096.DtTax.Rows(0).Item("FederalTaxWithheld")) Then
                    decFedTax = CType(PrintTax1096.DtTax.Rows(0).Item("FederalTaxWithheld"), Decimal)
                End If
                If Not IsDBNull(PrintTax1096.DtTax.Rows(0).Item("TotalReportedAmount")) Then
                    decAmount = CType(PrintTax1096.DtTax.Rows(0).Item("TotalReportedAmount"), Decimal)
                End If
            End If

            txtCount.Text = CStr(intCount)
            ' A zero amount shows as "0.00", not as an empty box.
            txtAmt.Text = GetNumEmpty(CStr(decAmount))
            txtFedTax.Text = GetNumEmpty(CStr(decFedTax))
            txtPrinted.Text = CStr(intPrinted)
        Else
            txtCount.Text = String.Empty
            txtAmt.Text = String.Empty
            txtFedTax.Text = String.Empty
            txtPrinted.Text = CStr(lstPrinted.Items.Count)
        End If
    End Sub

    ''' <summary>
    ''' Copies the W-2 count, wage total and federal withholding from the first row of
    ''' PrintTaxW3.DtTax, skipping null columns so their boxes keep their previous text, and sets
    ''' the printed count from lstPrinted.
    ''' </summary>
    Private Sub FillTaxDataW3()
        If PrintTaxW3.DtTax.Rows.Count > 0 Then

            If Not IsDBNull(PrintTaxW3.DtTax.Rows(0).Item("W2Num")) Then
                txtCount.Text = PrintTaxW3.DtTax.Rows(0).Item("W2Num").ToString
            End If
            If Not IsDBNull(PrintTaxW3.DtTax.Rows(0).Item("SumWages")) Then
                txtAmt.Text = GetNumEmpty(PrintTaxW3.DtTax.Rows(0).Item("SumWages").ToString)
            End If

            If Not IsDBNull(PrintTaxW3.DtTax.Rows(0).Item("SumFedIncomeTWH")) Then
                txtFedTax.Text = GetNumEmpty(PrintTaxW3.DtTax.Rows(0).Item("SumFedIncomeTWH").ToString)
            End If

            txtPrinted.Text = CStr(lstPrinted.Items.Count)
        End If
    End Sub

    ''' <summary>
    ''' Binds the W-3 state combo to the state table, showing StateCode and returning Id as the
    ''' value; an empty table leaves the combo as it was.
    ''' </summary>
    Private Sub LoadStatesW3()

        If PrintTaxW3.DtTaxStates.Rows.Count > 0 Then
            'Bind the selected year's states
            Me.cboState.DataSource = PrintTaxW3.DtTaxStates
            Me.cboState.DisplayMember = PrintTaxW3.DtTaxStates.Columns("StateCode").ToString()
            Me.cboState.ValueMember = PrintTaxW3.DtTaxStates.Columns("Id").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Binds the W-3C state combo to the corrected state codes. _changeflag is False only while the
    ''' binding runs and is set back to True afterward, even when the table is empty.
    ''' </summary>
    Private Sub LoadStatesW3C()
        _changeflag = False
        If PrintTaxW3C.DtTaxStates.Rows.Count > 0 Then
            'Bind the selected year's states
            Me.cboState3C.DataSource = PrintTaxW3C.DtTaxStates
            Me.cboState3C.DisplayMember = PrintTaxW3C.DtTaxStates.Columns("StateCodeCorrect").ToString()
            Me.cboState3C.ValueMember = PrintTaxW3C.DtTaxStates.Columns("Id").ToString()
        End If
        _changeflag = True
    End Sub

    ''' <summary>
    ''' Binds the W-3C correction-year combo and then selects the software tax year if any row has
    ''' that value; otherwise the combo keeps the item chosen by the binding.
    ''' </summary>
    Private Sub LoadW3CYear()

        Dim i As Integer
        If PrintTaxW3C.DtYear.Rows.Count > 0 Then

            ' DisplayMember and ValueMember are set before DataSource, so the binding uses these
            ' columns from the start.
            Me.cboYear.DisplayMember = "YearCorrected"
            Me.cboYear.ValueMember = "Id"
            cboYear.DataSource = PrintTaxW3C.DtYear
            For i = 0 To PrintTaxW3C.DtYear.Rows.Count - 1
                ' The Object cell is compared to the year late-bound, so a row holding that year
                ' matches whatever its stored type.
                If PrintTaxW3C.DtYear.Rows(i).Item("YearCorrected") = BaseVm.SoftwareTaxYear Then
                    cboYear.Text = CStr(BaseVm.SoftwareTaxYear)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the W-2C year combo, clearing the old binding first so an empty year table leaves
    ''' the combo empty.
    ''' </summary>
    Private Sub YearListW2C()
        Me.cboYearW2C.DataSource = Nothing
        Me.cboYearW2C.Items.Clear()
        If PrintTaxW2C.DtTaxYear.Rows.Count > 0 Then
            'Bind the selected year's list
            Me.cboYearW2C.DataSource = PrintTaxW2C.DtTaxYear
            Me.cboYearW2C.DisplayMember = PrintTaxW2C.DtTaxYear.Columns("YearCorrected").ToString()
            Me.cboYearW2C.ValueMember = PrintTaxW2C.DtTaxYear.Columns("Id").ToString()
        End If
    End Sub
    ''' <summary>
    ''' Maps the filing-method combo text to a code: 1 for e-file, 0 for paper, and 2 for anything
    ''' else. If both captions were the same text, the paper test runs last and gives 0.
    ''' </summary>
    Private Function GetFillingMethod() As Integer
        Dim intMethod As Integer
        intMethod = 2
        If cboMethod.Text = _vm.EfileMethod Then
            intMethod = 1
        End If
        If cboMethod.Text = _vm.PaperMethod Then
            intMethod = 0
        End If
        Return intMethod

    End Function
    ''' <summary>
    ''' Formats a numeric string with thousands separators and two decimals, so "1234567.5" becomes
    ''' "1,234,567.50"; null or empty input returns an empty string.
    ''' </summary>
    Private Shared Function GetNumEmpty(ByVal dbDataNum As String) As String

        If String.IsNullOrEmpty(dbDataNum) Then
            GetNumEmpty = ""
        Else
            GetNumEmpty = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If

    End Function

    ''' <summary>
    ''' Turns a database null into 0 and returns any other value unchanged.
    ''' </summary>
    Private Shared Function NullToZero(ByVal value As Object) As Object
        If IsDBNull(value) Then
            Return 0
        End If
        Return value
    End Function

    ''' <summary>
    ''' Decides whether the e-file prompt is shown. It is shown only when copy A is checked, and
    ''' then either when the software name marks ACA or when the selected form is one of the eleven
    ''' listed 1099, 3921, 3922, 5498 and W-2G forms.
    ''' </summary>
    Private Function CheckEfileShow() As Boolean
        Dim bShow As Boolean = False
        If chkA.CheckState = CheckState.Checked Then
            Dim strTaxSoftware As String
            ' Names containing "ACA Software" are taken as ACA; for any other name the first three
            ' characters are compared with "ACA" below.
            If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then
                strTaxSoftware = "ACA"
            Else
                strTaxSoftware = _currMdiHostVm.TaxSoftware.Substring(0, 3)

            End If
            If strTaxSoftware = "ACA" Then
                bShow = True
            Else
                If cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099G) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099INT) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Misc) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Nec) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099R) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form3921) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Div) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form3922) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form5498) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.FormW2G) OrElse _
                    cboTaxForm.Text = EnumUtil.GetEnumDescription(TaxSoftware.Enums.IrsFormType.Form1099Sa) Then
                    bShow = True
                End If

            End If
        Else
            bShow = False
        End If
        Return bShow

    End Function

    ''' <summary>
    ''' Each of the three page options sends its change to ResetButton1094.
    ''' </summary>
    Private Sub optPage2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPage2.CheckedChanged
        ResetButton1094()
    End Sub

    Private Sub optPage1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPage1.CheckedChanged
        ResetButton1094()
    End Sub

    Private Sub optPage3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPage3.CheckedChanged
        ResetButton1094()
    End Sub

    ''' <summary>
    ''' Builds the list of records to view and opens the preview after a series of checks, each of
    ''' which can stop with a message. Once the preview finishes, selections and working lists are
    ''' reset.
    ''' </summary>
    Private Sub btCallView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCallView.Click
        ' Temporary PDFs from an earlier preview are removed before a new one is built.
        _vm.RemoveTempPdf()
        ' Stays at DialogResult.None when the e-file prompt is not shown, so viewing goes ahead;
        ' only an OK from the prompt skips the whole view.
        Dim resultEfile As DialogResult
        'comprehensive release
        If _currMdiHostVm.IsEfileAvailable = True Then
            If _currMdiHostVm.CheckEfilePopUp = True Then
                If CheckEfileShow() Then
                    Dim objEfileMsg As EfileEncourage
                    objEfileMsg = New EfileEncourage()
                    ' The prompt is placed one pixel past the width of this form.
                    objEfileMsg.Left = Me.Width + 1
                    resultEfile = objEfileMsg.ShowDialog()
                    objEfileMsg.Dispose()
                End If
            End If
        End If

        If resultEfile <> System.Windows.Forms.DialogResult.OK Then

            Dim strSSN As String
            Dim strSpaces As String = New String(" ", 10)
            Dim strTrans As String
            Dim strListBox As String
            Dim iEmp As PrintTaxForms
            Const TransIdTotal = "99999"
            Dim temp As DataRowView
            ' If the sort combo still shows its placeholder, it is replaced with the default sort
            ' text before the list is built.
            If cboSort.Text = _vm.SelectSortOption Then
                cboSort.Text = SortingText
            End If

            lstSSN.Items.Clear()

            ' Printing instructions is its own path: selections are cleared, the instructions are
            ' produced, and the method returns without building a recipient list.
            If chkPrintInstructions.Checked = True Then
                lstPayees.ClearSelected()
                lstPrinted.ClearSelected()
                TaxFormInstructions()
                chkPrintInstructions.CheckState = CheckState.Unchecked
                cmdSelectAll.Text = _vm.SelectAllRecipients

                Exit Sub

            Else

                ' The correction-year check only runs when a company id is present.
                If txtCompID.Text <> "" Then
                    If (optW2C.Checked And Trim(cboYearW2C.Text) = "") Then

                        MsgBox("Please select the year to report W-2C tax.", MsgBoxStyle.Information, "Print Tax Form")
                        Exit Sub

                    ElseIf (optW3C.Checked And Trim(cboYear.Text) = "") Then

                        MsgBox("Please select the year to report W-3C tax.", MsgBoxStyle.Information, "Print Tax Form")
                        Exit Sub
                    End If
                End If

                txtLink.Text = StrFormLink


                lstSSN.Items.Clear()
                iEmp = New PrintTaxForms
                ' _bList1 takes records from lstPayees and _bList2 from lstPrinted. With neither
                ' set, lstSSN stays empty and the empty-selection check below stops the view.
                If _bList1 Then
                    For Each temp In CType(lstPayees.SelectedItems, System.Collections.IEnumerable)
                        ' Each entry joins the first column, ten spaces and the trimmed result of
                        ' StringUtil.GetRight applied to the second column.
                        strTrans = temp(0).ToString()
                        strSSN = Trim(StringUtil.GetRight(temp(1).ToString(), 2))
                        strListBox = strTrans & strSpaces & strSSN
                        lstSSN.Items.Add(strListBox)
                    Next

                    ' For 2-up output of ordinary forms (not W-2C, W-3, W-3C, 1096, 1094 or 1095),
                    ' one totals entry is added when totals are checked.
                    If opt2Up.Checked AndAlso optW2C.Checked = False AndAlso optW3.Checked = False AndAlso optW3C.Checked = False AndAlso opt1096.CheckState = CheckState.Unchecked _
                       AndAlso opt1095B.Checked = False AndAlso opt1095C.Checked = False AndAlso opt1094B.Checked = False AndAlso opt1094C.Checked = False _
                       AndAlso chkTotal.CheckState = CheckState.Checked Then
                        lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)

                    End If

                    ' For 3-up, non-W-2 output, pad entries are added based on how many records
                    ' are listed. With totals checked, counts of 1, 4, 7 and so on get a void and
                    ' a totals entry (1 becomes 3, 4 becomes 6). Counts of 3, 6 and so on get one
                    ' totals entry (3 becomes 4). Counts of 2, 5 and so on also get one (2 becomes
                    ' 3, 5 becomes 6).
                    If opt3Up.Checked = True AndAlso optW2.Checked = False Then
                        _intTotal = lstSSN.Items.Count
                        If (_intTotal > 3 AndAlso _intTotal Mod 3 = 1) OrElse _intTotal = 1 Then
                            If chkTotal.CheckState = CheckState.Checked Then
                                lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForVoid)
                                lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                            End If
                        ElseIf (_intTotal >= 3 AndAlso _intTotal Mod 3 = 0) Then
                            lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                        ElseIf _intTotal = 2 OrElse (_intTotal > 3 AndAlso _intTotal Mod 3 = 2) Then
                            lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                        End If
                    End If
                ElseIf _bList2 Then
                    ' Same entry building and padding as the lstPayees branch, applied to the
                    ' selected already-printed records.
                    For Each temp In CType(lstPrinted.SelectedItems, System.Collections.IEnumerable)

                        strTrans = temp(0).ToString()
                        strSSN = Trim(StringUtil.GetRight(temp(1).ToString(), 2))
                        strListBox = strTrans & strSpaces & strSSN
                        lstSSN.Items.Add(strListBox)
                    Next

                    If opt2Up.Checked AndAlso optW2C.Checked = False AndAlso optW3.Checked = False AndAlso optW3C.Checked = False AndAlso opt1096.CheckState = CheckState.Unchecked _
                       AndAlso opt1095B.Checked = False AndAlso opt1095C.Checked = False AndAlso opt1094B.Checked = False AndAlso opt1094C.Checked = False _
                       AndAlso chkTotal.CheckState = CheckState.Checked Then
                        lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)

                    End If

                    If opt3Up.Checked = True AndAlso optW2.Checked = False Then
                        _intTotal = lstSSN.Items.Count
                        If (_intTotal > 3 AndAlso _intTotal Mod 3 = 1) OrElse _intTotal = 1 Then
                            If chkTotal.CheckState = CheckState.Checked Then
                                lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForVoid)
                                lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                            End If
                        ElseIf (_intTotal >= 3 AndAlso _intTotal Mod 3 = 0) Then
                            lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                        ElseIf _intTotal = 2 OrElse (_intTotal > 3 AndAlso _intTotal Mod 3 = 2) Then
                            lstSSN.Items.Add(TransIdTotal & strSpaces & iEmp.ValueOfTransIdForTotals)
                        End If
                    End If
                End If


                ' Stops on an empty list only for forms that need recipients; W-3, W-3C, 1094 and
                ' 1096 transmittals can be viewed without selecting any.
                If chkPrintInstructions.CheckState = CheckState.Unchecked _
                    AndAlso lstSSN.Items.Count = 0 AndAlso optW3.Checked = False _
                    AndAlso optW3C.Checked = False AndAlso opt1094B.Checked = False _
                    AndAlso opt1094C.Checked = False AndAlso opt1096.CheckState = CheckState.Unchecked Then

                    ' The window caption decides whether the message refers to ACA employees or
                    ' recipients.
                    If Me.Text.Contains("ACA") Then
                        MsgBox(iEmp.HasToSelectAcaEmployeesToView, MsgBoxStyle.Information, "Print Tax Form")
                    Else
                        MsgBox(iEmp.HasToSelectRecipientsToView, MsgBoxStyle.Information, "Print Tax Form")
                    End If

                    Exit Sub
                End If
            End If

            CalculateTwip()

            If optPreprinted.Checked = False And optLaser.Checked = False Then
                MsgBox("Please select Printing option (Pre-printed or Laser Generated) to view.", _
                        MsgBoxStyle.Information, "Tax Form Printing")
                Exit Sub
            End If

            ' For 1094 and 1095 forms, the copy option buttons are turned into exactly one checked
            ' copy box, so the copy check below sees only that box.
            If opt1095B.Checked OrElse opt1095C.Checked _
                OrElse opt1094B.Checked OrElse opt1094C.Checked Then

                If optA.Checked = True Then
                    chkA.CheckState = CheckState.Checked
                    chkB.CheckState = CheckState.Unchecked
                    chkC.CheckState = CheckState.Unchecked
                End If

                If optB.Checked = True Then
                    chkA.CheckState = CheckState.Unchecked
                    chkB.CheckState = CheckState.Checked
                    chkC.CheckState = CheckState.Unchecked
                End If

                If optC.Checked = True Then
                    chkA.CheckState = CheckState.Unchecked
                    chkB.CheckState = CheckState.Unchecked
                    chkC.CheckState = CheckState.Checked
                End If

            End If

            ' At least one copy box must be checked, whatever the form.
            If chkA.CheckState = CheckState.Unchecked And
               chkB.CheckState = CheckState.Unchecked And
               chkC.CheckState = CheckState.Unchecked And
               chkD.CheckState = CheckState.Unchecked And
               chk1.CheckState = CheckState.Unchecked And
               chk2.CheckState = CheckState.Unchecked And
               chkB2.CheckState = CheckState.Unchecked Then

                MsgBox("Please select Copy option to view.", MsgBoxStyle.Information, "Tax Form Printing")
                Exit Sub

            End If

            ' A 1095-B or 1095-C with copy B or C needs an orientation chosen before it can be
            ' viewed.
            If (opt1095B.Checked Or opt1095C.Checked) _
                AndAlso (chkB.CheckState = CheckState.Checked Or chkC.CheckState = CheckState.Checked) _
                AndAlso (optPortrait.Checked = False And optLandscape.Checked = False) Then

                MsgBox("Please select Portrait or Landscape orientation to view.", MsgBoxStyle.Information, "Tax Form Printing")
                Exit Sub

            End If

            ' After the preview the second-form flag, list selections, record ids and working
            ' lists are reset, so the next view starts with no carried-over entries.
            cmdPreview_Click(e, New System.EventArgs)
            chkSecondForm.CheckState = CheckState.Unchecked


            ResetListboxes()
            cmdSelectAll.Text = iEmp.SelectAllRecipients

            txtRecipId.Text = ""
            txtTrans.Text = ""
            lstSSN.Items.Clear()
            lstTemp.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' For W-2, 1099-R, 1099-LTC, 3921 and W-2G forms, the totals checkbox is shown only while copy
    ''' D is checked. For other forms its visibility is left alone. Either way the second-form state
    ''' is then refreshed.
    ''' </summary>
    Private Sub chkD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkD.CheckedChanged

        If chkD.CheckState = CheckState.Checked Then
            If optW2.Checked OrElse
                opt99R.Checked OrElse
                opt99LTC.Checked OrElse
                opt3921.Checked OrElse
                optW2G.Checked Then
                chkTotal.Visible = True
            End If
        Else
            chkD.CheckState = CheckState.Unchecked
            If optW2.Checked OrElse
                opt99R.Checked OrElse
                opt99LTC.Checked OrElse
                opt3921.Checked OrElse
                optW2G.Checked Then

                chkTotal.Visible = False
            End If

        End If
        Print2NdForm()
    End Sub

    Private Sub cboTaxForm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxForm.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' A change to copy 1 refreshes the second-form state the same way copy D does.
    ''' </summary>
    Private Sub chk1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1.CheckStateChanged
        Print2NdForm()
    End Sub

    ''' <summary>
    ''' Unbinds and empties both recipient lists and disables viewing and printing.
    ''' </summary>
    Private Sub ClearOutListBox()
        lstPayees.DataSource = Nothing
        lstPrinted.DataSource = Nothing
        lstPayees.Items.Clear()
        lstPrinted.Items.Clear()
        btCallView.Enabled = False
        cmdPrint.Enabled = False
    End Sub
End Class
