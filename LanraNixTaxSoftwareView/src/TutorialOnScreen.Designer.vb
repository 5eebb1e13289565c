Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As IContainer

    Public WithEvents Label1 As Label
    Public WithEvents lblSupportLink As Label
    Public WithEvents lblVideo As Label
    Public WithEvents Label45 As Label
    Public WithEvents Label44 As Label
    Public WithEvents Label42 As Label
    Public WithEvents Label41 As Label
    Public WithEvents Label33 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label2 As Label
    Public WithEvents fraGuide As Panel
    Public WithEvents tabTutorial_TabPage0 As TabPage
    Public WithEvents msg1_1 As RichTextBox
    Public WithEvents msg1_2 As RichTextBox
    Public WithEvents msg1_3 As RichTextBox
    Public WithEvents msg1_4 As RichTextBox
    Public WithEvents lblSupportStep1 As Label
    Public WithEvents Label49 As Label
    Public WithEvents Label48 As Label
    Public WithEvents Label46 As Label
    Public WithEvents Label43 As Label
    Public WithEvents Label30 As Label
    Public WithEvents Label28 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label18 As Label
    Public WithEvents fraStep1 As Panel
    Public WithEvents tabTutorial_TabPage1 As TabPage
    Public WithEvents msg2_1 As RichTextBox
    Public WithEvents msg2_2 As RichTextBox
    Public WithEvents msg2_3 As RichTextBox
    Public WithEvents lblSupportStep2 As Label
    Public WithEvents Label55 As Label
    Public WithEvents Label54 As Label
    Public WithEvents Label53 As Label
    Public WithEvents Label50 As Label
    Public WithEvents Label34 As Label
    Public WithEvents Label36 As Label
    Public WithEvents lblEmployee As Label
    Public WithEvents Label32 As Label
    Public WithEvents Label31 As Label
    Public WithEvents Label29 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents fraStep2 As Panel
    Public WithEvents tabTutorial_TabPage2 As TabPage
    Public WithEvents msg3_1 As RichTextBox
    Public WithEvents msg3_2 As RichTextBox
    Public WithEvents msg3_3 As RichTextBox
    Public WithEvents msg3_4 As RichTextBox
    Public WithEvents msg3_5 As RichTextBox
    Public WithEvents lblSupportStep3 As Label
    Public WithEvents Label60 As Label
    Public WithEvents Label59 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label56 As Label

    <DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
