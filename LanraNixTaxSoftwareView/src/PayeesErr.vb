' Lets the user browse, print and delete import error records grouped by payer and form type.
' Loading the form fills the payer combo box from the view model. Picking a payer refills the
' form-type combo box, and picking a form type fills the error grid and turns Print and Delete on
' or off by whether any rows came back. Delete asks for confirmation, removes the selected errors
' through the view model and then rebuilds the lists. Print hands the current selections to a
' report view model and shows the report in a modal window.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Friend Class PayeesErr
	Inherits System.Windows.Forms.Form
    Private _currMdiHostVm as MdiHostVm
    Private _Vm As ExcelErrorVm
    Private _Viewer As ReportContainerVm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only this constructor creates the view models and keeps the host view model, which Load and
    ''' the handlers read.
    ''' </summary>
    Public Sub New(currentMdiHostVm As MdiHostVm)
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        _Vm = New ExcelErrorVm(currentMdiHostVm)
        _Viewer = New ReportContainerVm
    End Sub

    Private Sub cboCompany_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboPayer.SelectedIndexChanged

        Call TaxFormList() 'Added 2/25/2018

    End Sub

    Private Sub cboList_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboList.SelectedIndexChanged

        Call ErrorList()

    End Sub

    Private Sub cmdClose_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClose.Click

        Close()

    End Sub

    Private Sub cmdDelete_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDelete.Click

        ' Both combo boxes must show a value, since the delete call takes the selected payer and
        ' form type.
        If cboPayer.Text <> "" AndAlso cboList.Text <> "" Then
            Dim strValue As String
            If Me.Text.Contains("E-File Export Template Errors List") Then
                strValue = "Are you sure to delete this E-File Export Template Errors List?"
            Else
                strValue = "Are you sure to delete this recipient/payee's Error List?"
            End If
            Select Case MsgBox(strValue, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Import Data Error List")

                Case MsgBoxResult.Yes

                    _Vm.DeleteErrors(Me.cboPayer.SelectedValue, Me.cboList.SelectedValue)

                    ' Rebinding the payer list refreshes the error counts after the delete. The
                    ' checks below rebuild the form-type list and the grid directly when nothing
                    ' is left selected.
                    Call CompanyList()

                    If (cboPayer.SelectedIndex = -1) Then
                        TaxFormList()
                    End If

                    If (cboList.SelectedIndex = -1) Then
                        ErrorList()
                    End If
                Case MsgBoxResult.No

            End Select

        End If

    End Sub

    Private Sub cmdPrint_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdPrint.Click

        'This is to avoid an error when there are no record to print.
        If cboPayer.Text <> "" AndAlso cboList.Text <> "" Then

            With _Viewer
                .StrTaxForm = Me.cboList.Text
                .StrReport = "Error"
                ' SelectedValue is read only when the payer list has items. Otherwise StrWhere
                ' keeps whatever it was last set to, because the same viewer model lives as long
                ' as the form.
                If Me.cboPayer.Items.Count > 0 Then
                    .StrWhere = Me.cboPayer.SelectedValue.ToString
                End If
                .StrSort = ""
                ' The report window opens only when LoadReport returns True. The Using block
                ' disposes it once the dialog closes.
                If .LoadReport Then
                    Using f As New ReportContainer
                        f.Form = String.Empty
                        f.Report = "Error"
                        f.Copy = String.Empty
                        f.Text = "Error List"
                        f.ShowDialog()
                    End Using
                End If
            End With

        End If

    End Sub

    Private Sub frmPayeesErr_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        Call CompanyList()

        ' In the General edition the payer prompt is relabelled as Company.
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.General Then lbPayer.Text = "Company:"

        ' With no payer selected there is nothing to print or delete, so both buttons start
        ' disabled.
        If (cboPayer.SelectedIndex = -1) Then
            cmdPrint.Enabled = False
            cmdDelete.Enabled = False
        End If

    End Sub

    Private Sub CompanyList()
        With cboPayer
            ' Value and display members are set before DataSource so the new list binds with Id as
            ' the value and FilerAndErrCount as the shown text.
            .ValueMember = "Id"
            .DisplayMember = "FilerAndErrCount"
            .DataSource = _Vm.GetFilerAndErrCount
        End With
    End Sub

    Private Sub TaxFormList()
        With cboList
            .ValueMember = "FileType"
            .DisplayMember = "FileType"
            ' Form types are filtered by the selected payer's Id.
            .DataSource = _Vm.GetFormTypes(cboPayer.SelectedValue)
        End With
    End Sub

    Private Sub ErrorList()

        dgvErrors.DataSource = _Vm.GetErrorList(cboPayer.SelectedValue, cboList.SelectedValue)

        ' An empty result disables Print and Delete, which matches the guards in their click
        ' handlers.
        If dgvErrors.RowCount > 0 Then
            cmdPrint.Enabled = True
            cmdDelete.Enabled = True
        Else
            cmdPrint.Enabled = False
            cmdDelete.Enabled = False
        End If

    End Sub

End Class
