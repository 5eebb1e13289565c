' Windows Forms dialog that lists payers or recipients and sends the selected ones either to
' e-file or to export, chosen by whether the window title contains "Export". A form type picked in
' cboForm and a filer picked in cboPayer (single mode), or the form type alone (multiple mode),
' fill two list boxes: items still to send and items already sent. Every selection change passes
' through LabChange, which refreshes the counts and buttons. The send and reset buttons load data
' into the shared EfileFormsVm, which is handed to an EfileProgress window. Two timers refresh the
' web token every twelve minutes and show a countdown until the next refresh.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Public Class EfileForms

    ''' <summary>
    ''' Host view model, also cast to BaseVm to read SoftwareVersion, which picks the form list,
    ''' software code, help file and video link.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm

    ''' <summary>
    ''' Only ever cleared, in Rest.
    ''' </summary>
    Private filerList As New BindingList(Of FilerVm)
    ''' <summary>
    ''' View model shared with each EfileProgress window opened from btnEfile_Click, so the tables
    ''' it collects here are what that window works on.
    ''' </summary>
    Public Vm As New EfileFormsVm
#Region "Property"
    ''' <summary>
    ''' Companion windows opened beside this one in e-file mode and closed with it in
    ''' EfileForms_FormClosed.
    ''' </summary>
    Public NewEfile As New EfileNote
    ' Instantiate the form to explain 
    Public EfileOnScreen As New EFileOnScreen


    ''' <summary>
    ''' Shared settings copied into Vm on each e-file click and passed to every token refresh
    ''' request.
    ''' </summary>
    Public Shared Property PartnerSite As String
    Public Shared Property BaseUrl As String
#End Region
#Region "String and Consts"
    ''' <summary>
    ''' MDI parent. Its width places the instruction window, and SetOtherFormsEnable enables or
    ''' disables it together with all its children.
    ''' </summary>
    Private _host As Form
    ''' <summary>
    ''' Wording chosen in Load: company and employee terms when the multiple option reads "Multiple
    ''' Companies", payer and recipient terms otherwise.
    ''' </summary>
    Private _strFiler As String
    Private Const StrPayer = "Payer"
    Private Const StrCompany = "Company"
    Private _strFilers As String

    Private Const StrPayers = "Payers"
    Private Const StrCompanies = "Companies"
    Private _strPayee As String
    Private Const StrRecipient = "Recipient"
    Private Const StrEmployee = "Employee"
    Private _strPayees As String

    Private Const StrRecipients = "Recipients"
    Private Const StrEmployees = "Employees"
    Private Const EfileOnScreenInstruction = " E-file On-Screen Instructions"

    ''' <summary>
    ''' Compared with MultiplePayer.Text to choose the company or payer wording.
    ''' </summary>
    Private Const Companies = "Multiple Companies"
    Private Const Selected = "Select "
    Private Const ToExport = " to export"
    Private Const Exported = " exported"
    Private Const ToEfile = " to E-file"
    Private Const Efiled = " E-filed"
    ''' <summary>
    ''' Help article addresses opened by cmdVideo, one for the ACA software and one for the rest.
    ''' </summary>
    Private Const StrUrl = "https://help.example/entries/83659555-How-to-E-file-through-the-Software"
    Private Const StrUrlAca = "https://help.example/hc/en-us/articles/210239846-How-to-E-file-Using-ACA-Software"

#End Region

#Region "Load"

    ''' <summary>
    ''' In e-file mode, opens the note window just to the right of this form and the instruction
    ''' window against the host's right edge. Then it clears all bindings, picks the wording,
    ''' refreshes the labels and starts the token timers.
    ''' </summary>
    Private Sub EfileForms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Export mode is recognised only by the window title, so any title containing "Export"
        ' skips the companion windows and the form list entirely.
        If Not Me.Text.Contains("Export") Then

            NewEfile = New EfileNote()
            NewEfile.MdiParent = _host
            NewEfile.Location = New System.Drawing.Point(Me.Width + 3, 0)
            NewEfile.Show()

            EfileOnScreen = New EFileOnScreen()
            EfileOnScreen.Text = BaseVm.SoftwareTitle + EfileOnScreenInstruction
            ' ACA layout slides the ACA tab into view at x=2 and pushes the other tab control to
            ' x=350; other versions do the opposite.
            If TryCast(_currMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.IsACA Then
                EfileOnScreen.tabACA.Left = 2
                EfileOnScreen.TabControl1.Left = 350

                EfileOnScreen.Height = 620
                AcaFormList()

            Else
                EfileOnScreen.tabACA.Left = 350
                EfileOnScreen.TabControl1.Left = 2
                TaxFormList()
            End If
            EfileOnScreen.StartPosition = FormStartPosition.Manual
            EfileOnScreen.MdiParent = _host
            EfileOnScreen.Location = New System.Drawing.Point(_host.Width - EfileOnScreen.Width - 20, 0)
            EfileOnScreen.Show()
        End If

        ' Clearing DataSource before the radio buttons are used keeps earlier bindings from
        ' driving the selection handlers.
        cboPayer.DataSource = Nothing
        RecipientsToEfile.DataSource = Nothing
        RecipientsEfiled.DataSource = Nothing

        If MultiplePayer.Text = Companies Then
            _strFiler = StrCompany
            _strFilers = StrCompanies
            _strPayee = StrEmployee
            _strPayees = StrEmployees

        Else
            _strFiler = StrPayer
            _strFilers = StrPayers
            _strPayee = StrRecipient
            _strPayees = StrRecipients
        End If

        ' LabChange takes its argument ByRef, so a local is passed; 2 refreshes labels without
        ' clearing either list's selection.
        Dim b As Integer = 2
        LabChange(b)

        ' Starts the token timer; without this call timer_Elapsed is never attached and no refresh
        ' happens.
        InitialTokenRefresh()
    End Sub
#End Region
#Region "Constructor"
    ''' <summary>
    ''' The host view model and MDI parent must be given here, because Load and the handlers
    ''' dereference both without checks.
    ''' </summary>
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, ByVal host As Form)
        InitializeComponent()

        _currMdiHostVm = currentMdiHostVm
        _host = host
        ' CdSoftware is set only when application settings are present; otherwise it keeps
        ' whatever EfileFormsVm starts with.
        If currentMdiHostVm.GetApplicationSettings <> String.Empty Then
            'Get the application settings to check the server setting
            If TryCast(currentMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.IsLawLiabilityXL Then
                If currentMdiHostVm.CheckXLversion Then
                    Vm.CdSoftware = "LLXL"
                Else
                    Vm.CdSoftware = "LL"
                End If

            ElseIf TryCast(currentMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.Tfp Then
                Vm.CdSoftware = "TFP"
            Else
                Vm.CdSoftware = "ACA"
            End If
        End If
    End Sub
#End Region

    Private Sub cmdVideo_Click(sender As Object, e As EventArgs) Handles cmdVideo.Click
        If TryCast(_currMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.IsACA Then
            ShellUtil.Open(StrUrlAca)
        Else
            ShellUtil.Open(StrUrl)
        End If
    End Sub

    ''' <summary>
    ''' Fills the form-type combo for non-ACA versions; the strings are passed unchanged to the view
    ''' model queries.
    ''' </summary>
    Private Sub TaxFormList()
        cboForm.Items.Add("1099-MISC")
        cboForm.Items.Add("1099-NEC")
        cboForm.Items.Add("W-2")
        cboForm.Items.Add("1099-DIV")
        cboForm.Items.Add("1099-INT")
        cboForm.Items.Add("1099-B")
        cboForm.Items.Add("1099-C")
        cboForm.Items.Add("1099-R")
        cboForm.Items.Add("1099-S")
        cboForm.Items.Add("1098")
        cboForm.Items.Add("1098-T")
    End Sub

    ''' <summary>
    ''' ACA offers only the 1095 forms and drops the fourth sort option. RemoveAt(3) needs the
    ''' designer list to hold at least four entries, or it throws.
    ''' </summary>
    Private Sub AcaFormList()
        cboForm.Items.Add("1095-B")
        cboForm.Items.Add("1095-C")
        cboSort.Items.RemoveAt(3)
    End Sub

    ''' <summary>
    ''' Drops every binding so the lists and payer combo start empty before a mode switch.
    ''' </summary>
    Private Sub Rest()
        filerList.Clear()
        cboPayer.DataSource = Nothing
        RecipientsToEfile.DataSource = Nothing
        RecipientsEfiled.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, so the cleanup always happens. In export mode the payers are
    ''' bound at once, because there is no form type to pick first.
    ''' </summary>
    Private Sub SinglePayer_CheckedChanged(sender As Object, e As EventArgs) Handles SinglePayer.CheckedChanged

        Rest()
        cboPayer.Enabled = True
        cboPayer.Items.Clear()
        'resets data in cboPayer
        cboSort.Enabled = True

        If Me.Text.Contains("Export") Then
            cboForm.Enabled = False
            labSelectToEfile.Text = Selected & _strPayees & ToExport
            labSelectEfiled.Text = _strPayees & Exported
            labRecipentOrPayers.Text = _strPayees
            labRecipentsOrPayers.Text = _strPayees


            Dim expayers As DataTable
            Dim b As Integer = 2
            ' 2 asks for the payer list used by the combo; 0 and 1 feed the to-send and
            ' already-sent lists elsewhere.
            expayers = Vm.GetPayersToExport(b)
            ' DisplayMember and ValueMember are set before DataSource, so the first
            ' SelectedValueChanged already carries the Id.
            cboPayer.DisplayMember = "EntityName1"
            cboPayer.ValueMember = "Id"
            cboPayer.DataSource = expayers
            ' With no payers the recipient lists are cleared and the combo text blanked, so no
            ' stale recipients remain from an earlier payer.
            If expayers.Rows.Count = 0 Then
                RecipientsToEfile.DataSource = Nothing
                RecipientsEfiled.DataSource = Nothing
                cboPayer.Text = ""
            End If
        Else
            cboForm.Enabled = True
            labSelectToEfile.Text = Selected & _strPayees & ToEfile
            labSelectEfiled.Text = _strPayees & Efiled
            labRecipentOrPayers.Text = _strPayees
            labRecipentsOrPayers.Text = _strPayees
        End If
    End Sub

    ''' <summary>
    ''' In multiple mode the lists hold filers rather than recipients, so the payer and sort combos
    ''' are disabled and the lists are rebound to filer rows keyed by "id".
    ''' </summary>
    Private Sub MultiplePayer_CheckedChanged(sender As Object, e As EventArgs) Handles MultiplePayer.CheckedChanged

        cboPayer.Enabled = False
        'resets data in cboPayer
        Rest()
        cboSort.Enabled = False

        If Me.Text.Contains("Export") Then
            ' The notice shows only when this option becomes checked, not when it is cleared by
            ' choosing the single option.
            If MultiplePayer.Checked Then
                MsgBox("You have selected the Multiple " & _strFilers & " option to export. This will automatically export all available " _
                       & _strPayees & " for the " & _strFilers & " selected." & vbCrLf _
                       & vbCrLf & "If you do not want to export available " & _strPayees &
                       ", please use the Single " & _strFiler & " option.", MsgBoxStyle.OkOnly, "Export Multiple " & _strFilers & " Notice")
            End If
            cboForm.Enabled = False
            labSelectToEfile.Text = Selected & _strFilers & ToExport
            labSelectEfiled.Text = _strFilers & Exported
            cboPayer.Items.Clear()

            'changes is Efileed and ToEfile list data source and display
            RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
            RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged

            RecipientsEfiled.DisplayMember = "EntityName1"
            RecipientsEfiled.ValueMember = "id"
            RecipientsToEfile.DisplayMember = "EntityName1"
            RecipientsToEfile.ValueMember = "id"
            ' Handlers are detached around the rebinding so setting DataSource and SelectedIndex =
            ' -1 does not call LabChange or open an EfileReport.
            RecipientsToEfile.DataSource = Vm.GetPayersToExport(0)
            RecipientsEfiled.DataSource = Vm.GetPayersToExport(1)
            RecipientsToEfile.SelectedIndex = -1
            RecipientsEfiled.SelectedIndex = -1

            AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
            AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        Else
            If MultiplePayer.Checked Then
                MsgBox("You have selected the Multiple " & _strFilers & " option to e-file. This will automatically e-file all available " _
                       & _strPayees & " for the " & _strFilers & " selected." & vbCrLf _
                       & vbCrLf & "If you do not want to e-file available " & _strPayees &
                       ", please use the Single " & _strFiler & " option.", MsgBoxStyle.OkOnly, "E-filing Multiple " & _strFilers & " Notice")
            End If
            cboForm.Enabled = True
            labSelectToEfile.Text = Selected & _strFilers & ToEfile
            labSelectEfiled.Text = _strFilers & Efiled
            cboPayer.Items.Clear()
            'resets data in cboPayer
            cboForm.SelectedIndex = -1
            cboSort.SelectedIndex = -1

            Dim q As Integer = 2

            LabChange(q)
        End If
    End Sub

#Region "Updated cbo and disply lists"

    ''' <summary>
    ''' Reloads data for the newly picked form type: filer rows straight into both lists in multiple
    ''' mode, or into the payer combo in single mode. A 1095-B choice shows the host's availability
    ''' message instead of loading anything.
    ''' </summary>
    Private Sub cboForm_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboForm.SelectedValueChanged
        If MultiplePayer.Checked Then
            If cboForm.SelectedItem IsNot Nothing Then
                ' SelectedItem is an Object, so <> here is a late-bound string comparison against
                ' the form name.
                If cboForm.SelectedItem <> "1095-B" Then
                    RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                    RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged

                    RecipientsEfiled.DisplayMember = "EntityName1"
                    RecipientsEfiled.ValueMember = "id"
                    RecipientsToEfile.DisplayMember = "EntityName1"
                    RecipientsToEfile.ValueMember = "id"
                    ' 0 fills the to-send list and 1 the already-sent list with filers holding
                    ' forms of this type.
                    RecipientsToEfile.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 0)
                    RecipientsEfiled.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 1)
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1

                    AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                    AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                Else
                    If cboForm.SelectedItem = "1095-B" Then
                        MsgBox(_currMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")

                    End If
                End If
            End If
        End If
        If SinglePayer.Checked Then
            If cboForm.SelectedItem IsNot Nothing Then
                If cboForm.SelectedItem <> "1095-B" Then
                    ' 2 returns the filer list for the payer combo; binding it raises
                    ' cboPayer_SelectedValueChanged, which loads that payer's recipients.
                    Dim FilerDatatable As DataTable = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 2)
                    cboPayer.DisplayMember = "EntityName1"
                    cboPayer.ValueMember = "Id"
                    cboPayer.DataSource = FilerDatatable
                    If FilerDatatable.Rows.Count = 0 Then
                        RecipientsToEfile.DataSource = Nothing
                        RecipientsEfiled.DataSource = Nothing
                        cboPayer.Text = ""
                    End If
                Else
                    If cboForm.SelectedItem = "1095-B" Then
                        MsgBox(_currMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")

                    End If
                End If

            End If
        End If
        Dim lbl As Integer = 2

        LabChange(lbl)
    End Sub

    ''' <summary>
    ''' Loads the chosen payer's recipients into both lists, keyed by "fid" and sorted by "TIN". In
    ''' e-file mode a form type must be chosen; export mode needs none.
    ''' </summary>
    Private Sub cboPayer_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedValueChanged

        If SinglePayer.Checked Then
            Dim id As Integer
            If cboForm.SelectedItem IsNot Nothing Then
                ' An empty payer combo just blanks its text; the recipient lists keep whatever
                ' they last held.
                If cboPayer.Items.Count > 0 Then
                    ' ValueMember is set before DataSource (Mono raises no event when ValueMember
                    ' changes). A SelectedValue that is still the row object does not parse as an
                    ' id, so nothing loads for it.
                    If Integer.TryParse(cboPayer.SelectedValue.ToString, id) Then
                        RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged

                        RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                        RecipientsToEfile.ValueMember = "fid"
                        ' The first argument picks the list (0 to send, 1 already sent), then the
                        ' payer Id and the sort key follow.
                        RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString, "TIN")
                        RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                        RecipientsEfiled.ValueMember = "fid"
                        RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString, "TIN")
                        RecipientsToEfile.SelectedIndex = -1
                        RecipientsEfiled.SelectedIndex = -1

                        AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged

                    End If
                Else
                    cboPayer.Text = ""
                End If

            Else

                If Me.Text.Contains("Export") Then
                    If cboPayer.Items.Count > 0 Then
                        If Integer.TryParse(cboPayer.SelectedValue.ToString, id) Then

                            RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                            RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged

                            RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                            RecipientsToEfile.ValueMember = "fid"
                            RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString, "TIN")
                            RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                            RecipientsEfiled.ValueMember = "fid"
                            RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString, "TIN")
                            RecipientsToEfile.SelectedIndex = -1
                            RecipientsEfiled.SelectedIndex = -1

                            AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                            AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                        End If
                    Else
                        cboPayer.Text = ""
                    End If
                End If
            End If
        End If
        Dim b As Integer = 2
        LabChange(b)
    End Sub
#End Region

    ''' <summary>
    ''' Clears the other list's selection with its handler detached, so clearing does not bounce
    ''' back into LabChange or open a report.
    ''' </summary>
    Public Sub ResetEfiled()
        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        RecipientsEfiled.SelectedIndex = -1
        AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
    End Sub

    Public Sub ResetToEfile()
        RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
        RecipientsToEfile.SelectedIndex = -1
        AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Checks the connection and form choice, loads the selected rows into Vm, disables the host
    ''' and all its windows, then opens EfileProgress. Export uses recipient "fid" keys for one
    ''' payer, or payer "Id" keys for many. E-file gathers tax data per recipient or per filer, plus
    ''' 1094-C data when the form is 1095-C.
    ''' </summary>
    Private Sub btnEfile_Click(sender As Object, e As EventArgs) Handles btnEfile.Click

        ' The connection test runs only when the host asks for it, and a failure stops before any
        ' data is touched.
        If _currMdiHostVm.WillCheckInternetConnection AndAlso Not _currMdiHostVm.IsInternetConnected() Then
            MsgBox("Unable to connect to the Internet." + vbCrLf + "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
            Exit Sub
        End If

        ' Only e-file mode needs a form type; export continues with no selection.
        If cboForm.SelectedItem Is Nothing AndAlso Not Me.Text.Contains("Export") Then
            MsgBox("Please select a tax form type.", MsgBoxStyle.Exclamation, "Efile My Forms")
            Exit Sub
        End If
        Vm.ResetDataTable(CStr(cboForm.SelectedItem))
        ' The shared URL and partner site are copied on each click, so changes made after the form
        ' opened still reach the progress window.
        Vm.BaseUrl = BaseUrl
        Vm.PartnerSite = PartnerSite
        Dim form As New EfileProgress(Vm, Me)
        btnEfile.Enabled = False

        If Me.Text.Contains("Export") Then
            If SinglePayer.Checked Then
                ' A new TableList is made for each run so rows from an earlier run are not sent
                ' again.
                Vm.TableList = New List(Of DataTable)
                Dim i As Integer

                ' cboPayer.SelectedValue is dereferenced without a check, so single export assumes
                ' a payer is bound and selected.
                Dim OldPayer As String = cboPayer.SelectedValue.ToString
                Vm.Oldpayer = OldPayer
                For i = 0 To RecipientsToEfile.SelectedItems.Count - 1
                    Vm.CollectRecipientsToExport(DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("fid").ToString)
                Next
                ' The fixed key "Payers_Recipients" stands in for a form type in export runs;
                ' RecipientsEfiled_SelectedIndexChanged uses the same key for its report.
                Vm.SelectedItem = "Payers_Recipients"
                Vm.SelectedValue = cboPayer.SelectedValue.ToString
                SetOtherFormsEnable(False)
                If form Is Nothing Then
                    form = New EfileProgress(Vm, Me)
                Else
                    form.Close()
                    form = New EfileProgress(Vm, Me)
                End If

                form.Show()
            ElseIf MultiplePayer.Checked Then
                Vm.TableList = New List(Of DataTable)
                For i As Integer = 0 To RecipientsToEfile.SelectedItems.Count - 1
                    Vm.CollectRecipientsOfPayerToExport(DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("Id").ToString)
                Next
                Vm.SelectedItem = "Payers_Recipients"
                Vm.SelectedValue = String.Empty
                SetOtherFormsEnable(False)
                If form Is Nothing Then
                    form = New EfileProgress(Vm, Me)
                Else
                    form.Close()
                    form = New EfileProgress(Vm, Me)
                End If

                form.Show()
            End If
        Else
            ' Both table lists and the shared 1095-C/1094-C result lists are recreated, so results
            ' from an earlier run do not carry over.
            Vm.TableList = New List(Of DataTable)
            Vm.TableListFor94C = New List(Of DataTable)
            EfileFormsVm.Result1095C = New List(Of Object)
            EfileFormsVm.Result1094C = New List(Of Object)
            If cboForm.SelectedItem.ToString = "1095-C" Then

                Vm.Is1095C = True
            Else
                Vm.Is1095C = False
            End If

            If SinglePayer.Checked Then
                Dim OldPayer As String = cboPayer.SelectedValue.ToString
                Vm.Oldpayer = OldPayer
                Dim i As Integer
                If cboForm.SelectedItem.ToString = "1095-C" Then
                    ' 1094-C data for the payer is gathered first into TableListFor94C; the flag
                    ' below depends on whether any of those tables has rows.
                    Vm.Get1094CByFiler("1094-C", cboPayer.SelectedValue.ToString, 0)
                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    Dim flag As Boolean = False
                    ' Example: if two 1094-C tables come back with 0 and 3 rows, the flag is set,
                    ' the notice is shown and 1094-C data is prepared after the 1095-C data.
                    For Each b In Vm.TableListFor94C
                        If b.Rows.Count > 0 Then
                            flag = True
                        End If
                    Next
                    If flag = True Then
                        MsgBox("A 1094-C will be automatically created and associated to the 1095-Cs for " &
                "each payer e-filed.  You will be prompted to complete the 1094-C on the " &
                    "next screen and it must be submitted to finish the e-file process. ",
                    MsgBoxStyle.OkOnly, "Important Filing Notice")
                    End If

                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                    If flag = True Then
                        Vm.PrepareTaxData("1094-C")

                    End If

                Else

                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                End If
                Vm.SelectedItem = cboForm.SelectedItem.ToString
                Vm.SelectedValue = cboPayer.SelectedValue.ToString
            End If

            If MultiplePayer.Checked Then
                If cboForm.SelectedItem.ToString = "1095-C" Then
                    Dim i As Integer

                    ' First pass gathers 1094-C data for each selected filer, keyed by its "Id"
                    ' column.
                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1

                        'Get payer, i.e. recipientsToFile of filerlist
                        Vm.Get1094CByFiler("1094-C", DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("Id").ToString, 0)
                    Next

                    ' Second pass gathers each selected filer's 1095-C records. DataTable column
                    ' lookup ignores case when only one column matches, so "id" here reaches the
                    ' same column as "Id" above.
                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1

                        'Get employee
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("id").ToString, 0)
                    Next
                    Dim flag As Boolean = False
                    For Each b In Vm.TableListFor94C
                        If b.Rows.Count > 0 Then
                            flag = True
                        End If
                    Next
                    If flag = True Then
                        MsgBox("A 1094-C will be automatically created and associated to the 1095-Cs for " &
               "each payer e-filed.  You will be prompted to complete the 1094-C on the " &
                    "next screen and it must be submitted to finish the e-file process. ",
                    MsgBoxStyle.OkOnly, "Important Filing Notice")

                    End If

                    'Prepare tax data for each selected Payer.
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                    Vm.PrepareTaxData("1094-C")
                Else

                    For i As Integer = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("Id").ToString, 0)
                    Next
                    'Prepare tax data for each selected Payer.
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                End If

                Vm.SelectedItem = cboForm.SelectedItem.ToString
                ' In multiple mode the payer combo is usually unbound, so an empty value stands
                ' in.
                If cboPayer.SelectedValue IsNot Nothing Then
                    Vm.SelectedValue = cboPayer.SelectedValue.ToString
                Else
                    Vm.SelectedValue = String.Empty
                End If

            End If
            ' Disabling the host and every MDI child, this form included, stops other input while
            ' the progress window runs; this code never turns them back on.
            SetOtherFormsEnable(False)
            If form Is Nothing Then
                form = New EfileProgress(Vm, Me)
            Else
                form.Close()
                form = New EfileProgress(Vm, Me)
            End If

            form.Show()

        End If
        Dim lbl As Integer = 2
        LabChange(lbl)
    End Sub

    ''' <summary>
    ''' Attached only through AddHandler, so the many detach and attach pairs in this class control
    ''' when it runs.
    ''' </summary>
    Friend Sub RecipientsToEfile_SelectedIndexChanged(sender As Object, e As EventArgs)

        'Use LabChange as handler. This handler need clean the selctindex of the other list
        LabChange(0)
    End Sub
    ' isEfiled: to e-file list is 0, e-filed list is 1, others (initial) is 2


    Friend Sub LabChange(ByRef isEfiled As Integer)
        ' A change in the already-sent list clears the to-send selection and the reverse, so only
        ' one list holds a selection at a time; 2 clears neither.
        If isEfiled = 1 Then

            ResetToEfile()
        ElseIf isEfiled = 0 Then

            ResetEfiled()
        End If
        'handle RecipientsToEfile list first
        If RecipientsToEfile.SelectedItems.Count > 0 Then

            btnSelectNoEfile.Text = "Deselect All"
            labRecipentOrPayers.Text = IIf(MultiplePayer.Checked, _strFilers & " selected.", _strPayees & " selected.").ToString

            labEfile.Text = RecipientsToEfile.SelectedItems.Count.ToString
            labRecipentOrPayers.Text = labEfile.Text + "  " + labRecipentOrPayers.Text

            btnEfile.Enabled = True
        Else

            btnSelectNoEfile.Text = "Select All"
            labRecipentOrPayers.Text = IIf(MultiplePayer.Checked, _strFilers, _strPayees).ToString
            labEfile.Text = RecipientsToEfile.Items.Count.ToString
            labRecipentOrPayers.Text = labEfile.Text + "  " + labRecipentOrPayers.Text
            btnEfile.Enabled = False
        End If
        'handle RecipientsEfiled list
        If RecipientsEfiled.SelectedItems.Count > 0 Then
            labEfiled.Text = RecipientsEfiled.SelectedItems.Count.ToString
            btnSelectEfiled.Text = "Deselect All"
            labRecipentsOrPayers.Text = IIf(MultiplePayer.Checked, _strFiler & "(s) selected.", _strPayee & "(s) selected.").ToString
            labRecipentsOrPayers.Text = labEfiled.Text + "  " + labRecipentsOrPayers.Text
            btnReset.Enabled = True
        Else
            labEfiled.Text = RecipientsEfiled.Items.Count.ToString
            btnSelectEfiled.Text = "Select All"
            labRecipentsOrPayers.Text = IIf(MultiplePayer.Checked, _strFilers, _strPayees).ToString
            labRecipentsOrPayers.Text = labEfiled.Text + "  " + labRecipentsOrPayers.Text
            btnReset.Enabled = False
        End If
        'Close the window when the session has expired
        If Vm.SessionExpired Then Me.Close()
    End Sub

    ''' <summary>
    ''' In multiple mode, selecting an already-sent filer opens a modal report for the current form
    ''' type, or for "Payers_Recipients" in export mode.
    ''' </summary>
    Friend Sub RecipientsEfiled_SelectedIndexChanged(sender As Object, e As EventArgs)
        LabChange(1)
        If MultiplePayer.Checked And RecipientsEfiled.SelectedItems.Count > 0 Then
            If Not Me.Text.Contains("Export") Then
                Dim a As New EfileReport(cboForm.SelectedItem.ToString)
                a.ShowDialog()
                a.Dispose()
            Else
                Dim a As New EfileReport("Payers_Recipients") With {.Text = "Exported Payers/Recipients"}
                a.ShowDialog()
                a.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Works from the last index to the first; each deselect raises SelectedIndexChanged, so
    ''' LabChange runs once per item.
    ''' </summary>
    Private Sub ResetNoEfile()
        For i As Integer = 0 To RecipientsToEfile.Items.Count - 1 Step 1
            RecipientsToEfile.SetSelected(RecipientsToEfile.Items.Count - 1 - i, False)
        Next
    End Sub

    ''' <summary>
    ''' Toggles: any selection means deselect all, otherwise every item is selected from last to
    ''' first. Each step raises LabChange(0), which also clears the already-sent selection.
    ''' </summary>
    Private Sub btnSelectNoEfile_Click(sender As Object, e As EventArgs) Handles btnSelectNoEfile.Click
        If RecipientsToEfile.SelectedItems.Count > 0 Then
            'deselect all
            ResetNoEfile()
        Else
            'select all

            Dim UbB As Integer = RecipientsToEfile.Items.Count() - 1
            For i As Integer = 0 To UbB Step 1
                RecipientsToEfile.SetSelected(UbB - i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The handler is detached during the loop and reattached just before the last change, at index
    ''' 0. LabChange and any EfileReport then run once, after the whole list has changed, not once
    ''' per item.
    ''' </summary>
    Private Sub btnSelectEfiled_Click(sender As Object, e As EventArgs) Handles btnSelectEfiled.Click
        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        If RecipientsEfiled.SelectedItems.Count > 0 Then
            Dim UbA As Integer = RecipientsEfiled.Items.Count() - 1
            For i As Integer = 0 To RecipientsEfiled.Items.Count - 1 Step 1
                If i = UbA Then
                    AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                End If
                RecipientsEfiled.SetSelected(UbA - i, False)
            Next

        Else
            Dim UbB As Integer = RecipientsEfiled.Items.Count() - 1
            For iA As Integer = 0 To RecipientsEfiled.Items.Count - 1 Step 1
                If iA = UbB Then
                    AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                End If
                RecipientsEfiled.SetSelected(UbB - iA, True)

            Next
        End If

    End Sub

    ''' <summary>
    ''' After a confirmation, moves the selected items back to the not-yet-sent state and rebinds
    ''' both lists. Export resets through ResetExport, e-file through Reset with the form type and
    ''' payer.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click

        If Me.Text.Contains("Export") Then
            Dim MsgResult As Object = MsgBox("Are you sure you want to reset the SELECTED " & _strFiler & "(s)?" & vbCrLf & vbCrLf _
                                             & "Note: Do not reset " & _strFilers & " already exported or duplicate records may occur.", MsgBoxStyle.YesNo, "Export Payers")
            ' MsgBox returns a MsgBoxResult boxed as Object; the comparison with vbYes is
            ' late-bound.
            If MsgResult = vbYes Then
                If SinglePayer.Checked Then
                    Dim i As Integer
                    Vm.TableList = New List(Of DataTable)
                    ' Single mode gathers the selected rows from both lists, so a reset covers
                    ' recipients in either list.
                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetRecipientToExport(DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    For i = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetRecipientToExport(DirectCast(RecipientsEfiled.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    Vm.ResetExport(Vm.TableList)

                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString, "TIN")

                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString, "TIN")
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                    ' When no recipient of this payer stays in the exported list, the payer's own
                    ' export record is reset as well.
                    If RecipientsEfiled.Items.Count = 0 Then
                        Vm.GetSinglePayerToExport(cboPayer.SelectedValue.ToString, 1)
                        Vm.ResetExport(Vm.TableList)
                    End If
                End If
                If MultiplePayer.Checked Then
                    Vm.TableList = New List(Of DataTable)
                    For i As Integer = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        ' Multiple mode resets each selected exported payer together with all its
                        ' recipients, both gathered into one TableList before a single ResetExport
                        ' call.
                        Vm.GetRecipientsOfPayersToExport(DirectCast(RecipientsEfiled.SelectedItems(i), DataRowView).Row("Id").ToString, 1)
                        Vm.GetSinglePayerToExport(DirectCast(RecipientsEfiled.SelectedItems(i), DataRowView).Row("Id").ToString, 1)
                    Next
                    Vm.ResetExport(Vm.TableList)
                    'changes datasources
                    RecipientsEfiled.DisplayMember = "EntityName1"
                    RecipientsEfiled.ValueMember = "id"
                    RecipientsToEfile.DisplayMember = "EntityName1"
                    RecipientsToEfile.ValueMember = "id"
                    RecipientsToEfile.DataSource = Vm.GetPayersToExport(0)
                    RecipientsEfiled.DataSource = Vm.GetPayersToExport(1)
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                End If
            End If
        Else
            Dim MsgResult As Object = MsgBox("Are you sure you want to reset the SELECTED " & _strFiler & "(s)?" & vbCrLf & vbCrLf _
                                                        & "Note: Do not reset " & _strFilers & " already" + " e-filed or duplicate filings may occur.", MsgBoxStyle.YesNo, "E-file My Forms")
            If MsgResult = vbYes Then
                If SinglePayer.Checked Then
                    Dim i As Integer
                    Vm.TableList = New List(Of DataTable)
                    For i = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, DirectCast(RecipientsToEfile.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    For i = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, DirectCast(RecipientsEfiled.SelectedItems(i), DataRowView).Row("fid").ToString)
                    Next
                    Vm.Reset(Vm.TableList, cboForm.SelectedItem.ToString, cboPayer.SelectedValue.ToString)

                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString, "TIN")
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString, "TIN")
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                End If
                If MultiplePayer.Checked Then
                    Vm.TableList = New List(Of DataTable)
                    For i As Integer = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, DirectCast(RecipientsEfiled.SelectedItems(i), DataRowView).Row("Id").ToString, 1)
                    Next
                    ' String.Empty in place of a payer Id tells Reset that the tables span several
                    ' filers.
                    Vm.Reset(Vm.TableList, cboForm.SelectedItem.ToString, String.Empty)
                    ' The form type is checked only here; the calls above already dereference it,
                    ' so a reset in e-file mode assumes a form type is chosen.
                    If cboForm.SelectedItem IsNot Nothing Then
                        RecipientsEfiled.DisplayMember = "EntityName1"
                        RecipientsEfiled.ValueMember = "id"
                        RecipientsToEfile.DisplayMember = "EntityName1"
                        RecipientsToEfile.ValueMember = "id"
                        RecipientsToEfile.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 0)
                        RecipientsEfiled.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 1)
                        RecipientsToEfile.SelectedIndex = -1
                        RecipientsEfiled.SelectedIndex = -1
                    End If
                End If
            End If
        End If
        Dim lbl As Integer = 2
        LabChange(lbl)
    End Sub

    ''' <summary>
    ''' Re-sorts the single-payer lists by the chosen sort key in e-file mode. Export always sorts
    ''' by "TIN", whatever is chosen.
    ''' </summary>
    Private Sub cboSort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSort.SelectedIndexChanged

        If SinglePayer.Checked Then
            If Not Me.Text.Contains("Export") Then
                ' An empty payer text means nothing is bound, so there is nothing to re-sort.
                If Not String.IsNullOrEmpty(cboPayer.Text.ToString()) Then
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"

                    RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString, cboSort.SelectedItem.ToString)
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"

                    RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString, cboSort.SelectedItem.ToString)
                End If
            Else
                If Not String.IsNullOrEmpty(cboPayer.Text.ToString()) Then
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"

                    RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString, "TIN")
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"

                    RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString, "TIN")
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Companion windows are owned by this form, so they close with it.
    ''' </summary>
    Private Sub EfileForms_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        NewEfile.Close()
        EfileOnScreen.Close()
    End Sub

    ''' <summary>
    ''' Chooses the ACA, Law Liability XL or Tfp help file and opens the host's e-file topic from
    ''' the application folder.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Dim tmp As String
        If TryCast(_currMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.IsACA Then
            tmp = _currMdiHostVm.HelpFileAca
        Else
            If TryCast(_currMdiHostVm, BaseVm).SoftwareVersion = ApplicationPermissionEnum.IsLawLiabilityXL Then
                tmp = _currMdiHostVm.Helpfile
            Else
                tmp = _currMdiHostVm.HelpfileTfp
            End If
        End If
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath + "\" + tmp, HelpNavigator.Topic, TryCast(_currMdiHostVm, BaseVm).EfileHelpTopic)
    End Sub

    ''' <summary>
    ''' Shared with EfileProgress, which gets this form as its owner.
    ''' </summary>
    Public Sub SetOtherFormsEnable(status As Boolean)

        For Each fm As Form In _host.MdiChildren
            fm.Enabled = status
        Next
        _host.Enabled = status
    End Sub
#Region "Export completed message"
    ''' <summary>
    ''' Counts for the completion notice. Single mode reports 1 payer and the number of tables in
    ''' TableList; multiple mode reports the items in the exported list and the total rows of all
    ''' tables. Example: tables of 4 and 2 rows give 6 recipients.
    ''' </summary>
    Public Sub ExportedMessage()
        Dim ibc As Integer = 0
        Dim ib1 As Integer = 0
        If (SinglePayer.Checked) Then
            ib1 = 1
            ibc = Vm.TableList.Count

        ElseIf (MultiplePayer.Checked) Then
            ib1 = RecipientsEfiled.Items.Count
            For Each dtAny As DataTable In Vm.TableList
                ibc += dtAny.Rows.Count
            Next
        End If
        ' The notice is skipped when the status is the string "False"; after showing it, the view
        ' model is told it was shown.
        If Vm.EfileStatus <> "False" Then
            MsgBox("The following payers & recipients have been exported to the e-file site:" _
                         & vbCrLf & vbCrLf & ib1 & " Payers" & vbCrLf & ibc & " Recipients" & vbCrLf, MsgBoxStyle.OkOnly, "Export Complete")

            Vm.UpdateOptionToEfile("Showed")
        End If
    End Sub
#End Region

    Private Sub cboForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboForm.SelectedIndexChanged

    End Sub
#Region "Refresh token at every 12 mins"
    ''' <summary>
    ''' Failures are shown to the user rather than thrown, so the timer keeps ticking after a failed
    ''' refresh.
    ''' </summary>
    Private Sub RequestNewToken()
        Try
            WebApiCall.RefreshToken(New WebApiCall.TokenRequestBody(), BaseUrl, PartnerSite)

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The refresh work is attached separately in InitialTokenRefresh through timer_Elapsed.
    ''' </summary>
    Private Sub TokenTimer_Tick(sender As Object, e As EventArgs) Handles TokenTimer.Tick

    End Sub

    ''' <summary>
    ''' Stopping both timers here keeps them from ticking while the form closes.
    ''' </summary>
    Private Sub EfileForms_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TokenTimer.Enabled = False
        TimeLeft.Enabled = False
    End Sub

    ''' <summary>
    ''' 720000 ms is 12 minutes, matching the 720-second countdown shown by TimeLeft.
    ''' </summary>
    Private Sub InitialTokenRefresh()
        Count = 0
        TimeElapse = 720
        TimeLeft.Enabled = True
        TokenTimer.Interval = 720000
        TokenTimer.Enabled = True
        ' Attached at run time alongside the designer handler. Load runs once per form, so this
        ' adds a single handler.
        AddHandler TokenTimer.Tick, AddressOf timer_Elapsed

    End Sub

    ''' <summary>
    ''' Ticks 1 to 19 each request a token and bump Count. The 20th tick, about 240 minutes after
    ''' load, stops both timers and closes the form. Exceptions from either path are swallowed.
    ''' </summary>
    Private Sub timer_Elapsed(source As Object, e As EventArgs)
        Try
            If Count < 19 Then
                RequestNewToken()

                Count += 1
                lbRefreshToken.Text = "Refresh . . . # " + Count.ToString
            Else
                TimeLeft.Enabled = False
                TokenTimer.Enabled = False

                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Number of token refreshes made since InitialTokenRefresh reset it to 0.
    ''' </summary>
    Public Property Count As Integer
    Private Sub lbRefreshToken_Click(sender As Object, e As EventArgs) Handles lbRefreshToken.Click

    End Sub
    ''' <summary>
    ''' Seconds left in the countdown to the next refresh, started at 720 by InitialTokenRefresh.
    ''' </summary>
    Public Property TimeElapse As Integer
    ''' <summary>
    ''' Treats each tick as one second and shows mm:ss. Example: 719 shows "11:59". When it reaches
    ''' 0 it restarts at 720 without waiting for the token timer.
    ''' </summary>
    Private Sub TimeLeft_Tick(sender As Object, e As EventArgs) Handles TimeLeft.Tick
        If TimeElapse > 0 Then
            TimeElapse -= 1
            Dim t = TimeSpan.FromSeconds(TimeElapse)
            lbTimeElapse.Text = "Remain ... " + t.Minutes.ToString.PadLeft(2, "0"c) + ":" + t.Seconds.ToString.PadLeft(2, "0"c)
        Else
            TimeElapse = 720
        End If

    End Sub

#End Region


    Private Sub cboPayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedIndexChanged

    End Sub
End Class
