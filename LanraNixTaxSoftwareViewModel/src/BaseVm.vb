Imports LanraNix.TaxSoftware.Enums

''' <summary>
''' What every view model shares: the software's title, edition and tax year, the roll-over flag,
''' the folders of the update and temporary files, and the help topics of the screens.
''' </summary>
Public Class BaseVm
    Public Shared Property SoftwareTitle As String
    Public Shared Property SoftwareTaxYear As String = "2020"
    Public Shared Property BRollover As Boolean
    Public Shared Property UpdateFolderPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "TaxSoftware_2020", "Update")
    ''' <summary>Made at first use; ends with a separator, as its callers append file names to it.</summary>
    Public Shared Property TempFolderPath As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "TaxSoftware_2020", "Temp")).FullName & IO.Path.DirectorySeparatorChar
    ''' <summary>The edition, read from the Setting row by MdiHostVm.GetApplicationSettings.</summary>
    Public Shared Property SoftwareVersion As ApplicationPermissionEnum = ApplicationPermissionEnum.NotSet

    Public ReadOnly Property EfileHelpTopic As String = "efile.htm"
    Public ReadOnly Property PayerHelpTopic As String = "payer.htm"
    Public ReadOnly Property RecipientHelpTopic As String = "recipient.htm"
    Public ReadOnly Property PrintHelpTopic As String = "print.htm"
    Public ReadOnly Property ReportHelpTopic As String = "reports.htm"
    Public ReadOnly Property ExcelImportHelpTopic As String = "excelimport.htm"
End Class
