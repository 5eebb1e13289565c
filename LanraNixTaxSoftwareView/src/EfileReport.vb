' Lets the user pick a payer and see its e-file or exported recipient records, then print a report
' for that payer. The window title picks the mode: if it contains "Exported", the payer list, the
' grid and the report all use the exported data; otherwise they are filtered by the form type
' given to the constructor. Choosing a payer refills the grid. Printing sets up the shared viewer
' model before opening the report window as a dialog.
Imports LanraNix.TaxSoftware.ViewModel

Public Class EfileReport
    Private _form As String
    Private _VM As New EfileReportVm
    Private _Viewer As New ReportContainerVm

    Public Sub New(formType As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form = formType

        ' Runs after InitializeComponent because it reads the window Text and binds cboPayer.
        CompanyList()

    End Sub

    Private Sub CompanyList()
        If _form = "Payers_Recipients" Then Text = _VM.ExportTitle

        ' Only the "Payers_Recipients" form type can switch the title to export mode here.
        If Text.Contains("Exported") = False Then
            cboPayer.DisplayMember = "EntityName1"
            cboPayer.ValueMember = "Id"
            ' DisplayMember and ValueMember come first so the selection made by binding already
            ' reports the Id column as SelectedValue.
            cboPayer.DataSource = _VM.GetFilterByFormType(_form)
        Else
            cboPayer.DisplayMember = "PName"
            cboPayer.ValueMember = "PId"
            cboPayer.DataSource = _VM.GetExportedPayerList
        End If
    End Sub

    Private Sub EfileList()
        If Text.Contains("Exported") = False Then
            dgvEfile.DataSource = _VM.GetEmployeeEfileByFilter(_form, cboPayer.SelectedValue.ToString)
        Else
            dgvEfile.DataSource = _VM.GetExportedRecipientList(cboPayer.SelectedValue.ToString)
        End If
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If cboPayer.SelectedValue Is Nothing Then Exit Sub

        With _Viewer
            .StrTaxForm = _form
            If Text.Contains("Exported") = False Then
                .StrReport = "Efile"
            Else
                .StrReport = "Export"
            End If
            ' The selected payer key is the report's only filter, with no sort order.
            .StrWhere = cboPayer.SelectedValue.ToString
            .StrSort = ""
            .LoadReport()
        End With

        Dim RC As New ReportContainer
        With RC
            .Form = String.Empty
            If Text.Contains("Exported") = False Then
                .Report = "Efile"
            Else
                .Report = "Export"
            End If
            .Copy = String.Empty        ' set empty to hide rptCopies control
            .ShowDialog()
            ' Runs only after the modal dialog closes.
            .Dispose()
        End With
    End Sub

    Private Sub cboPayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedIndexChanged
        Call EfileList()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub EfileReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
