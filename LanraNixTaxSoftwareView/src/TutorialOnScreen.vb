Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Label40 As Label
    ''' <summary>
    ''' Each field here stays Nothing until a control is assigned to it, so any member that reads
    ''' one of these labels before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label15 As Label
    ''' <summary>
    ''' fraStep3 and fraStep4 are Panel fields, so moving or hiding one of them moves or hides every
    ''' control placed inside it along with the panel.
    ''' </summary>
    Friend WithEvents fraStep3 As Panel
    ''' <summary>
    ''' A Handles clause can only name a WithEvents field by its exact name, so renaming a tab page
    ''' or panel here means changing every clause and reference that uses the old name.
    ''' </summary>
    Friend WithEvents tabTutorial_TabPage3 As TabPage
    ''' <summary>
    ''' lblSupportStep4 keeps the lbl prefix, unlike the lb prefix on the health coverage support
    ''' labels further down, so searches for one prefix miss the other.
    ''' </summary>
    Friend WithEvents lblSupportStep4 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents fraStep4 As Panel
    Friend WithEvents tabTutorial_TabPage4 As TabPage
    ''' <summary>
    ''' This checkbox carries the option to stop showing the tutorial.
    ''' </summary>
    Friend WithEvents chkDoNotShow As CheckBox
    ''' <summary>
    ''' Because cmdNext and cmdClose are WithEvents, assigning a different Button to either field
    ''' moves its Handles-bound methods to the new button, and the old button stops reaching them.
    ''' </summary>
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdClose As Button
    ''' <summary>
    ''' Visual Basic matches identifiers without regard to case, so TabPageACA0 and tabPageACA1
    ''' differ only in their digit. A second field that differs from either of them only in case
    ''' would be a duplicate declaration.
    ''' </summary>
    Friend WithEvents TabPageACA0 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label14 As Label
    ''' <summary>
    ''' The health coverage counterparts of lblSupportLink and lblVideo use the lb prefix, so a
    ''' Handles clause must name these fields exactly as spelled.
    ''' </summary>
    Friend WithEvents lbSupportACA As Label
    Friend WithEvents lbVideoACA As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label
    ''' <summary>
    ''' tabPageACA1 to tabPageACA3 are each declared just before a Panel field and a support label
    ''' whose name ends in the same step number.
    ''' </summary>
    Friend WithEvents tabPageACA1 As TabPage
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lbSupportACAstep1 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents Label84 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents Label87 As Label
    Friend WithEvents Label88 As Label
    Friend WithEvents Label89 As Label
    Friend WithEvents tabPageACA2 As TabPage
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lbSupportACAstep2 As Label
    Friend WithEvents Label91 As Label
    Friend WithEvents Label92 As Label
    Friend WithEvents Label93 As Label
    Friend WithEvents Label94 As Label
    Friend WithEvents Label95 As Label
    Friend WithEvents Label96 As Label
    Friend WithEvents lbEmployeeACA As Label
    Friend WithEvents Label98 As Label
    Friend WithEvents Label99 As Label
    Friend WithEvents Label100 As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents Label102 As Label
    Friend WithEvents Label103 As Label
    Friend WithEvents tabPageACA3 As TabPage
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lbSupportACAstep3 As Label
    Friend WithEvents Label105 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents Label107 As Label
    Friend WithEvents Label108 As Label
    ''' <summary>
    ''' WithEvents on plain labels such as Label105 to Label109 lets any method handle their events
    ''' through a Handles clause, without an AddHandler call.
    ''' </summary>
    Friend WithEvents Label109 As Label

End Class
