' Declares fields for one part of a designer-generated Windows Forms form: popup menu items for
' tax form types, the separators that split them into groups, and a private mutex. The menu items
' are declared WithEvents, so methods with Handles clauses in this class can attach to their
' events. Their text, order and placement are not set in this part of the class.
Imports LanraNix.TaxSoftware.ViewModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MdiHost
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these items. Because the fields are
    ''' WithEvents, assigning a new item to one of them moves any Handles-bound handlers from the
    ''' old item to the new one.
    ''' </summary>
    Friend WithEvents popup1099Cap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Div As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099G As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Int As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popupW2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popupW3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A separator runs no command of its own. It only draws a divider line between the items
    ''' placed on either side of it.
    ''' </summary>
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popupW2c As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popupW3c As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1095B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popup1095C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Ltc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Misc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Nec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Oid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Patr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Q As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099R As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099S As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1099Sa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popupW2g As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popup3921 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup3922 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popup5498 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup5498Esa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup5498Sa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1096 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents popup1094B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popup1094C As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A System.Threading.Mutex holds an operating-system handle, and only the thread that acquired
    ''' it can release it.
    ''' </summary>
    Private _objMutex As System.Threading.Mutex

End Class
