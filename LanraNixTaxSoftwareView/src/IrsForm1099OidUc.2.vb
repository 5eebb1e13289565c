' Lays out a user control whose text boxes take a 1099-OID form's amounts, description, state tax
' withheld and year. Each control holds one IrsForm1099OidVm, created when the control is
' constructed. The parent control reads Changes to learn whether there are unsaved edits and calls
' Delete to discard the record. Delete clears the view model, resets the displayed data, then
' disables the control. The unsaved-edits flag is cleared in the constructor and at the end of
' Delete.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099OidUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Public WithEvents lets the parent reach these controls directly and lets Handles clauses in
    ''' other parts of this class attach to their events.
    ''' </summary>
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents txtAmtPeriodicInterest As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label24_17 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents txtAmtMaketDiscount As System.Windows.Forms.TextBox
    Public WithEvents lblInstruction As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtAmtPenalty As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtAmtFederalTax As System.Windows.Forms.TextBox
    Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Public WithEvents lblTaxCount As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents Label68 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents txtStateTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtYear As System.Windows.Forms.TextBox

#Region " Declaration "

    ''' <summary>
    ''' Unsaved-edit flag that Changes reports; it is public, so any code holding the control can
    ''' set or clear it.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' A field initializer, so it runs before the constructor body and InitializeComponent, passing
    ''' whatever _currentRecipientVm holds at that moment.
    ''' </summary>
    Public Vm As IrsForm1099OidVm = New IrsForm1099OidVm(_currentRecipientVm)

#End Region

#Region " Property "

    ''' <summary>
    ''' This is refernece to Parents form user control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            ' Stores the reference as given, with no check, so Nothing is accepted.
            _currMdiHostVm = value
        End Set
    End Property

#End Region

#Region "Methods "

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' Call only from parent
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Delete()
        ' The view model is cleared before the displayed fields are reset and the control is
        ' disabled.
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        ' Cleared last, so a just-deleted form reports no pending changes whatever the reset steps
        ' did to the flag.
        BChange = False
    End Sub

    ''' <summary>
    ''' Call only from parent
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Changes() As Boolean
        ' Reports the flag as it stands; nothing here compares the fields with the view model.
        If BChange = True Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
