' Shows a dialog where the user picks a tax form and opens that form's instruction PDF from the
' application's Instructions folder. On load, SelectTaxForm asks the view model for the software
' version, shows and positions one of three option panels, and resizes the form to match. It then
' pre-checks an option based on SelectedIrsForm. The Display click maps the checked option on each
' visible panel to a PDF file name and passes the full path to ShellUtil.Open. SelectedIrsForm
' must be set before the form loads for the preselection to take effect.
Option Strict Off
Option Explicit On

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Friend Class Instructions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read once in SelectTaxForm during Load. Any value not listed there falls back to the
    ''' 1099-MISC option.
    ''' </summary>
    Public Property SelectedIrsForm As LanraNix.TaxSoftware.Enums.IrsFormType

    ''' <summary>
    ''' A new view model is created for each dialog instance. SelectTaxForm reads its settings and
    ''' SoftwareVersion to decide which panel is shown.
    ''' </summary>
    Private Property CurrMdiHostVm As New MdiHostVm

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Close()
    End Sub

    Private Sub cmdDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay.Click

        ' Stays empty when no panel is visible or no option on a visible panel is checked. In that
        ' case the path handed to ShellUtil.Open ends at the Instructions folder.
        Dim strInstructions As String = String.Empty

        ' Panels are tested in the order LaserLink, TFP, ACA. A later block overwrites the name
        ' only when one of its options is checked, so the last visible panel with a checked option
        ' decides the file.
        If pnLaserLink.Visible Then
            If opt1098.Checked = True Then

                strInstructions = "i1098.pdf"
            ElseIf opt1098ET.Checked = True Then

                strInstructions = "i1098e and 1098t.pdf"
            ElseIf opt1099AC.Checked = True Then

                strInstructions = "i1099a and 1099c.pdf"
            ElseIf opt1099B.Checked = True Then

                strInstructions = "i1099b.pdf"
            ElseIf opt1099CAP.Checked = True Then

                strInstructions = "i1099cap.pdf"
            ElseIf opt1099DIV.Checked = True Then

                strInstructions = "i1099div.pdf"
            ElseIf opt1099G.Checked = True Then

                strInstructions = "i1099g.pdf"
            ElseIf opt1099INT.Checked = True Then

                strInstructions = "i1099int.pdf"
            ElseIf opt1099LTC.Checked = True Then

                strInstructions = "i1099ltc.pdf"
            ElseIf opt1099MISC.Checked = True Then

                strInstructions = "i1099msc.pdf"
            ElseIf opt1099PATR.Checked = True Then

                strInstructions = "i1099patr.pdf"
            ElseIf opt1099Q.Checked = True Then

                strInstructions = "i1099q.pdf"
            ElseIf opt1099R.Checked = True Then

                strInstructions = "i1099r and 5498.pdf"
            ElseIf opt1099S.Checked = True Then

                strInstructions = "i1099s.pdf"
            ElseIf opt5498.Checked = True Then

                ' 5498 opens the same combined file as 1099-R. Likewise, W-2/W-3 and W-2c/W-3c
                ' share one file below.
                strInstructions = "i1099r and 5498.pdf"
            ElseIf opt5498ESA.Checked = True Then

                strInstructions = "i5498esa.pdf"
            ElseIf optSA.Checked = True Then

                strInstructions = "i1099sa.pdf"
            ElseIf opt1096.Checked = True Then

                strInstructions = "i1099gi.pdf"
            ElseIf optW2W3.Checked = True Then

                strInstructions = "iw2-w3-w2c-w3c.pdf"
            ElseIf optW2CW3C.Checked = True Then

                strInstructions = "iw2-w3-w2c-w3c.pdf"
            ElseIf opt1095B.Checked = True Then

                strInstructions = "i109495b.pdf"
            ElseIf opt1095C.Checked = True Then

                strInstructions = "i109495c.pdf"
            ElseIf opt3921.Checked = True Then

                strInstructions = "i3921.pdf"
            ElseIf optW2G.Checked = True Then

                strInstructions = "iw2g.pdf"
            End If
        End If

        ' This panel offers a subset of the forms and maps each option to the same file name as
        ' the matching LaserLink option.
        If pnTFP.Visible Then
            If opt1098TFP.Checked = True Then

                strInstructions = "i1098.pdf"
            ElseIf opt1098tTFP.Checked = True Then

                strInstructions = "i1098e and 1098t.pdf"
            ElseIf opt1099cTFP.Checked = True Then

                strInstructions = "i1099a and 1099c.pdf"
            ElseIf opt1099bTFP.Checked = True Then

                strInstructions = "i1099b.pdf"
            ElseIf opt1099divTFP.Checked = True Then

                strInstructions = "i1099div.pdf"
            ElseIf opt1099intTFP.Checked = True Then

                strInstructions = "i1099int.pdf"
            ElseIf opt1099miscTFP.Checked = True Then

                strInstructions = "i1099msc.pdf"
            ElseIf opt1099rTFP.Checked = True Then

                strInstructions = "i1099r and 5498.pdf"
            ElseIf opt1099sTFP.Checked = True Then

                strInstructions = "i1099s.pdf"
            ElseIf opt1096TFP.Checked = True Then

                strInstructions = "i1099gi.pdf"
            ElseIf optw2TFP.Checked = True Then

                strInstructions = "iw2-w3-w2c-w3c.pdf"
            End If
        End If

        ' This panel offers only 1095-B and 1095-C, using the same files as the LaserLink 1095
        ' options.
        If pnlACA.Visible Then
            If optACA1095B.Checked = True Then

                strInstructions = "i109495b.pdf"
            ElseIf optACA1095C.Checked = True Then

                strInstructions = "i109495c.pdf"
            End If
        End If

        ' ShellUtil.Open opens the .pdf in the desktop's viewer for .pdf. The path is the application folder plus "\Instructions\" plus the file
        ' name.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\Instructions\" & strInstructions)
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frmInstructions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Layout and preselection run here, so a caller must assign SelectedIrsForm before showing
        ' the form.
        SelectTaxForm()

    End Sub


    Private Sub SelectTaxForm()

        ' Panels are rearranged only when GetApplicationSettings returns a non-empty string.
        ' Otherwise the designer layout is kept, and only the preselection below runs.
        If CurrMdiHostVm.GetApplicationSettings <> "" Then

            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.LaserForm Then

                ' The active panel moves to x=10, and the inactive panels are parked at x=540 on
                ' the 545-wide form. The message and button panels then move up beneath the active
                ' panel, and the form height is set to 374 here, versus 274 for TFP and 270 for
                ' ACA.
                pnLaserLink.Enabled = True
                pnLaserLink.Visible = True
                pnLaserLink.Left = 10
                pnTFP.Enabled = False
                pnTFP.Visible = False
                pnTFP.Left = 540
                pnlACA.Enabled = False
                pnlACA.Visible = False
                pnlACA.Left = 540

                Me.pnMessage.Top = 240
                Me.pnButtons.Top = 294
                Me.Size = New System.Drawing.Size(545, 374)

            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.TaxFormPrinting Then

                pnTFP.Enabled = True
                pnTFP.Visible = True
                pnTFP.Left = 10
                pnLaserLink.Enabled = False
                pnLaserLink.Visible = False
                pnLaserLink.Left = 540
                pnlACA.Enabled = False
                pnlACA.Visible = False
                pnlACA.Left = 540

                pnMessage.Top = 140
                pnButtons.Top = 194
                Size = New System.Drawing.Size(545, 274)

            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then

                ' Only the ACA edition changes the window caption.
                Text = "Affordable Care Act Form Instructions"
                pnlACA.Enabled = True
                pnlACA.Visible = True
                pnlACA.Left = 10
                pnLaserLink.Left = 540
                pnTFP.Left = 540
                pnLaserLink.Enabled = False
                pnTFP.Enabled = False
                pnLaserLink.Visible = False
                pnTFP.Visible = False

                pnMessage.Top = 125
                pnButtons.Top = 190
                Me.Size = New System.Drawing.Size(540, 270)

            End If
        End If

        ' This runs for every edition, but each case checks an option on the LaserLink panel.
        ' cmdDisplay_Click reads that panel only while it is visible. For example, FED_W2C_W3C
        ' checks optW2W3.
        Select Case SelectedIrsForm

            Case IrsFormType.FED_MISC
                opt1099MISC.Checked = True

            Case IrsFormType.FED_W2_W3
                optW2W3.Checked = True

            Case IrsFormType.FED_1098
                opt1098.Checked = True

            Case IrsFormType.FED_1098ET
                opt1098ET.Checked = True

            Case IrsFormType.FED_1099INT
                opt1099INT.Checked = True

            Case IrsFormType.FED_1099AC
                opt1099AC.Checked = True

            Case IrsFormType.FED_1099B
                opt1099B.Checked = True

            Case IrsFormType.FED_1099DIV
                opt1099DIV.Checked = True

            Case IrsFormType.FED_1099S
                opt1099S.Checked = True

            Case IrsFormType.FED_1099R_5498
                opt1099R.Checked = True

            Case IrsFormType.FED_W2C_W3C
                optW2W3.Checked = True

            Case IrsFormType.FED_1096
                opt1096.Checked = True

            ' Any form type not listed above preselects 1099-MISC.
            Case Else
                opt1099MISC.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Passes the reader download address to ShellUtil.Open, the same helper that opens the PDFs.
    ''' </summary>
    Private Sub lbAdobeReader_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbAdobeReader.LinkClicked
        ShellUtil.Open("http://get.adobe.com/reader")
    End Sub
End Class
