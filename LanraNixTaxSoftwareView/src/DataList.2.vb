' Declares the form's controls as WithEvents fields and holds the host view model, selected filer
' and selected IRS form type for the form's other code. The property accessors only pass values
' through to their fields, with no validation or change notification.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Friend Class DataList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a different control to
    ''' a field moves those handlers to the new instance.
    ''' </summary>
    Public WithEvents txtCompList As System.Windows.Forms.TextBox
    Public WithEvents lbFilingMethod As System.Windows.Forms.Label
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents dgvRecipFormsNotReadyForFiling As System.Windows.Forms.DataGridView
    Public WithEvents lblEmployees As System.Windows.Forms.Label
    Public WithEvents dgvRecipFormsReadyForFiling As System.Windows.Forms.DataGridView
    Public WithEvents lbReadyToFile As System.Windows.Forms.Label
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Public WithEvents btnResizeDisplaySections As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdCompPrint As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button

    ''' <summary>
    ''' Private, so only code inside this class can swap the host view model.
    ''' </summary>
    Private Property CurrentMdiHostVm As MdiHostVm
        Get
            Return Me._CurrentMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            Me._CurrentMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a new filer raises no event, so nothing shown on the form refreshes on its own.
    ''' </summary>
    Public Property SelectedFiler As FilerVm
        Get
            Return Me._SelectedFiler
        End Get
        Set(value As FilerVm)
            Me._SelectedFiler = value
        End Set
    End Property

    Public Property SelectedIrsForm As IrsFormType
        Get
            Return Me._SelectedIrsForm
        End Get
        Set(value As IrsFormType)
            Me._SelectedIrsForm = value
        End Set
    End Property

End Class
