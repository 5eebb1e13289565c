' Sets up a record-selection window for a single IRS form type. The main constructor stores the
' host view model, builds the designer controls, creates a DataListVm for the chosen type, and
' then places only the matching editor user control on one tab page. The window title and labels
' change in a fixed order: the ACA wording is applied first, and some form cases then replace the
' title with a no-E-File notice. Toolbar buttons and search are set according to three groups of
' form types. A second constructor runs all of this first and then records a filer id.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Since this field is ReadOnly, it can only be assigned inside a constructor. The filer-id
    ''' overload gets it through the chained call.
    ''' </summary>
    Private ReadOnly _vm As DataListVm

    ''' <summary>
    ''' Holds six form types: the transmittal and summary forms plus 1095-C. ReadOnly fixes only the
    ''' list reference, so the list's contents can still be changed.
    ''' </summary>
    Private ReadOnly _listOfSpecialIrsForms As New List(Of IrsFormType) From {
        IrsFormType.IrsForm1095C,
        IrsFormType.IrsForm1094B,
        IrsFormType.IrsForm1094C,
        IrsFormType.IrsForm1096,
        IrsFormType.IrsFormW3,
        IrsFormType.IrsFormW3C}

    Public Sub New(ByVal mdiHostVm As MdiHostVm, ByVal formType As IrsFormType)
        ' This is assigned before anything else, so the title check further down and all later
        ' steps can read the host view model.
        CurrentMdiHostVm = mdiHostVm
        ' This call is required by the designer.
        InitializeComponent()
        ' With AutoGenerateColumns turned off, binding a data source to either grid does not add a
        ' column for each property. Only columns that were defined explicitly are shown.
        dgvRecipFormsNotReadyForFiling.AutoGenerateColumns = False
        dgvRecipFormsReadyForFiling.AutoGenerateColumns = False

        ' Add any initialization after the InitializeComponent() call.
        _vm = New DataListVm(mdiHostVm, formType)
        ' This is recorded after the view model is created, so both are set before the per-type
        ' control setup runs.
        SelectedIrsForm = formType

        ' This compares the host's software title with one exact string, so any other title keeps
        ' the default labels. Any Me.Text that a form case assigns below replaces the title set
        ' here.
        If CurrentMdiHostVm.TaxSoftware = "2020 ACA Software by LanraNix" Then

            lbReadyToFile.Text = "Employees (forms ready to file)"
            lblEmployees.Text = "Employees (forms not ready to file)"
            gbxRecipients.Text = "Employees"
            Me.Text = "Company and Employee Selection"

        End If

        ' The page is emptied so that each Case adds back exactly one editor control. A form type
        ' that matches no Case leaves the page empty.
        tabIrsForm1099misc.Controls.Clear()

        Select Case formType
            Case IrsFormType.IrsForm1099Misc
                tabIrsForm1099misc.Controls.Add(IrsForm1099MiscUc1)
                IrsForm1099MiscUc1.CurrentMdiHostVM = mdiHostVm
                ' VB is case-insensitive, so top sets Top. Adding a control does not move it, so
                ' this pins it to the page's top edge whatever its designer position was.
                IrsForm1099MiscUc1.top = 0
            Case IrsFormType.IrsForm1099Nec
                tabIrsForm1099misc.Controls.Add(IrsForm1099NecUc1)
                IrsForm1099NecUc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099NecUc1.top = 0
            Case IrsFormType.IrsFormW2
                tabIrsForm1099misc.Controls.Add(UcIrsFormW2)
                UcIrsFormW2.CurrentMdiHostVm = mdiHostVm
                UcIrsFormW2.top = 0
            Case IrsFormType.IrsFormW2C
                tabIrsForm1099misc.Controls.Add(IrsFormW2Cuc1)
                IrsFormW2Cuc1.CurrentMdiHostVM = mdiHostVm
                ' This runs after the ACA title block, so it always wins. For example, W-2C shown
                ' under the ACA title ends up with this notice as its window title.
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsFormW2Cuc1.top = 0
            Case IrsFormType.IrsForm1098
                tabIrsForm1099misc.Controls.Add(IrsForm1098Uc1)
                IrsForm1098Uc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1098Uc1.top = 0
            Case IrsFormType.IrsForm1098E
                tabIrsForm1099misc.Controls.Add(IrsForm1098Euc1)
                IrsForm1098Euc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1098Euc1.top = 0
            Case IrsFormType.IrsForm1098T
                tabIrsForm1099misc.Controls.Add(IrsForm1098Tuc1)
                IrsForm1098Tuc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1098Tuc1.top = 0
            Case IrsFormType.IrsForm1099A
                tabIrsForm1099misc.Controls.Add(IrsForm1099Auc1)
                IrsForm1099Auc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099Auc1.top = 0
            Case IrsFormType.IrsForm1099B
                tabIrsForm1099misc.Controls.Add(IrsForm1099Buc1)
                IrsForm1099Buc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099Buc1.top = 0
            Case IrsFormType.IrsForm1099C
                tabIrsForm1099misc.Controls.Add(IrsForm1099Cuc1)
                IrsForm1099Cuc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099Cuc1.top = 0
            Case IrsFormType.IrsForm1099Cap
                tabIrsForm1099misc.Controls.Add(IrsForm1099CapUc1)
                IrsForm1099CapUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099CapUc1.top = 0
            Case IrsFormType.IrsForm1099Div
                tabIrsForm1099misc.Controls.Add(IrsForm1099DivUc1)
                IrsForm1099DivUc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099DivUc1.top = 0
            Case IrsFormType.IrsForm1099G
                tabIrsForm1099misc.Controls.Add(IrsForm1099Guc1)
                IrsForm1099Guc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099Guc1.top = 0
            Case IrsFormType.IrsForm1099Int
                tabIrsForm1099misc.Controls.Add(IrsForm1099IntUc1)
                IrsForm1099IntUc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099IntUc1.top = 0
            Case IrsFormType.IrsForm1099Ltc
                tabIrsForm1099misc.Controls.Add(IrsForm1099LtcUc1)
                IrsForm1099LtcUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099LtcUc1.top = 0
            Case IrsFormType.IrsForm1099Oid
                tabIrsForm1099misc.Controls.Add(IrsForm1099OidUc1)
                IrsForm1099OidUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099OidUc1.top = 0
            Case IrsFormType.IrsForm1099Patr
                tabIrsForm1099misc.Controls.Add(IrsForm1099PatrUc1)
                IrsForm1099PatrUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099PatrUc1.top = 0
            Case IrsFormType.IrsForm1099Q
                tabIrsForm1099misc.Controls.Add(IrsForm1099Quc1)
                IrsForm1099Quc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099Quc1.top = 0
            Case IrsFormType.IrsForm1099R
                tabIrsForm1099misc.Controls.Add(IrsForm1099Ruc1)
                IrsForm1099Ruc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099Ruc1.top = 0
            Case IrsFormType.IrsForm1099S
                tabIrsForm1099misc.Controls.Add(IrsForm1099Suc1)
                IrsForm1099Suc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1099Suc1.top = 0
            Case IrsFormType.IrsForm1099Sa
                tabIrsForm1099misc.Controls.Add(IrsForm1099SaUc1)
                IrsForm1099SaUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm1099SaUc1.top = 0
            Case IrsFormType.IrsForm3921
                tabIrsForm1099misc.Controls.Add(IrsForm3921Uc1)
                IrsForm3921Uc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm3921Uc1.top = 0
            Case IrsFormType.IrsForm3922
                tabIrsForm1099misc.Controls.Add(IrsForm3922Uc1)
                IrsForm3922Uc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm3922Uc1.top = 0
            Case IrsFormType.IrsForm5498
                tabIrsForm1099misc.Controls.Add(IrsForm5498Uc1)
                IrsForm5498Uc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm5498Uc1.top = 0
            Case IrsFormType.IrsForm5498Esa
                tabIrsForm1099misc.Controls.Add(IrsForm5498EsaUc1)
                IrsForm5498EsaUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm5498EsaUc1.top = 0
            Case IrsFormType.IrsForm5498Sa
                tabIrsForm1099misc.Controls.Add(IrsForm5498SaUc1)
                IrsForm5498SaUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsForm5498SaUc1.top = 0
            Case IrsFormType.IrsFormW2G
                tabIrsForm1099misc.Controls.Add(IrsFormW2GUc1)
                IrsFormW2GUc1.CurrentMdiHostVM = mdiHostVm
                Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                IrsFormW2GUc1.top = 0
            Case IrsFormType.IrsFormW3
                tabIrsForm1099misc.Controls.Add(UcIrsFormW3)
                UcIrsFormW3.CurrentMdiHostVm = mdiHostVm
                ' Only the W-3 case sets its control visible explicitly. Other editors keep
                ' whatever visibility InitializeComponent gave them.
                UcIrsFormW3.Visible = True
                ' Only the W-3 and 1096 cases turn this checkbox on. Nothing in this constructor
                ' hides it, so for every other type it keeps its state from InitializeComponent.
                cbGetEfile.Visible = True
                UcIrsFormW3.top = 0
            Case IrsFormType.IrsFormW3C
                tabIrsForm1099misc.Controls.Add(IrsFormW3Cuc1)
                IrsFormW3Cuc1.CurrentMdiHostVm = mdiHostVm
                IrsFormW3Cuc1.top = 0
            Case IrsFormType.IrsForm1095B
                tabIrsForm1099misc.Controls.Add(IrsForm1095Buc1)
                IrsForm1095Buc1.CurrentMdiHostVM = mdiHostVm
                ' The no-E-File title for 1095-B appears only when the shared software title
                ' contains this marker. Otherwise the title stays as it was after the ACA check.
                If BaseVm.SoftwareTitle.Contains("LaserLink") Then
                    Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                End If

                IrsForm1095Buc1.top = 0
            Case IrsFormType.IrsForm1094C
                tabIrsForm1099misc.Controls.Add(IrsForm1094Cuc1)
                IrsForm1094Cuc1.CurrentMdiHostVM = mdiHostVm
                IrsForm1094Cuc1.top = 0
            Case IrsFormType.IrsForm1095C
                tabIrsForm1099misc.Controls.Add(IrsForm1095Cuc1)
                IrsForm1095Cuc1.CurrentMdiHostVM = mdiHostVm
                ' This applies the same title-marker rule as the 1095-B case.
                If BaseVm.SoftwareTitle.Contains("LaserLink") Then
                    Me.Text = "Payer and Recipient Selection   ---   This software does not support E-File for this form type"
                End If

                IrsForm1095Cuc1.top = 0
            Case IrsFormType.IrsForm1094B
                tabIrsForm1099misc.Controls.Add(IrsForm1094Bvb1)
                IrsForm1094Bvb1.CurrentMdiHostVm = mdiHostVm
                IrsForm1094Bvb1.top = 0

            Case IrsFormType.IrsForm1096
                tabIrsForm1099misc.Controls.Add(IrsForm1096Uc1)
                IrsForm1096Uc1.CurrentMdiHostVm = mdiHostVm
                ' The 1096 case is the only one that shows the filing-method label, and it sets it
                ' alongside the E-File checkbox.
                lbFilingMethod.Visible = True
                cbGetEfile.Visible = True
                IrsForm1096Uc1.top = 0

        End Select

        ' The summary and transmittal forms W-3, W-3C, 1096, 1094-B and 1094-C hide New and Delete
        ' and disable search. 1095-B and 1095-C keep Delete and search but hide New. All other
        ' types get all three; for example, 1099-NEC shows New and Delete and allows search.
        ' Because Or evaluates every operand, each comparison is checked even after one of them
        ' matches.
        If formType = IrsFormType.IrsFormW3 Or
           formType = IrsFormType.IrsForm1096 Or
           formType = IrsFormType.IrsFormW3C Or
           formType = IrsFormType.IrsForm1094C Or
           formType = IrsFormType.IrsForm1094B Then
            cmdDelete.Visible = False
            cmdNew.Visible = False
            txtSearch.Enabled = False
        ElseIf formType = IrsFormType.IrsForm1095B Or
               formType = IrsFormType.IrsForm1095C Then
            cmdDelete.Visible = True
            cmdNew.Visible = False
            txtSearch.Enabled = True
        Else
            cmdDelete.Visible = True
            cmdNew.Visible = True
            txtSearch.Enabled = True
        End If

        ' Flat buttons, a one-pixel item height and Fixed sizing together collapse the tab
        ' headers. The tab control then looks like a plain panel that the code switches. Fixed is
        ' needed because ItemSize only takes effect in that size mode.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed
        ' This is called once all layout and visibility changes are done, as the constructor's
        ' last step.
        MyMsg.FlushMemory()

    End Sub

    ''' <summary>
    ''' In VB the Me.New call has to be the first statement. As a result, the whole main
    ''' constructor, including the view model and control setup, runs before the filer id is stored,
    ''' and nothing in that body can see CurrentFilerId.
    ''' </summary>
    Public Sub New(ByVal mdiHostVm As MdiHostVm, ByVal formType As IrsFormType, ByVal filerId As Integer)
        Me.New(mdiHostVm, formType)
        CurrentFilerId = filerId
    End Sub

End Class
