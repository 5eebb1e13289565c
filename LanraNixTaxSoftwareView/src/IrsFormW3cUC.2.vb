' A Windows Forms user control that lays out labelled text boxes for correction figures and keeps
' a public BChange flag that Changes reports. SetViewModel loads one filer: it resets the tax
' data, puts a gray MM/DD/YYYY placeholder in the date box, and has Vm retrieve payer and year
' data before FillData and LoadYear run, then enables the control. While the user types in the
' date box, slashes are added automatically. One shared KeyDown handler stores the pressed key in
' _changeCode, and the TextChanged handler reads it afterwards.
Partial Public Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtDeferredCompCorrect As TextBox
    Public WithEvents Label148 As Label
    Public WithEvents Label149 As Label
    Public WithEvents TextBox13 As TextBox
    Public WithEvents Label150 As Label
    Public WithEvents txtFederalTaxCorrect As TextBox
    Public WithEvents Label152 As Label
    Public WithEvents Label153 As Label
    Public WithEvents txtSStaxCorrect As TextBox
    Public WithEvents Label155 As Label
    Public WithEvents txtMedicareTaxCorrect As TextBox
    Public WithEvents Label157 As Label
    Public WithEvents Label158 As Label
    Public WithEvents Label160 As Label
    Public WithEvents txtAllocatedTipsCorrect As TextBox
    Public WithEvents Label161 As Label
    Public WithEvents txtEstablishmentReported As TextBox
    Public WithEvents Label8 As Label
    Public WithEvents Label37 As Label
    Public WithEvents txtStateIdReported As TextBox
    Public WithEvents Label162 As Label
    Public WithEvents Label163 As Label
    Public WithEvents txtExplanation2 As TextBox
    Public WithEvents txtExplanation1 As TextBox
    Public WithEvents Label23 As Label
    Public WithEvents Label47 As Label
    Public WithEvents Label38 As Label
    Public WithEvents Label34 As Label
    Public WithEvents dptReturnDate As TextBox
    Public WithEvents Label166 As Label
    Public WithEvents Label169 As Label
    Public WithEvents Label170 As Label
    Public WithEvents Label171 As Label
    Public WithEvents Label172 As Label
    Public WithEvents Label173 As Label
    Public WithEvents txtMedicareWagesCorrect As TextBox
    Public WithEvents txtDependentCareReported As TextBox
    Public WithEvents txtDependentCareCorrect As TextBox
    Public WithEvents txtStateReported As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label63 As Label

    Public Property CurrentMdiHostVm() As ViewModel.MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set
            _currMdiHostVm = Value
        End Set
    End Property

    ''' <summary>
    ''' Reset to False in the constructor, and Changes reports its value.
    ''' </summary>
    Public BChange As Boolean = False
    Private ReadOnly _kindOfPayers As List(Of CheckBox) = New List(Of CheckBox)
    Private ReadOnly _kindOfEmployers As List(Of CheckBox) = New List(Of CheckBox)
    ''' <summary>
    ''' This field initializer runs before the constructor body, so Vm is built before
    ''' InitializeComponent, using whatever _currentRecipientVm holds at that moment.
    ''' </summary>
    Public Vm As New ViewModel.IrsFormW3CVm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        Dim result As Boolean
        If BChange Then
            result = True
        Else
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Both arguments are passed ByRef but are only read. They are stored first and then passed on.
    ''' The Vm retrievals run before FillData, which receives filer converted to text by CStr.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer, ByRef notEfileFiling As Integer)
        _filer = filer
        _notEfileFiling = notEfileFiling
        ResetTaxData()
        ' Sets the placeholder that the Click handler compares against and clears.
        dptReturnDate.Text = "MM/DD/YYYY"
        dptReturnDate.ForeColor = Color.Gray
        Vm.RetrievePayerData(filer)
        Vm.RetrieveYearData(filer, notEfileFiling)
        FillData(CStr(filer))
        LoadYear()
        Me.Enabled = True
    End Sub

    Private Sub dtpOrigination_KeyUp(sender As Object, e As EventArgs) Handles dptReturnDate.TextChanged
        ' KeyDown runs before TextChanged, so _changeCode holds the key of this edit, so
        ' backspacing never adds a slash back. Empty text is left alone, which keeps
        ' the placeholder clear from click from being processed.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            CType(sender, TextBox).ForeColor = Color.Black
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso (sender.text.Substring(sender.text.Length - 1) = "/") = False Then
                sender.Text = sender.Text + "/"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same key handler serves three text boxes, so _changeCode always holds the last key
    ''' pressed in any of them.
    ''' </summary>
    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles dptReturnDate.KeyDown, txtFaxNum.KeyDown, txtPhoneNum.KeyDown
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpOrigination_Click(sender As Object, e As EventArgs) Handles dptReturnDate.Click
        Dim txt As TextBox = CType(sender, TextBox)
        ' Only the exact placeholder text is cleared. Any other text keeps its content and just
        ' turns black.
        If txt.Text = "MM/DD/YYYY" Then
            txt.Text = ""
            txt.ForeColor = Color.Black
            Return
        End If
        txt.ForeColor = Color.Black
    End Sub
End Class
