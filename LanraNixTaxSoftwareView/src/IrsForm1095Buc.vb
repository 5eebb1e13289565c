#Region "Imports"

Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports TaxSoftware.Utilities
Imports TaxSoftware.Utilities.Accessibility


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Label fields from here down are Friend WithEvents, so any code in the same assembly can
    ''' read or replace them. Because they are WithEvents, assigning a new Label to one detaches
    ''' Handles-clause handlers from the old instance and attaches them to the new one. Each is
    ''' Nothing until it is assigned, so touching one before then throws.
    ''' </summary>
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtReaserved is the one field here of type TextBox rather than Label. Any Handles clause on
    ''' it follows whichever TextBox instance is currently assigned to the field.
    ''' </summary>
    Friend WithEvents txtReaserved As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Renaming or removing any of these fields breaks every Handles clause and every reference to
    ''' it elsewhere in the assembly, because Friend exposes it beyond this class.
    ''' </summary>
    Friend WithEvents Label41 As System.Windows.Forms.Label

#Region "Member Variables"

    ''' <summary>
    ''' Both view-model references are Nothing until assigned. Any use before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' _currentRecipientVm is private and is replaced only by code inside this class. Every read
    ''' has to allow for it still being Nothing.
    ''' </summary>
    Private _currentRecipientVm As RecipientVm

    ''' <summary>
    ''' These Integer fields start at 0 until assigned. A reader cannot tell "never set" from a
    ''' stored 0.
    ''' </summary>
    Private _changeCode As Integer
    ''' <summary>
    ''' _readyFillNum, _fillNum and _payerId are Private, so only code in this class, across all its
    ''' partial parts, can change them. As Integer values they do not widen past 2,147,483,647, and
    ''' Visual Basic's default checked arithmetic raises OverflowException instead of wrapping.
    ''' </summary>
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer

#End Region

#Region "Properties"

#End Region

End Class
