' A Windows Forms dialog where the user picks a report, then a tax form, payer and recipient, and
' previews the result in a modal ReportContainer. Choosing a report drives the rest:
' cboReports_SelectedValueChanged resets the other combos, fills the form list through TaxFormList
' and moves the three panels so the first needed choice sits on top. A chosen form loads payers
' through ReportsVm.PayerList, and a chosen payer loads recipients through
' ReportsVm.RecipientList, with later controls kept disabled until the step before is made.
' cmdPreview_Click copies the choices into the shared ReportContainerVm and opens the viewer only
' when LoadReport returns True. The ACA edition swaps payer and recipient wording for company and
' employee.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Friend Class Reports

    ''' <summary>
    ''' Host view model giving the edition (SoftwareVersion), settings, help file names and help
    ''' topic; set only by the second constructor, so handlers that read it need the form built that
    ''' way.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Supplies the prompt and report-name strings the handlers compare combo text against, and
    ''' fills the payer and recipient combos.
    ''' </summary>
    Private ReadOnly _vm As ReportsVm
    ''' <summary>
    ''' One instance reused across previews, so any property not set by a later preview keeps the
    ''' value from the earlier one.
    ''' </summary>
    Private ReadOnly _viewer As ReportContainerVm

    ''' <summary>
    ''' Designer constructor; it leaves all three fields Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Both view models are built from the same host, and the window title changes when the host's
    ''' TaxSoftware text contains the ACA marker.
    ''' </summary>
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm)
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        _vm = New ReportsVm(currentMdiHostVm)
        _viewer = New ReportContainerVm()
        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then
            Me.Text = "Companies & Employees Reports"
        End If


    End Sub

    ''' <summary>
    ''' Public entry that only forwards to ReportsVm.GetData.
    ''' </summary>
    Public Sub GetData()
        _vm.GetData()

    End Sub


    ''' <summary>
    ''' Reacts to a payer choice according to the current report: whole-list reports just unlock
    ''' sorting and preview, while Summary and Totals load that payer's recipients for the chosen
    ''' form.
    ''' </summary>
    Private Sub cboPayer_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboPayer.SelectedIndexChanged


        Dim strPayerID As String

        ' With exactly one payer item only the recipient combo is disabled; nothing else changes.
        If cboPayer.Items.Count = 1 Then

            cboRecipient.Enabled = False

        Else

            ' SelectedValue is Nothing while the prompt text shows, so ToString throws and the
            ' handler leaves without changing any control until a real payer is picked.
            Try
                strPayerID = cboPayer.SelectedValue.ToString
            Catch ex As Exception
                Exit Sub
            End Try

            Select Case cboReports.Text
                ' Whole-list reports fix recipients to all, so a payer choice is enough to allow
                ' sorting and preview.
                Case "Payer/Recipient Report"

                    cboSort.Enabled = True
                    cmdPreview.Enabled = True
                    cboRecipient.Enabled = False
                    cboRecipient.Text = _vm.AllRecipients
                    pnlRecipient.Enabled = False
                    cboSort.Focus()

                Case "Company/Employee Report"

                    cboSort.Enabled = True
                    cmdPreview.Enabled = True
                    cboRecipient.Enabled = False
                    cboRecipient.Text = "All Employees"
                    pnlRecipient.Enabled = False
                    cboSort.Focus()

                Case "Summary Report"

                    ' A bound ComboBox refuses Items.Clear, so the data source is dropped first.
                    cboRecipient.DataSource = Nothing
                    cboRecipient.Items.Clear()
                    ' A single payer loads its recipients for the chosen form; the all-payers and
                    ' all-employers entries skip the recipient step.
                    If Not cboPayer.Text = _vm.AllPayers AndAlso cboPayer.Text <> _vm.AllEmployers Then


                        pnlRecipient.Enabled = True
                        cboRecipient.Enabled = True

                        _vm.RecipientList(strPayerID, cboRecipient, cboTaxForms.Text)
                        ' No recipient is preselected, so the prompt text set next shows instead
                        ' of the first loaded name.
                        cboRecipient.SelectedIndex = -1

                        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                            cboRecipient.Text = "Select Employee(s)"
                        Else
                            cboRecipient.Text = _vm.SelectRecipient
                        End If

                        cboRecipient.Focus()
                    Else
                        pnlRecipient.Enabled = False
                        cboRecipient.Enabled = False
                        cboRecipient.Text = _vm.AllRecipients
                        ' Preview is allowed for the all entries only while the payer combo is
                        ' enabled; a disabled combo still showing that text keeps preview off.
                        If (cboPayer.Text = _vm.AllPayers OrElse cboPayer.Text = _vm.AllEmployers) And cboPayer.Enabled = True Then


                            cmdPreview.Enabled = True
                        Else
                            cmdPreview.Enabled = False
                        End If


                    End If


                Case "Totals Report"

                    cboRecipient.DataSource = Nothing
                    cboRecipient.Items.Clear()
                    ' Unlike the summary branch, only the all-payers text skips recipient loading
                    ' here.
                    If Not cboPayer.Text = _vm.AllPayers Then
                        _vm.RecipientList(strPayerID, cboRecipient, cboTaxForms.Text)
                        cboRecipient.SelectedIndex = -1

                        cboRecipient.Text = _vm.SelectRecipient

                    Else

                        pnlRecipient.Enabled = False
                        cboRecipient.Enabled = False
                        cboRecipient.Text = _vm.SelectRecipient

                        cmdPreview.Enabled = True


                    End If
                    ' RecipientCount settles preview from the recipient count or the all-payers
                    ' text, overriding what the branches above set.
                    RecipientCount()
                    If cboReports.Text.Contains("Totals Report") Then
                        ' Example: a single payer whose list leaves at most one recipient item,
                        ' with the combo still disabled from the form step unless RecipientList
                        ' enabled it, leaves preview off and shows this message.
                        If cboRecipient.Enabled = False AndAlso cmdPreview.Enabled = False AndAlso cboPayer.Enabled = True Then
                            MsgBox("There is no data for this payer.")

                        End If
                    End If

            End Select
        End If


    End Sub

    ''' <summary>
    ''' Only the none entry blocks sort and preview; other choices leave both as they were.
    ''' </summary>
    Private Sub cboRecipient_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboRecipient.SelectedIndexChanged
        If cboRecipient.Text = _vm.NoneRecipient Then
            cboSort.Enabled = False
            cmdPreview.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the shared viewer model from the combos, asks it to load, and on success opens the
    ''' report modally with a sort column taken from cboSort.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPreview.Click

        Dim strSort As String
        Select Case cboSort.Text

            Case _vm.SelectSortOption
        End Select

        ' If the recipient prompt is showing over a loaded list, the first item is selected so a
        ' value exists for StrRecipient, then the prompt text is put back on display.
        If cboRecipient.Items.Count > 0 Then
            If cboRecipient.Text = _vm.SelectRecipient Then
                cboRecipient.SelectedIndex = 0
                cboRecipient.Text = _vm.SelectRecipient
            End If

        End If

        With _viewer
            .StrTaxForm = cboTaxForms.Text
            .StrReport = cboReports.Text
            ' With no payer items StrWhere is not touched and keeps the value from an earlier
            ' preview.
            If cboPayer.Items.Count > 0 Then
                ' No payer selected (its prompt, as the Master report leaves it) reads as 0, all payers.
                .StrWhere = If(cboPayer.SelectedValue, 0).ToString
            End If
            If cboRecipient.Items.Count > 0 Then


                ' A missing recipient value is replaced by 0, the same value the payer line uses
                ' when nothing is chosen.
                If cboRecipient.SelectedValue = Nothing Then
                    cboRecipient.SelectedValue = 0
                End If
                .StrRecipient = cboRecipient.SelectedValue.ToString
            End If
            .StrSort = cboSort.Text
            ' The W-2 totals come through their table adapter; the other forms' through their views.
            .TotalsTable = If(.StrReport = _vm.TotalsReport AndAlso .StrTaxForm = EnumUtil.GetEnumDescription(IrsFormType.Form_W_2), New DataSetReportsTableAdapters.IrsFormW2TotalsTableAdapter().GetData(), Nothing)
            If .LoadReport = True Then
                ' Maps the sort text to a column name with a trailing space for Orderby; for
                ' example Company Name gives R_NAME2 on 1099-MISC but R_LNAME on W-2, and the
                ' prompt text or any other text falls to R_SSN.
                Select Case cboSort.Text

                    Case "TIN"
                        strSort = "R_SSN "
                    Case "First Name"
                        strSort = "R_FNAME "
                    Case "Last Name"
                        strSort = "R_LNAME "
                    Case "Company Name"
                        If cboTaxForms.Text = "W-2" OrElse cboTaxForms.Text = "1098-T" Then
                            strSort = "R_LNAME "
                        Else
                            strSort = "R_NAME2 "
                        End If
                    Case Else
                        strSort = "R_SSN "
                End Select

                ' ShowDialog blocks until the viewer closes, and Using disposes it afterwards.
                Using displayDialog As New ReportContainer() With {
                    .Form = cboTaxForms.Text,
                    .Report = cboReports.Text,
                    .Copy = String.Empty,
                    .Orderby = strSort
                }

                    displayDialog.ShowDialog()
                End Using

            End If

        End With

    End Sub

    ''' <summary>
    ''' Builds the report list and the four sort options; the form-change handler depends on Company
    ''' Name being the fourth item, added last here.
    ''' </summary>
    Private Sub frmPrintCriteria_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        ReportList()

        cboSort.Items.Clear()
        cboSort.Items.Add("TIN")
        cboSort.Items.Add("First Name")
        cboSort.Items.Add("Last Name")
        cboSort.Items.Add("Company Name")
        cboSort.Text = _vm.SelectSortOption

    End Sub

    ''' <summary>
    ''' The report list depends on the edition: ACA gets Company/Employee instead of Payer/Recipient
    ''' and no Totals report, and its payer and recipient prompts are reworded.
    ''' </summary>
    Private Sub ReportList()
        cboReports.Items.Add("Master Database Report")

        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            lbPayer.Text = "Select Company"
            cboPayer.Text = "Select Company"
            lbRecipients.Text = "Select Employee"
            cboRecipient.Text = "Select Employee(s)"

            cboReports.Items.Add("Company/Employee Report")
        Else
            cboReports.Items.Add("Payer/Recipient Report")
        End If
        cboReports.Items.Add("Summary Report")
        If _currMdiHostVm.SoftwareVersion <> ApplicationPermissionEnum.Aca Then
            cboReports.Items.Add("Totals Report")
        End If
    End Sub

    ''' <summary>
    ''' Fills the form list for the host's edition, leaving it empty when the application settings
    ''' are an empty string or the edition is none of Tfp, StateTaxes or Aca.
    ''' </summary>
    Private Sub TaxFormList()
        ' This local view model is read only for the Totals report name.
        Dim vm = New ReportsVm(New ApplicationPermissionEnum)
        cboTaxForms.Items.Clear()
        If _currMdiHostVm.GetApplicationSettings <> String.Empty Then
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Tfp Then

                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_W_2))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1098))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1098_E))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1098_T))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_A))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_B))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_C))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_CAP))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_DIV))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_G_OR_1099_G_SSMARS))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_H))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_INT))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_K))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_LTC))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_MISC))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_NEC))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_OID))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_PATR))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_Q))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_R))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_S))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_SA))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_5498))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_5498_ESA))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_5498_SA))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_W_2G))
                ' The 1095-B and 1095-C forms are left out when Totals is the chosen report.
                If cboReports.Text <> vm.TotalsReport Then
                    cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1095_B))
                    cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1095_C))
                End If

            ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.StateTaxes Then
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1098))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1098_T))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_B))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_C))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_DIV))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_H))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_K))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_LTC))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_PATR))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1099_Q))
                cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_W_2))

            ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                ' ReportList never offers Totals to ACA, so this condition holds and the ACA
                ' edition always gets both 1095 forms.
                If cboReports.Text <> vm.TotalsReport Then
                    cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1095_B))
                    cboTaxForms.Items.Add(EnumUtil.GetEnumDescription(IrsFormType.Form_1095_C))
                End If
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Reports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
        e.Cancel = False
    End Sub


    ''' <summary>
    ''' Repositions the panels from the report text when the drop-down is clicked, using the same
    ''' layout as the selection handler: payer first at 70 for Master and whole-list reports, tax
    ''' form first at 70 for Summary and Totals.
    ''' </summary>
    Private Sub cboReports_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cboReports.Click
        If cboReports.Text = _vm.MasterReport Then

            pnlPayer.Top = 70
            pnlRecipient.Top = 135
            pnlTaxForm.Top = 200
        ElseIf cboReports.Text = _vm.PayerRecipientInfo OrElse cboReports.Text.Contains("Company/Employee Report") Then
            pnlPayer.Top = 70
            pnlRecipient.Top = 135
            pnlTaxForm.Top = 200
        ElseIf cboReports.Text = _vm.SummaryReport Then
            pnlPayer.Top = 135
            pnlRecipient.Top = 200
            pnlTaxForm.Top = 70
        ElseIf cboReports.Text = _vm.TotalsReport Then
            pnlPayer.Top = 135
            pnlRecipient.Top = 200
            pnlTaxForm.Top = 70


        End If
    End Sub

    ''' <summary>
    ''' Picks the help file by edition: ACA uses HelpFileAca, Tfp uses Helpfile, and every other
    ''' edition uses HelpfileTfp, opened from the application folder at ReportHelpTopic.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click

        Dim strHelpFile As String
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            strHelpFile = _currMdiHostVm.HelpFileAca
        ElseIf _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Tfp Then
            strHelpFile = _currMdiHostVm.Helpfile
        Else
            strHelpFile = _currMdiHostVm.HelpfileTfp

        End If

        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & strHelpFile, HelpNavigator.Topic, _currMdiHostVm.ReportHelpTopic)
    End Sub

    Public Sub cboReports_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboReports.SelectedValueChanged
        ' The Master report needs no payer, recipient or form, so those are locked and cleared,
        ' and sort and preview are enabled at once.
        If cboReports.Text = _vm.MasterReport Then

            cboPayer.Enabled = False
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboPayer.Text = "Select Company"
            Else

                cboPayer.Text = _vm.SelectPayer
            End If
            pnlPayer.Enabled = False
            cboRecipient.Enabled = False
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboRecipient.Text = "Select Employee(s)"
            Else

                cboRecipient.Text = _vm.SelectRecipient
            End If
            pnlRecipient.Enabled = False
            cboTaxForms.Items.Clear()

            cboTaxForms.Text = _vm.SelectTaxForm

            cboTaxForms.Enabled = False
            pnlTaxForm.Enabled = False
            lbTaxForm.Text = _vm.SelectTaxForm
            cboSort.Enabled = True
            cmdPreview.Enabled = True
            pnlPayer.Top = 70
            pnlRecipient.Top = 135
            pnlTaxForm.Top = 200

        ElseIf cboReports.Text = _vm.PayerRecipientInfo OrElse cboReports.Text.Contains("Company/Employee Report") Then
            ' An empty form filter loads payers across all forms, since these reports do not ask
            ' for a form.
            _vm.PayerList(cboPayer, String.Empty)
            ' Chosen from the shown dialog, no payer stays selected (Mono keeps the first); the menu runs this before showing and previews all payers.
            If Visible Then cboPayer.SelectedIndex = -1
            pnlPayer.Enabled = True

            cboPayer.Enabled = True
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboPayer.Text = "Select Company"
            Else

                cboPayer.Text = _vm.SelectPayer
            End If

            cboRecipient.Enabled = False
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboRecipient.Text = "Select Employee(s)"
            Else

                cboRecipient.Text = _vm.SelectRecipient
            End If
            pnlRecipient.Enabled = False
            cboTaxForms.Items.Clear()

            cboTaxForms.Text = _vm.SelectTaxForm

            cboTaxForms.Enabled = False
            pnlTaxForm.Enabled = False
            lbTaxForm.Text = _vm.SelectTaxForm
            cboSort.Text = _vm.SelectSortOption
            cboSort.Enabled = False
            cmdPreview.Enabled = False
            pnlPayer.Top = 70
            pnlRecipient.Top = 135
            pnlTaxForm.Top = 200

        ElseIf cboReports.Text = _vm.SummaryReport Then
            pnlTaxForm.Enabled = True
            cboTaxForms.Enabled = True

            cboTaxForms.Items.Clear()
            TaxFormList()
            cboTaxForms.Text = _vm.SelectTaxForm
            lbTaxForm.Text = "Select Form to Run Summary Report"
            cboPayer.Enabled = False
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboPayer.Text = "Select Company"
            Else

                cboPayer.Text = _vm.SelectPayer
            End If
            pnlPayer.Enabled = False
            cboRecipient.Enabled = False
            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                cboRecipient.Text = "Select Employee(s)"
            Else

                cboRecipient.Text = _vm.SelectRecipient
            End If
            pnlRecipient.Enabled = False
            cboSort.Enabled = False
            cboSort.Text = _vm.SelectSortOption
            cmdPreview.Enabled = False
            pnlPayer.Top = 135
            pnlRecipient.Top = 200
            pnlTaxForm.Top = 70


        ElseIf cboReports.Text = _vm.TotalsReport Then
            pnlTaxForm.Enabled = True
            cboTaxForms.Enabled = True
            cboTaxForms.Items.Clear()
            TaxFormList()
            cboTaxForms.Text = _vm.SelectTaxForm
            lbTaxForm.Text = "Select Form to Run Totals Report"
            cboPayer.Enabled = False
            cboPayer.Text = _vm.SelectPayer
            pnlPayer.Enabled = False
            cboRecipient.Enabled = False
            cboRecipient.Text = _vm.SelectRecipient
            pnlRecipient.Enabled = False
            cboSort.Enabled = False
            cboSort.Text = _vm.SelectSortOption
            cmdPreview.Enabled = False
            pnlPayer.Top = 135
            pnlRecipient.Top = 200
            pnlTaxForm.Top = 70
        End If

    End Sub

    ''' <summary>
    ''' A new form choice reloads payers for that form and resets the recipient and preview, so the
    ''' payer step must be made again.
    ''' </summary>
    Private Sub cboTaxForms_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTaxForms.SelectedValueChanged

        _vm.PayerList(cboPayer, cboTaxForms.Text)
        ' Under Mono the prompt text below left "All Payers" selected, so choosing it changed nothing; no item is selected, as on Windows.
        cboPayer.SelectedIndex = -1
        cboPayer.Enabled = True
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            cboPayer.Text = "Select Company"
        Else

            cboPayer.Text = _vm.SelectPayer
        End If
        pnlPayer.Enabled = True
        cmdPreview.Enabled = False
        pnlRecipient.Enabled = False
        cboRecipient.Enabled = False
        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            cboRecipient.Text = "Select Employee(s)"
        Else

            cboRecipient.Text = _vm.SelectRecipient
        End If
        ' W-2 and 1098-T drop the Company Name sort option, and other forms restore it; for
        ' example W-2 then 1099-MISC takes the list from 4 items to 3 and back to 4, so the item
        ' counts guard against removing or adding it twice.
        If cboTaxForms.Text = EnumUtil.GetEnumDescription(IrsFormType.Form_W_2) OrElse cboTaxForms.Text = EnumUtil.GetEnumDescription(IrsFormType.Form_1098_T) Then
            If cboSort.Items.Count = 4 Then
                cboSort.Items.RemoveAt(3)
            End If
        Else
            If cboSort.Items.Count = 3 Then
                cboSort.Items.Add("Company Name")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Preview is enabled when more than one recipient item is loaded, or when an enabled payer
    ''' combo shows an all-payers or all-companies text; for example a list holding one item on a
    ''' single payer leaves it off.
    ''' </summary>
    Private Sub RecipientCount()
        If cboRecipient.Items.Count > 1 Then
            cmdPreview.Enabled = True
        ElseIf (cboPayer.Text.Contains("All Payers") OrElse cboPayer.Text.Contains("All Companies")) And cboPayer.Enabled = True Then
            cmdPreview.Enabled = True
        Else
            cmdPreview.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' For Summary, sorting opens once a real recipient replaces either prompt text; Totals never
    ''' sorts, and RecipientCount then settles preview.
    ''' </summary>
    Private Sub cboRecipient_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRecipient.SelectedValueChanged

        Select Case cboReports.Text
            Case "Summary Report"
                If cboRecipient.Text <> "Select Recipient(s)" AndAlso cboRecipient.Text <> "Select Employee(s)" Then
                    cboSort.Enabled = True
                Else
                    cboSort.Enabled = False
                End If

            Case "Totals Report"

                cboSort.Enabled = False

        End Select

        RecipientCount()
    End Sub

    Private Sub cboReports_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReports.SelectedIndexChanged

    End Sub

    Private Sub cboTaxForms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTaxForms.SelectedIndexChanged

    End Sub
End Class
