' Lets the user pick recipients and print their 1095-B or 1095-C forms, and opens a test-print
' window. PrintAca reads each lstSSN entry as a recipient id (first 9 characters) and a
' transaction code (last 3 characters), prepares a form for each, and turns the option controls
' into strings for one print call. It then marks each entry printed unless the output is "View".
' cmdSelectAll_Click uses the button caption as a toggle between selecting and deselecting
' lstPayees or lstPrinted. The _bList1/_bList2 flags record which list was acted on last, and
' txtThreshold can cap how many items get selected.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.Utilities.WinForms.LocalDB

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' output is compared with "View" after printing: any other value marks the records printed,
    ''' and "View" leaves them unmarked.
    ''' </summary>
    Private Sub PrintAca(ByRef output As String)
        Dim k As Integer
        ' sForm and sClass start empty, so they are passed as empty strings when no matching
        ' option is checked, for example optA under optLaser.
        Dim sForm As String = String.Empty
        Dim sOrient As String
        Dim sClass As String = String.Empty
        Dim sCont As String

        If Me.opt1095B.Checked Then
            ' Clears the shared error flag before this run prepares and prints any 1095-B records.
            PrintTax1095B.BPrintError = False
            Try
                For k = 0 To Me.lstSSN.Items.Count - 1

                    ' *************** PREPARE
                    Me.txtRecipId.Text = Trim(StringUtil.GetLeft(Me.lstSSN.Items(k).ToString, 9))
                    ' txtRecipId and txtTrans are used as scratch fields: the loop overwrites them
                    ' for each entry, so afterwards they hold the values of the last list item.
                    Me.txtTrans.Text = Trim(StringUtil.GetRight(Me.lstSSN.Items(k).ToString, 3))
                    ' Every entry is prepared before anything is printed, so Print1095B below
                    ' handles the whole batch in one call.
                    _vm1095B.Prepare1095B(Me.txtCompID.Text, Me.txtRecipId.Text, Me.txtTrans.Text)
                Next k

                'Print last 4 digit while printing
                If Me.optYes.Checked Then
                    _vm1095B.PrintLast4Ssn()
                End If

                If Me.optPortrait.Checked Then
                    sOrient = "Portrait"
                Else
                    sOrient = "Landscape"
                End If
                If Me.chkContinuation.CheckState = System.Windows.Forms.CheckState.Checked Then
                    sCont = "True"
                Else
                    sCont = "False"
                End If
                ' Preprinted forms with class A are always forced to landscape, whatever
                ' optPortrait says. Laser-generated output keeps the user's orientation and only
                ' recognises classes B and C.
                If Me.optPreprinted.Checked Then
                    sForm = "Preprinted"
                    If Me.optA.Checked Then
                        sOrient = "Landscape"
                    End If
                    If Me.optA.Checked Then
                        sClass = "A"
                    End If
                    If Me.optB.Checked Then
                        sClass = "B"
                    End If
                    If Me.optC.Checked Then
                        sClass = "C"
                    End If
                ElseIf Me.optLaser.Checked Then
                    sForm = "Laser Generated"
                    If Me.optB.Checked Then
                        sClass = "B"
                    End If
                    If Me.optC.Checked Then
                        sClass = "C"
                    End If

                End If


                ' The two twip text boxes are passed through as unparsed text, presumably
                ' print-position offsets.
                _vm1095B.Print1095B(output, sOrient, sForm, sClass, sCont, Me.txtTwipUpDown1.Text, Me.txtTwipLeftRight.Text)

            Catch ex As Exception
                ' Any exception in preparing or printing ends PrintAca here, so no record is
                ' marked printed and the 1095-C block below is skipped too.
                MessageBox.Show(ex.Message)
                Return
			End Try
			'if form printed as VIEW ,, Avoid checking of checkbox .'
			If output <> "View" Then
				' This loop follows the Try block, so records are marked as printed only when
				' output is not "View" and Print1095B raised no exception.
				For k = 0 To Me.lstSSN.Items.Count - 1

                    'Update DB
                    Me.txtRecipId.Text = Trim(StringUtil.GetLeft(Me.lstSSN.Items(k).ToString, 9))
                    Me.txtTrans.Text = Trim(StringUtil.GetRight(Me.lstSSN.Items(k).ToString, 3))
                    ' Recomputes the same id and transaction split as the prepare loop, so both
                    ' loops must stay in step with the format of lstSSN entries.
                    _vm1095B.SetPrinted1095B(Me.txtRecipId.Text, Me.txtTrans.Text)

                Next k
			End If
		End If

		' A separate If rather than ElseIf, so if both options were checked, 1095-B would run
		' first and then 1095-C.
		If Me.opt1095C.Checked Then

            PrintTax1095C.BPrintError = False
            Try
                For k = 0 To Me.lstSSN.Items.Count - 1

                    ' *************** PREPARE
                    Me.txtRecipId.Text = Trim(StringUtil.GetLeft(Me.lstSSN.Items(k).ToString, 9))
                    Me.txtTrans.Text = Trim(StringUtil.GetRight(Me.lstSSN.Items(k).ToString, 3))
                    ' Same prepare-then-print pattern as the 1095-B block, using the 1095-C view
                    ' model and its own error flag.
                    _vm1095C.Prepare1095C(Me.txtCompID.Text, Me.txtRecipId.Text, Me.txtTrans.Text)
                Next k

                'Print last 4 digit while printing
                If Me.optYes.Checked Then
                    _vm1095C.PrintLast4Ssn()
                End If

                If Me.optPortrait.Checked Then
                    sOrient = "Portrait"
                Else
                    sOrient = "Landscape"
                End If
                If Me.chkContinuation.CheckState = System.Windows.Forms.CheckState.Checked Then
                    sCont = "True"
                Else
                    sCont = "False"
                End If
                ' Option strings are derived exactly as for 1095-B; a change to one block's
                ' mapping needs the same change in the other.
                If Me.optPreprinted.Checked Then
                    sForm = "Preprinted"
                    If Me.optA.Checked Then
                        sOrient = "Landscape"
                    End If
                    If Me.optA.Checked Then
                        sClass = "A"
                    End If
                    If Me.optB.Checked Then
                        sClass = "B"
                    End If
                    If Me.optC.Checked Then
                        sClass = "C"
                    End If
                ElseIf Me.optLaser.Checked Then
                    sForm = "Laser Generated"
                    If Me.optB.Checked Then
                        sClass = "B"
                    End If
                    If Me.optC.Checked Then
                        sClass = "C"
                    End If

                End If


                ' A failure here is caught below and returns before SetPrinted1095C runs.
                _vm1095C.Print1095C(output, sOrient, sForm, sClass, sCont, Me.txtTwipUpDown1.Text, Me.txtTwipLeftRight.Text)


            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
			End Try
			'if form printed as VIEW ,, Avoid checking of checkbox .'
			If output <> "View" Then
                ' This loop follows the Try block, so records are marked as printed only when
                ' output is not "View" and Print1095C raised no exception.
                For k = 0 To Me.lstSSN.Items.Count - 1

                    'Update DB
                    Me.txtRecipId.Text = Trim(StringUtil.GetLeft(Me.lstSSN.Items(k).ToString, 9))
                    Me.txtTrans.Text = Trim(StringUtil.GetRight(Me.lstSSN.Items(k).ToString, 3))
                    _vm1095C.SetPrinted1095C(Me.txtRecipId.Text, Me.txtTrans.Text)

                Next k
			End If
		End If

	End Sub

    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
        ' Nothing to select or deselect when both lists are empty, so the handler exits before
        ' touching lstSSN or the button caption.
        If lstPayees.Items.Count = 0 AndAlso lstPrinted.Items.Count = 0 Then Return
		Dim x As Integer
		Dim I As Integer 'To count the number of Items
		Dim num As Integer = 0

		'-- Set threshhold value for selecting/deselecting
        If txtThreshold.Text <> "0" AndAlso Trim(txtThreshold.Text) <> "" Then
            ' A threshold that is neither "0" nor blank becomes the maximum number of items to
            ' select; CInt raises an exception for non-numeric text.
            num = CInt(txtThreshold.Text)
		End If

		' Both work lists are emptied on every click, discarding any recipient set built earlier.
		lstSSN.Items.Clear()
        lstTemp.Items.Clear()
        ' The button caption is the toggle state. Branches that select items switch it to the
        ' deselect caption, and the deselect branch switches it back.
        Select Case cmdSelectAll.Text
            Case _vm.SelectAllRecipients
                I = 0

                ' Clears the selections of whichever list was used last and makes the two flags
                ' exclusive before re-selecting.
                If _bList1 Then
                    For x = 0 To lstPayees.Items.Count - 1
                        lstPayees.SetSelected(x, False)
                    Next x
                    _bList1 = True
                    _bList2 = False

                ElseIf _bList2 Then
                    For x = 0 To lstPrinted.Items.Count - 1
                        lstPrinted.SetSelected(x, False)
                    Next x
                    _bList2 = True
                    _bList1 = False
                End If

                ' With no payees, the printed list is the only source, and _bList2 is set so
                ' ResetButton1094 runs afterwards.
                If lstPayees.Items.Count = 0 Then

                    If txtThreshold.Text = "0" OrElse Trim(txtThreshold.Text) = "" Then
                        For x = 0 To lstPrinted.Items.Count - 1
                            lstPrinted.SetSelected(x, True)
                            lblAnalysis.Visible = False
                            lblCount.Visible = True

                            I += 1
                            lblCount.Text = I & _vm.SelectAllPrintedRecipients
                            lblCount.Refresh()

                        Next x
                        'Retain SelectAll option to be available
                        cmdSelectAll.Text = _vm.DeselectAllRecipients

                        lblCount.Text = I & _vm.SelectAllPrintedRecipients
                        lblCount.Refresh()

                    ElseIf txtThreshold.Text <> "0" OrElse Trim(txtThreshold.Text) <> "" Then

                        ' Caps the threshold at the list size. With 4 items, a threshold of 9
                        ' becomes 4 and a threshold of 3 stays 3, selecting indices 0 to 2.
                        If num > lstPrinted.Items.Count - 1 Then num = lstPrinted.Items.Count
                        For x = 0 To num - 1
                            lstPrinted.SetSelected(x, True)
                            lblAnalysis.Visible = False
                            lblCount.Visible = True

                            I += 1
                            lblCount.Text = I & _vm.SelectAllPrintedRecipients
                            lblCount.Refresh()

                        Next x

                        'Retain SelectAll option to be available
                        cmdSelectAll.Text = _vm.DeselectAllRecipients

                        lblCount.Text = I & _vm.SelectAllPrintedRecipients
                        lblCount.Refresh()

                    End If
                    _bList2 = True
                ElseIf lstPrinted.Items.Count = 0 Then

                    ' With no printed recipients, only unprinted payees are selected, and _bList1
                    ' marks that list as active.
                    If txtThreshold.Text = "0" OrElse Trim(txtThreshold.Text) = "" Then
                        For x = 0 To lstPayees.Items.Count - 1
                            lstPayees.SetSelected(x, True)
                            lblAnalysis.Visible = False
                            lblCount.Visible = True

                            I += 1
                            lblCount.Text = I & _vm.SelectAllPayeesToPrint
                            lblCount.Refresh()

                        Next x
                        'Retain SelectAll option to be available
                        cmdSelectAll.Text = _vm.DeselectAllRecipients

                        lblCount.Text = I & _vm.SelectAllPayeesToPrint
                        lblCount.Refresh()

                    ElseIf txtThreshold.Text <> "0" OrElse Trim(txtThreshold.Text) <> "" Then

                        ' Same cap as for lstPrinted. With 10 payees and a threshold of 3, indices
                        ' 0 to 2 are selected and the label starts with 3.
                        If num > lstPayees.Items.Count - 1 Then num = lstPayees.Items.Count
                        For x = 0 To num - 1
                            lstPayees.SetSelected(x, True)
                            lblAnalysis.Visible = False
                            lblCount.Visible = True

                            I += 1
                            lblCount.Text = I & _vm.SelectAllPayeesToPrint
                            lblCount.Refresh()

                        Next x

                        'Retain SelectAll option to be available
                        cmdSelectAll.Text = _vm.DeselectAllRecipients

                        lblCount.Text = I & _vm.SelectAllPayeesToPrint
                        lblCount.Refresh()

                    End If
                    _bList1 = True
                ElseIf lstPayees.Items.Count > 0 AndAlso lstPrinted.Items.Count > 0 Then

                    ' When both lists have items, the last-used list decides which one is
                    ' selected. If neither flag is set, nothing is selected and the caption stays
                    ' unchanged.
                    If _bList1 Then
                        If txtThreshold.Text = "0" OrElse Trim(txtThreshold.Text) = "" Then
                            For x = 0 To lstPayees.Items.Count - 1
                                lstPayees.SetSelected(x, True)
                                lblAnalysis.Visible = False
                                lblCount.Visible = True

                                I += 1
                                lblCount.Text = I & _vm.SelectAllPayeesToPrint
                                lblCount.Refresh()

                            Next x

                            'Retain SelectAll option to be available
                            cmdSelectAll.Text = _vm.DeselectAllRecipients
                            lblCount.Text = I & _vm.SelectAllPayeesToPrint

                            lblCount.Refresh()

                        ElseIf txtThreshold.Text <> "0" OrElse Trim(txtThreshold.Text) <> "" Then

                            If num > lstPayees.Items.Count - 1 Then num = lstPayees.Items.Count
                            For x = 0 To num - 1
                                lstPayees.SetSelected(x, True)
                                lblAnalysis.Visible = False
                                lblCount.Visible = True

                                I += 1
                                lblCount.Text = I & _vm.SelectAllPayeesToPrint
                                lblCount.Refresh()

                            Next x

                            cmdSelectAll.Text = _vm.DeselectAllRecipients
                            lblCount.Text = I & _vm.SelectAllPayeesToPrint

                            lblCount.Refresh()

                        End If
                    ElseIf _bList2 Then
                        ' This branch tests the threshold against _vm.DefaultThresholdValue,
                        ' whereas the other branches use the literal "0".
                        If txtThreshold.Text = _vm.DefaultThresholdValue OrElse Trim(txtThreshold.Text) = "" Then
                            For x = 0 To lstPrinted.Items.Count - 1
                                lstPrinted.SetSelected(x, True)
                                lblAnalysis.Visible = False
                                lblCount.Visible = True

                                I += 1
                                lblCount.Text = I & _vm.SelectAllPrintedRecipients
                                lblCount.Refresh()

                            Next x
                            cmdSelectAll.Text = _vm.DeselectAllRecipients
                            lblCount.Text = I & _vm.SelectAllPrintedRecipients

                            lblCount.Refresh()

                        ElseIf txtThreshold.Text <> _vm.DefaultThresholdValue OrElse Trim(txtThreshold.Text) <> "" Then

                            ' Same cap as the other threshold branches, applied to lstPrinted.
                            If num > lstPrinted.Items.Count - 1 Then num = lstPrinted.Items.Count
                            For x = 0 To num - 1
                                lstPrinted.SetSelected(x, True)
                                lblAnalysis.Visible = False
                                lblCount.Visible = True

                                I += 1
                                lblCount.Text = I & _vm.SelectAllPrintedRecipients
                                lblCount.Refresh()

                            Next x
                            cmdSelectAll.Text = _vm.DeselectAllRecipients
                            lblCount.Text = I & _vm.SelectAllPrintedRecipients

                            lblCount.Refresh()

                        End If
                    End If
                End If
                If _bList2 Then
                    ResetButton1094()
                End If
            Case _vm.DeselectAllRecipients
                ' Deselecting clears selections in both lists regardless of the flags, and
                ' re-enables the preview and view buttons.
                lstPayees.SelectedItems.Clear()
                lstPrinted.SelectedItems.Clear()
                cmdPreview.Enabled = True
                btCallView.Enabled = True
                ' Print is only re-enabled when printed recipients exist; otherwise this branch
                ' leaves cmdPrint as it was.
                If lstPrinted.Items.Count > 0 Then
                    cmdPrint.Enabled = True
                End If
                lblAnalysis.Visible = True
                lblCount.Visible = False
                chkSecondForm.Visible = False
                cmdSelectAll.Text = _vm.SelectAllRecipients 'retain the deselectAll option to be available ..
        End Select

        'Show records to be affected
        DisplayPrintTotalBox()

        ' Replace is case-sensitive, so only lowercase "payee" changes. "payees" becomes
        ' "employees", and a capitalised "Payee" is left as is.
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Employer Then
            Dim lblVal1 As String
            lblVal1 = lblCount.Text
            lblVal1 = lblVal1.Replace("payee", "employee")
            lblCount.Text = lblVal1
        End If

	End Sub

    Private Sub cmdTestPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestPrint.Click

        ' Opens at most one RollOverMsg at a time; if one is already open, clicking does nothing.
        If (Application.OpenForms().OfType(Of RollOverMsg).Any = False) Then
            Dim vm As New PrintTaxForms

            Dim frm As New RollOverMsg
            frm.Text = vm.TestPrintTitle
            ' Reuses the RollOverMsg form for test printing by hiding its e-file content, showing
            ' only the test-print picture, and hiding the OK button so only Close remains.
            frm.picEfileMsg.Visible = False
            frm.pnlEfileACAmsg.Visible = False
            frm.picTestPrint.Visible = True
            frm.picTestPrint.Left = 2
            frm.cmdClose.Text = "Close"
            frm.cmdOK.Visible = False
            frm.Size = New System.Drawing.Size(460, 260)
            frm.Show()
            ' Left is set after Show, to this form's width plus one pixel, so the window's
            ' position depends on this form's width rather than its location.
            frm.Left = Me.Width + 1
        End If
	End Sub

End Class
