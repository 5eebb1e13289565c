Imports LanraNix.TaxSoftware.Enums

' The Excel import of each form type: BaseExcelImport does the work from TemplateRelation's rows
' of the form type each class names.

Public Class ExcelImport1095Cvm
    Inherits BaseExcelImport
    ''' <summary>
    ''' Each constructor passes its form's IrsFormType member. The base turns that member into its
    ''' enum description, and the text becomes FormType. FormType selects TemplateRelation's rows,
    ''' and with them the Excel columns and the form table, and it is stored as ErrorExcel.FileType
    ''' for rejected rows.
    ''' </summary>
    Public Sub New(filer As FilerVm)
        ' Only the filer reference is kept here. The base reads its Id again at each save, so
        ' recipients, forms and rejected rows go to whatever Id the filer holds at that moment.
        MyBase.New(filer, IrsFormType.Form1095C)
    End Sub
End Class

''' <summary>
''' This class differs from its neighbours only in the enum member. The import finds its columns
''' only through TemplateRelation rows whose FormType equals that member's description.
''' </summary>
Public Class ExcelImport1095Bvm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1095B)
    End Sub
End Class

''' <summary>
''' W-2 uses the base steps unchanged and sets no column of its own beyond the file's.
''' </summary>
Public Class ExcelImportW2Vm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.FormW2)
    End Sub
End Class

Public Class ExcelImport1098Vm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1098)
    End Sub
End Class

Public Class ExcelImport1098TVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1098T)
    End Sub
End Class

Public Class ExcelImport1098EVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1098E)
    End Sub
End Class

Public Class ExcelImport1099Avm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099A)
    End Sub
End Class

Public Class ExcelImport1099BVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099B)
    End Sub
End Class

Public Class ExcelImport1099CVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099C)
    End Sub
End Class

Public Class ExcelImport1099CapVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Cap)
    End Sub
End Class

Public Class ExcelImport1099DivVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Div)
    End Sub
End Class

Public Class ExcelImport1099GVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099G)
    End Sub
End Class

Public Class ExcelImport1099IntVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Int)
    End Sub
End Class

Public Class ExcelImport1099LtcVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Ltc)
    End Sub
End Class

Public Class ExcelImport1099MiscVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Misc)
    End Sub
End Class

Public Class ExcelImport1099NecVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Nec)
    End Sub
End Class

Public Class ExcelImport1099OidVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Oid)
    End Sub
End Class

Public Class ExcelImport1099PatrVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Patr)
    End Sub
End Class

Public Class ExcelImport1099Qvm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Q)
    End Sub
End Class

Public Class ExcelImport1099Rvm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099R)
    End Sub
End Class

Public Class ExcelImport1099Svm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099S)
    End Sub
End Class

Public Class ExcelImport1099SaVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form1099Sa)
    End Sub
End Class

Public Class ExcelImport3921Vm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form3921)
    End Sub
End Class

Public Class ExcelImport3922Vm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form3922)
    End Sub
End Class

Public Class ExcelImport5498Vm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form5498)
    End Sub
End Class

Public Class ExcelImport5498EsaVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form5498Esa)
    End Sub
End Class

Public Class ExcelImport5498SaVm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.Form5498Sa)
    End Sub
End Class

''' <summary>
''' W-2G, like every class above it, adds nothing to the base import but its form type.
''' </summary>
Public Class ExcelImportW2Gvm
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.FormW2G)
    End Sub
End Class

''' <summary>W-2C: every form corrects the year the import screen asks for.</summary>
Public Class ExcelImportW2CVm
    Inherits BaseExcelImport
    ''' <summary>
    ''' W-2C is the one class that also fills a column of its own, through SetFormValues.
    ''' </summary>
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, IrsFormType.FormW2C)
    End Sub

    ''' <summary>
    ''' UpdateTaxForm calls this for each saved row, after it sets RecipientId, ClientId, IsFinished
    ''' and, when the table has the column, TaxYear. It then builds the INSERT from the dictionary's
    ''' keys, so any key added here becomes a column of the insert.
    ''' </summary>
    Protected Overrides Sub SetFormValues(values As Dictionary(Of String, Object))
        ' This assignment comes after RowValues, so it replaces any YearCorrected the file itself
        ' mapped. CorrectedYear is read at every row, so the screen must set it before
        ' UpdateTaxForm runs. CInt turns its text into a number, and text that is not numeric
        ' raises an InvalidCastException out of UpdateTaxForm.
        values("YearCorrected") = CInt(CorrectedYear)
    End Sub
End Class
