' A Windows Forms window whose designer-declared controls include a split container, a recipient
' group box with search panel and count labels, payer and e-file combo boxes, recipient grid
' columns, and a tab control. The form also keeps the selected filer, IRS form type, recipient and
' transaction, plus the name and index of the current grid column. Each form instance eagerly
' creates one user control per supported IRS form and keeps it in a public field typed as Object.
Imports LanraNix.TaxSoftware.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visual Basic runs field initializers, including every user control in the region below,
    ''' after the base Form constructor and before InitializeComponent. So all those controls
    ''' already exist when the designer controls are built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, so the component container is
        ' released only then and not during finalization.
        If Disposing Then
            ' The container can be Nothing when the form declared no components, so it is checked
            ' before use.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so that the Form releases its own window and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As Panel
    Friend WithEvents splitcontainerMain As SplitContainer
    Friend WithEvents gbxRecipients As GroupBox
    Friend WithEvents cbGetEfile As ComboBox
    Friend WithEvents pnlRecipientSearch As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlCount1 As Label
    Friend WithEvents RecipientId As DataGridViewTextBoxColumn
    Friend WithEvents colRecipFrmNotReadyTIN As DataGridViewTextBoxColumn
    Friend WithEvents colRecipFrmNotReadyFname As DataGridViewTextBoxColumn
    Friend WithEvents colRecipFrmNotReadyLname As DataGridViewTextBoxColumn
    Friend WithEvents colRecipFrmNotReadyCname As DataGridViewTextBoxColumn
    Friend WithEvents RecipId As DataGridViewTextBoxColumn
    Friend WithEvents pnlCount2 As Label
    Friend WithEvents Id As DataGridViewTextBoxColumn
    Friend WithEvents RecipientTIN As DataGridViewTextBoxColumn
    Friend WithEvents RecipientFirstName As DataGridViewTextBoxColumn
    Friend WithEvents RecipientLastName As DataGridViewTextBoxColumn
    Friend WithEvents RecipientCompanyName As DataGridViewTextBoxColumn
    Friend WithEvents ClientId As DataGridViewTextBoxColumn
    Friend WithEvents cboCompany As ComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tabIrsForm1099misc As TabPage
    Friend WithEvents TaxIdAndEntityName As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields hold the current selection: the host view model, the chosen filer, the IRS form
    ''' type as an IrsFormType value, and the recipient and transaction ids. Integer ids default to
    ''' 0 until they are assigned.
    ''' </summary>
    Private _CurrentMdiHostVm As MdiHostVm
    Private _SelectedFiler As FilerVm
    Private _SelectedIrsForm As IrsFormType
    Private _selectedRecipientId As Integer
    Private _selectedtransId As Integer
    Public CurrentFilerId As Integer

    Public SelectedRecipName As String
    ''' <summary>
    ''' The column fields come in pairs, an index with a matching name, one pair for the top column
    ''' and one for the current column. Code that sets one field of a pair should set the other too.
    ''' </summary>
    Public TopColIndex As Integer
    Public TopColName As String
    Public ColIndex As Integer
    Public ColName As String
    Private Const SelectPayer As String = "Select Payer"

#Region "Temporarily Hold UserControls"

    ''' <summary>
    ''' Each field is typed as Object, so its members are reached only through a cast or late
    ''' binding, and a wrong member name fails at run time rather than at compile time. Every new
    ''' DataList builds all of these controls whether or not they are shown.
    ''' </summary>
    Public UcIrsFormW2 As Object = New IrsFormw2Uc()
    Public UcIrsFormW3 As Object = New IrsFormw3Uc()
    Public IrsForm1098Uc1 As Object = New IrsForm1098Uc()
    Public IrsForm1098Euc1 As Object = New IrsForm1098Euc()
    Public IrsForm1098Tuc1 As Object = New IrsForm1098Tuc()
    Public IrsForm1099Auc1 As Object = New IrsForm1099Auc()
    Public IrsForm1099Buc1 As Object = New IrsForm1099Buc()
    Public IrsForm1099Cuc1 As Object = New IrsForm1099Cuc()
    Public IrsForm1099CapUc1 As Object = New IrsForm1099CapUc()
    Public IrsForm1099DivUc1 As Object = New IrsForm1099DivUc()
    Public IrsForm1099Guc1 As Object = New IrsForm1099GUc()
    Public IrsForm1099IntUc1 As Object = New IrsForm1099IntUc()
    Public IrsForm1099LtcUc1 As Object = New IrsForm1099LtcUc()
    Public IrsForm1099MiscUc1 As Object = New IrsForm1099MiscUc()
    Public IrsForm1099NecUc1 As Object = New IrsForm1099NecUc()
    Public IrsForm1099OidUc1 As Object = New IrsForm1099OidUc()
    Public IrsForm1099PatrUc1 As Object = New IrsForm1099PatrUc()
    Public IrsForm1099Quc1 As Object = New IrsForm1099Quc()
    Public IrsForm1099Ruc1 As Object = New IrsForm1099Ruc()
    Public IrsForm1099Suc1 As Object = New IrsForm1099Suc()
    Public IrsForm1099SaUc1 As Object = New IrsForm1099SaUc()
    Public IrsForm3921Uc1 As Object = New IrsForm3921Uc()
    Public IrsForm3922Uc1 As Object = New IrsForm3922Uc()
    Public IrsForm5498Uc1 As Object = New IrsForm5498Uc()
    Public IrsForm5498EsaUc1 As Object = New IrsForm5498EsaUc()
    Public IrsForm5498SaUc1 As Object = New IrsForm5498SaUc()
    Public IrsFormW2GUc1 As Object = New IrsFormW2GUc()
    Public IrsForm1096Uc1 As Object = New IrsForm1096Uc()

    ''' <summary>
    ''' The controls in this group follow the same pattern as those above: each is created once per
    ''' form and exposed publicly as Object.
    ''' </summary>
    Public IrsFormW2Cuc1 As Object = New IrsFormW2CUc()
    Public IrsFormW3Cuc1 As Object = New IrsFormW3CUc()
    Public IrsForm1095Buc1 As Object = New IrsForm1095Buc()
    Public IrsForm1095Cuc1 As Object = New IrsForm1095Cuc()
    Public IrsForm1094Bvb1 As Object = New IrsForm1094Bvb()
    Public IrsForm1094Cuc1 As Object = New IrsForm1094Cuc()
#End Region
End Class
