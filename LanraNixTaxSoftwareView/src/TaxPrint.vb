' A Windows Forms dialog, split across partial class files, whose shown part declares only state:
' controls for entering a state ID and showing corrected or reported state values, a native call
' into the Windows print spooler, one Boolean per information-return form type, counters, a form
' type and table name, a change flag and fixed text constants.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class TaxPrint
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAlign As System.Windows.Forms.Button
    Friend WithEvents txtStateId As TextBox
    Friend WithEvents lblStateCorrect As Label
    Friend WithEvents lblStateIdCorrect As Label
    Friend WithEvents lblStateReported As Label
    Friend WithEvents lblStateIdReported As Label

    ''' <summary>
    ''' Binds to the Win32 SetDefaultPrinter export; Auto lets the runtime pick the ANSI or Unicode
    ''' entry point, and the Boolean result reports success.
    ''' </summary>
    Declare Auto Function SetDefaultPrinter Lib "winspool.drv" _
            (ByVal pszPrinter As String) As Boolean


    ''' <summary>
    ''' Without initializers these Boolean and Integer fields start as False and 0.
    ''' </summary>
    Private _bList1 As Boolean
    Private _bList2 As Boolean
    Private _intTotal As Integer
    Private _intCount As Integer

    Private _bW2G As Boolean
    Private _b1098 As Boolean
    Private _b1098E As Boolean
    Private _b1098T As Boolean
    Private _b1099A As Boolean
    Private _b1099B As Boolean
    Private _b1099C As Boolean
    Private _b1099Cap As Boolean
    Private _b1099Div As Boolean
    Private _b1099G As Boolean
    Private _b1099Int As Boolean
    Private _b1099Ltc As Boolean
    Private _b1099Misc As Boolean
    Private _b1099Nec As Boolean
    Private _b1099Msa As Boolean
    Private _b1099Oid As Boolean
    Private _b1099Patr As Boolean
    Private _b1099Q As Boolean
    Private _b1099R As Boolean
    Private _b1099S As Boolean
    Private _b3921 As Boolean
    Private _b3922 As Boolean
    Private _b5498 As Boolean
    Private _b5498Esa As Boolean
    Private _b5498Msa As Boolean

    ''' <summary>
    ''' Being ReadOnly, this can only be assigned where it is declared or in a constructor.
    ''' </summary>
    Private ReadOnly _formType As String
    Private _taxFormTable As String

    Private _changeflag As Boolean


    Private Const SortingText As String = "TIN"
    Private Const DefaultState As String = "X"
    Private Const Corrected1096Frame As String = "1096 Corrected Info"

End Class
