' Defines the constructor, disposal and control fields of a Windows Forms form with buttons, a
' search box, and radio and check options. The constructor builds the controls through
' InitializeComponent. Dispose runs For_Terminate_Renamed once, guarded by the w flag, then
' releases the components container and the base form. Each control is held WithEvents so handlers
' in the class can attach with Handles clauses.
Option Strict Off
Option Explicit On

Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Cleanup runs only when Disposing is True, which is an explicit Dispose call; on the
        ' finalizer path, other managed objects may already be collected and are left alone.
        If Disposing Then
            ' w records that For_Terminate_Renamed has run, so a second Dispose call skips it.
            ' Because w is set only after the call returns, an exception there leaves w False and
            ' lets a later Dispose try again.
            If Not w Then
                Call For_Terminate_Renamed()
                w = True
            End If
            ' components is Nothing when the designer created nothing that needs it, so the check
            ' avoids a null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, and only after this form's own cleanup.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer

    Private w As Boolean

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
    ''' event handlers to that control. Being Public, they also let other code read or set the
    ''' choices.
    ''' </summary>
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdTestPrint As System.Windows.Forms.Button
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents optTop As System.Windows.Forms.RadioButton
    Public WithEvents optBottom As System.Windows.Forms.RadioButton
    Public WithEvents opt1096 As System.Windows.Forms.CheckBox
    Public WithEvents chkCorrected As System.Windows.Forms.CheckBox
    Public WithEvents fra1099 As System.Windows.Forms.GroupBox
    Public WithEvents cboTaxForm As System.Windows.Forms.ComboBox
    Public WithEvents chkEfile As System.Windows.Forms.CheckBox
    Public WithEvents optYes As System.Windows.Forms.RadioButton
    Public WithEvents optNo As System.Windows.Forms.RadioButton
    Public WithEvents lbTruncateSsn As System.Windows.Forms.Label
    Public WithEvents FraSSN As System.Windows.Forms.GroupBox
    Public WithEvents chkPrintInstructions As System.Windows.Forms.CheckBox
    Public WithEvents chkTotal As System.Windows.Forms.CheckBox
    Public WithEvents chkVoid As System.Windows.Forms.CheckBox
    Public WithEvents optPreprinted As System.Windows.Forms.RadioButton
    Public WithEvents optLaser As System.Windows.Forms.RadioButton
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents fraPrinting As System.Windows.Forms.GroupBox
    Public WithEvents optPage1 As System.Windows.Forms.RadioButton
    Public WithEvents optPage2 As System.Windows.Forms.RadioButton
    Public WithEvents optPage3 As System.Windows.Forms.RadioButton
    Public WithEvents fraPage1094C As System.Windows.Forms.Panel
    Public WithEvents optLandscape As System.Windows.Forms.RadioButton
    Public WithEvents optPortrait As System.Windows.Forms.RadioButton
    Public WithEvents fraOrientation As System.Windows.Forms.Panel
    Public WithEvents chkContinuation As System.Windows.Forms.CheckBox
    Public WithEvents chkB2 As System.Windows.Forms.CheckBox
    Public WithEvents chkBB As System.Windows.Forms.CheckBox
    Public WithEvents chk2 As System.Windows.Forms.CheckBox
    Public WithEvents chk1 As System.Windows.Forms.CheckBox
    Public WithEvents chkD As System.Windows.Forms.CheckBox
    Public WithEvents chkC As System.Windows.Forms.CheckBox
    Public WithEvents chkB As System.Windows.Forms.CheckBox
    Public WithEvents chkA As System.Windows.Forms.CheckBox
    Public WithEvents fraCopy As System.Windows.Forms.GroupBox
    Public WithEvents opt4Vert As System.Windows.Forms.RadioButton
    Public WithEvents opt4Horiz As System.Windows.Forms.RadioButton
End Class
