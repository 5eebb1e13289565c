' Partial user control for a 1096 summary form, holding payer labels, an email box, a change flag,
' a view model and a list of form-type checkboxes. SetViewModel drives loading: the view model
' fetches the payer's data for a filer, then the fields are filled, tax data reset, the checkbox
' list built and the checkboxes reset, and only then is the control enabled. Other code reads the
' change flag through Changes.
Imports System.Collections.Generic
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Public WithEvents lbEmail As System.Windows.Forms.Label

    ''' <summary>
    ''' Set True elsewhere when the user edits; Changes only reports it.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Filled by LoadCheckBoxes, one entry per supported information-return type.
    ''' </summary>
    Private ReadOnly _formType As New List(Of CheckBox)
#Region "Begin Declared Varaibles"

    Public GetFormType As String = String.Empty
    ''' <summary>
    ''' Built during construction, before the constructor body runs, from whatever
    ''' _currentRecipientVm holds at that moment.
    ''' </summary>
    Public Vm As IrsForm1096Vm = New IrsForm1096Vm(_currentRecipientVm)

#End Region

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Cleared after InitializeComponent so a freshly built control reports no changes through
        ' Changes.
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' The filer number goes straight to RetrievePayerData. The later steps run in this order so
    ''' the checkbox list exists before ResetCheckbox works on it. Enabling comes last so the user
    ''' cannot act on a half-loaded form.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillData()
        ResetTaxData()
        LoadCheckBoxes()
        ResetCheckbox(Nothing)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds 34 checkboxes and never clears the list first, so each SetViewModel call appends
    ''' another 34 entries.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _formType.Add(IrsFormDataW2g)
        _formType.Add(IrsFormData1097BTC)
        _formType.Add(IrsFormData1098)
        _formType.Add(IrsFormData1098C)
        _formType.Add(IrsFormData1098E)
        _formType.Add(IrsFormData1098F)
        _formType.Add(IrsFormData1098Q)
        _formType.Add(IrsFormData1098t)
        _formType.Add(IrsFormData1099A)
        _formType.Add(IrsFormData1099b)
        _formType.Add(IrsFormData1099c)
        _formType.Add(IrsFormData1099Cap)
        _formType.Add(IrsFormData1099Div)
        _formType.Add(IrsFormData1099G)
        _formType.Add(IrsFormData1099Int)
        _formType.Add(IrsFormData1099K)
        _formType.Add(IrsFormData1099LS)
        _formType.Add(IrsFormData1099Ltc)
        _formType.Add(IrsFormData1099Misc)
        _formType.Add(IrsFormData1099Nec)
        _formType.Add(IrsFormData1099Oid)
        _formType.Add(IrsFormData1099Patr)
        _formType.Add(IrsFormData1099Q)
        _formType.Add(IrsFormData1099QA)
        _formType.Add(IrsFormData1099R)
        _formType.Add(IrsFormData1099S)
        _formType.Add(IrsFormData1099Sa)
        _formType.Add(IrsFormData1099SB)
        _formType.Add(IrsFormData3921)
        _formType.Add(IrsFormData3922)
        _formType.Add(IrsFormData5498)
        _formType.Add(IrsFormData5498Esa)
        _formType.Add(IrsFormData5498QA)
        _formType.Add(IrsFormData5498Sa)
    End Sub
End Class
