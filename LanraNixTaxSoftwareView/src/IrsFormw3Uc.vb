' Windows Forms user control whose data comes from the IrsFormW3Vm held in Vm. SetViewModel is the
' entry point: it stores the filer values, resets earlier tax data, has Vm retrieve payer, tax and
' state data, then fills the controls and enables the control. Changes reports the public BChange
' flag, which starts False.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormw3Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label24 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label41 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label46 As Label
    Friend WithEvents cbIsThirdPartySickPay As CheckBox
    Public WithEvents Label62 As Label
    Public WithEvents Label63 As Label
    Public WithEvents Label64 As Label
    Public WithEvents Label84 As Label
    Public WithEvents Label83 As Label
    Public WithEvents Label81 As Label
    Public WithEvents Label82 As Label
    Public WithEvents Label65 As Label
    Friend WithEvents cbIsStateLocal501c As CheckBox
    Friend WithEvents cbIsStateLocalNon501c As CheckBox
    Friend WithEvents cbIs501c As CheckBox
    Public WithEvents Label78 As Label
    Friend WithEvents cbIsNoneApply As CheckBox
    Public WithEvents Label79 As Label
    Friend WithEvents cbIsFederal As CheckBox
    Public WithEvents Label66 As Label
    Public WithEvents Label77 As Label
    Public WithEvents Label80 As Label
    Public WithEvents Label74 As Label
    Friend WithEvents pnDivider2 As Panel
    Friend WithEvents Panel38 As Panel
    Friend WithEvents Panel39 As Panel
    Public WithEvents txtWages As TextBox
    Public WithEvents txtDependentCareBenefits As TextBox
    Public WithEvents txtMedicareWagesTips As TextBox
    Public WithEvents txtSSWages As TextBox
    Public WithEvents txtFilerEIN As TextBox
    Public WithEvents Label14 As Label

    'Data source. 
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' Created once at construction from whatever _currentRecipientVm holds then; every
    ''' SetViewModel call reuses this same instance.
    ''' </summary>
    Public Vm As IrsFormW3Vm = New IrsFormW3Vm(_currentRecipientVm)


#Region "Variables"
    Public BChange As Boolean = False 'Indicates whether or not changes have taken place

    ''' <summary>
    ''' ReadOnly fixes only the list references; both lists start empty and nothing here adds to
    ''' them.
    ''' </summary>
    Private ReadOnly _kindOfPayers As New List(Of CheckBox)
    Private ReadOnly _kindOfEmployers As New List(Of CheckBox)
    ''' <summary>
    ''' These hold the arguments of the latest SetViewModel call and stay 0 until it runs.
    ''' </summary>
    Private _filer As Integer
    Private _notEfileFiling As Integer
    Public Property CurrentMdiHostVm As MdiHostVm

#End Region 'Variables

#Region "Subs/Functions"
    ''' <summary>
    ''' Initializes a new instance of the <see cref="IrsFormw3Uc"/> class..
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub


    ''' <summary>
    ''' Changeses this instance.
    ''' </summary>
    ''' <returns></returns>
    Public Function Changes() As Boolean

        ' This returns True only after other code sets BChange, because the constructor resets it
        ' to False.
        If BChange = True Then
            Return True
        End If

        Return False


    End Function

    ''' <summary>
    ''' Sets the view model.
    ''' </summary>
    ''' <param name="filer">The filer.</param>
    ''' <param name="notEfileFiling">The not efile filing.</param>
    Public Sub SetViewModel(ByRef filer As Integer, ByRef notEfileFiling As Integer)
        ' The arguments are passed ByRef but only read, so the caller's variables stay unchanged.
        _filer = filer
        _notEfileFiling = notEfileFiling

        ' Tax data is reset before any retrieval, and all three Vm calls use the same filer.
        Call ResetTaxData()
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(filer, notEfileFiling, "", "")
        Vm.RetrieveTaxStates(filer, notEfileFiling)
        ' FillData takes the filer as text, so filer 42 is passed as "42".
        FillData(CStr(filer))
        FillTaxData()
        LoadStates()
        ' Enabling comes last, so if an earlier step throws, this call leaves Enabled as it was.
        Me.Enabled = True
    End Sub
#End Region 'Subs/Functions

End Class
