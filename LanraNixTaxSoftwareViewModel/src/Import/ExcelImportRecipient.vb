''' <summary>The recipient list: saves the recipients alone, with no form.</summary>
Public Class ExcelImportRecipient
    Inherits BaseExcelImport
    Public Sub New(filer As FilerVm)
        MyBase.New(filer, "Recipients List")
    End Sub
End Class
