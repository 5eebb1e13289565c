Imports System.ComponentModel
Imports System.Configuration
Imports System.Data.SQLite
Imports System.IO
Imports System.Net
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

''' <summary>
''' The main window's model: the edition and settings the database holds, its version and
''' registration, the e-file flags, the help files and texts, and the upkeep of the database.
''' </summary>
Public Class MdiHostVm
    Inherits BaseVm

    ''' <summary>Set by the update download, read when the program closes.</summary>
    Public Shared Property BUpdate As Boolean

    ''' <summary>True while the main window starts, so it refuses to close.</summary>
    Public Property BInitial As Boolean
    ''' <summary>True while BackupRestore is shown from the exit prompt; shared, since BackupRestore reads it.</summary>
    Public Shared Property BExit As Boolean
    Public Property BTutorial As Boolean
    ''' <summary>The main window's title.</summary>
    Public Property TaxSoftware As String = String.Empty
    Public Property DefaultPrinter As String
    Public Property Filers As New BindingList(Of FilerVm)
    Public Property ListOfStatesOrProvinces As New List(Of StateOrProvinceInfo)

#Region "Texts"
    Public ReadOnly Property AcaMenuDataText As String = "Manage Companies && Employees"
    Public ReadOnly Property AcaReportTitle As String = "ACA Reports"
    Public ReadOnly Property AcaReportCompanyList As String = "Company/Employee Report"
    Public ReadOnly Property AcaRollDataAllCompanies As String = "All Companies"
    Public ReadOnly Property AcaRollDataSingleCompany As String = "Single Company"
    Public ReadOnly Property ReportMaster As String = "Master Database Report"
    Public ReadOnly Property ReportPayerList As String = "Payer/Recipient Report"
    Public ReadOnly Property ReportSummary As String = "Summary Report"
    Public ReadOnly Property ReportTotals As String = "Totals Report"
    Public ReadOnly Property BenefitPopup As String = "Benefits of E-filing"
    Public ReadOnly Property NoInternetButton As String = "OK"
    Public ReadOnly Property LoginToExport As String = "In order to export your payers and recipients you must log in to your e-file account."
    Public ReadOnly Property EfileAvailable As String = "E-filing is not available for this edition of the software."
    ''' <summary>The fee per e-filed form, and the free filings of each product, for the account note.</summary>
    Public ReadOnly Property EfilePrice As String = "$1.00"
    Public ReadOnly Property EfileAcaPrice As String = "$1.00"
    Public ReadOnly Property CouponLL As String = "10"
    Public ReadOnly Property CouponLLXL As String = "10"
    Public ReadOnly Property CouponTFP As String = "10"
#End Region

#Region "Files and product ids"
    Public ReadOnly Property Helpfile As String = "LaserLink.pdf"
    Public ReadOnly Property HelpfileTfp As String = "TFP.pdf"
    Public ReadOnly Property HelpFileAca As String = "ACA.pdf"
    Public ReadOnly Property QuickHelp As String = "QuickHelp.pdf"
    Public ReadOnly Property VideoFile As String = New TutorialOnScreenVm().HowToUseSoftware
    Public ReadOnly Property VideoFileAca As String = New TutorialOnScreenVm().HowToUseAca
    Public ReadOnly Property ExtensionRequest As String = "https://www.irs.gov/forms-pubs/about-form-8809"
    Public ReadOnly Property ProductIdLaserlink As Integer = 1
    Public ReadOnly Property ProductIdTfp As Integer = 2
    Public ReadOnly Property ProductIdAca As Integer = 3
    ''' <summary>No test key is shipped: a key holding "TEST" never matches it.</summary>
    Public ReadOnly Property LlxlTestKey As String = String.Empty

    ''' <summary>The e-file account details, written beside the database after a log in.</summary>
    Public ReadOnly Property EfileInfoPath As String
        Get
            Return Path.Combine(Path.GetDirectoryName(DatabasePath()), "EfileAccount.txt")
        End Get
    End Property
#End Region

#Region "Settings, edition, version and registration"
    ''' <summary>
    ''' Reads the Setting row: sets SoftwareTitle and the edition it names (ACA, TFP, else
    ''' LaserLink) and returns the title; "" when there is none.
    ''' </summary>
    Public Function GetApplicationSettings() As String
        Dim rows = Query("SELECT SoftwareTitle FROM Setting ORDER BY Id LIMIT 1").Rows
        If rows.Count = 0 OrElse String.IsNullOrWhiteSpace(rows(0)(0).ToString()) Then Return String.Empty
        SoftwareTitle = rows(0)(0).ToString()
        If SoftwareTitle.Contains("ACA") Then
            SoftwareVersion = ApplicationPermissionEnum.ACA
        ElseIf SoftwareTitle.Contains("TFP") Then
            SoftwareVersion = ApplicationPermissionEnum.TFP
        Else
            SoftwareVersion = ApplicationPermissionEnum.Laserlink
        End If
        Return SoftwareTitle
    End Function

    ''' <summary>True when Setting has its TitleVersion column.</summary>
    Public Function IsExistedVersion() As Boolean
        Return Query("PRAGMA table_info(Setting)").AsEnumerable().Any(Function(c) c("name").ToString().Equals("TitleVersion", StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub CreateTitleVersionInSetting()
        Execute("ALTER TABLE Setting ADD COLUMN TitleVersion VARCHAR (100)")
    End Sub

    ''' <summary>True when the database was last updated by another version of the program.</summary>
    Public Function IsDifferentVersion(version As String) As Boolean
        Dim rows = Query("SELECT TitleVersion FROM Setting ORDER BY Id LIMIT 1").Rows
        Return rows.Count = 0 OrElse rows(0)(0).ToString() <> version
    End Function

    ''' <summary>"True" when the Preparer row is registered, else "False".</summary>
    Public Function CheckRegistration() As String
        Return If(PreparerFlag("IsRegistered"), "True", "False")
    End Function

    ''' <summary>The series of the LaserLink XL product keys in SoftwareProductKey.</summary>
    Private Const XlKeySeries As String = "7951 8432"

    ''' <summary>True when the Preparer's product key is a known key of the LaserLink XL series.</summary>
    Public Function CheckXLversion() As Boolean
        Return Query("SELECT 1 FROM Preparer JOIN SoftwareProductKey ON SoftwareProductKey.CodeNumber = Preparer.ProductKey " &
                     "WHERE Preparer.ProductKey LIKE @Series", New SQLiteParameter("@Series", XlKeySeries & "%")).Rows.Count > 0
    End Function

    ''' <summary>True when a web.config ships in the program folder (the key upgrade is offered then).</summary>
    Public Function IsWebConfigExist() As Boolean
        Return File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "web.config"))
    End Function

    Public Sub GoldeMasterMessage()
        MsgBox("This tax form is not available in this edition.", MsgBoxStyle.Information, SoftwareTitle)
    End Sub
#End Region

#Region "Data"
    ''' <summary>Loads the payers and the states and provinces.</summary>
    Public Sub GetData()
        GetFilers()
        ListOfStatesOrProvinces = Query("SELECT CountryCode, StateOrProvinceCode, Name FROM lkupStateOrProvince ORDER BY Name").AsEnumerable().
            Select(Function(r) New StateOrProvinceInfo With {.CountryCode = r(0).ToString(), .Code = r(1).ToString(), .Name = r(2).ToString()}).ToList()
    End Sub

    ''' <summary>Loads the payers; returns how many there are.</summary>
    Public Function GetFilers() As Integer
        Filers = FilerVm.LoadAll()
        Return Filers.Count
    End Function

    ''' <summary>Runs the screen's query.</summary>
    Public Function GetDetails(sql As String) As DataTable
        Return Query(sql)
    End Function

    ''' <summary>Runs the screen's statement.</summary>
    Public Sub UpdateDetails(sql As String)
        Execute(sql)
    End Sub

    Public Sub CreateExportPayerTable()
        Execute(QueryBuilder.CreateExportPayer())
    End Sub
#End Region

#Region "E-file"
    ''' <summary>True when the product key of the Preparer row is one the e-file service takes (IsAvailableQA).</summary>
    Public ReadOnly Property IsEfileAvailable As Boolean
        Get
            Try
                Return Query("SELECT 1 FROM SoftwareProductKey JOIN Preparer ON Preparer.ProductName = SoftwareProductKey.SoftwareTitle " &
                             "WHERE SoftwareProductKey.IsAvailableQA = 'Yes'").Rows.Count > 0
            Catch ex As SQLiteException
                Return False
            End Try
        End Get
    End Property

    ''' <summary>The Preparer's IsEfilePopUp flag: whether printing offers e-filing.</summary>
    Public ReadOnly Property CheckEfilePopUp As Boolean
        Get
            Return PreparerFlag("IsEfilePopUp")
        End Get
    End Property

    Public ReadOnly Property BaseUrl_PROD As String
        Get
            Return If(ConfigurationManager.AppSettings("EfileApiUrl"), String.Empty)
        End Get
    End Property

    Public ReadOnly Property BaseUrl_QA_PROD As String
        Get
            Return If(ConfigurationManager.AppSettings("EfileQaApiUrl"), BaseUrl_PROD)
        End Get
    End Property

    ''' <summary>
    ''' The e-file site of the product key: the EfileSite setting, else "https://" and the
    ''' partner site of a key the service takes; "" when neither.
    ''' </summary>
    Public Function GetEFile1Site(productKey As String) As String
        Dim site = ConfigurationManager.AppSettings("EfileSite")
        If Not String.IsNullOrEmpty(site) Then Return site
        Try
            Dim rows = Query("SELECT PartnerSite FROM SoftwareProductKey WHERE CodeNumber = @Key AND IsAvailableQA = 'Yes'", New SQLiteParameter("@Key", productKey)).Rows
            Return If(rows.Count = 0, String.Empty, "https://" & rows(0)(0).ToString())
        Catch ex As SQLiteException
            Return String.Empty
        End Try
    End Function

    ''' <summary>Puts the partner site of the Preparer's product key into PartnerWebsite.</summary>
    Public Sub UpdatePartnerSite()
        Execute("UPDATE Preparer SET PartnerWebsite = (SELECT PartnerSite FROM SoftwareProductKey WHERE CodeNumber = Preparer.ProductKey) " &
                "WHERE EXISTS (SELECT 1 FROM SoftwareProductKey WHERE CodeNumber = Preparer.ProductKey)")
    End Sub

    ''' <summary>Writes the account file from the Preparer row when there is none yet.</summary>
    Public Sub CheckEfileInfoExist()
        If File.Exists(EfileInfoPath) Then Return
        Dim rows = Query(QueryBuilder.GetPreparer()).Rows
        If rows.Count = 0 Then Return
        File.WriteAllText(EfileInfoPath, "E-mail: " & rows(0)("PreparerEmail").ToString() & vbCrLf &
                          "E-file site: " & rows(0)("PartnerWebsite").ToString() & vbCrLf &
                          "Product: " & rows(0)("ProductName").ToString() & " " & rows(0)("ProductKey").ToString())
    End Sub

    Public Function RetrieveEfileAccount() As String
        Return File.ReadAllText(EfileInfoPath)
    End Function

    ''' <summary>True when the InternetCheckUrl setting names a place to test the connection against.</summary>
    Public ReadOnly Property WillCheckInternetConnection As Boolean
        Get
            Return Not String.IsNullOrEmpty(ConfigurationManager.AppSettings("InternetCheckUrl"))
        End Get
    End Property

    ''' <summary>True when the InternetCheckUrl answers at all.</summary>
    Public Function IsInternetConnected() As Boolean
        Try
            Dim request = WebRequest.Create(ConfigurationManager.AppSettings("InternetCheckUrl"))
            request.Timeout = 5000
            request.GetResponse().Close()
            Return True
        Catch ex As WebException When ex.Response IsNot Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Upkeep"
    Public Sub CompactDb()
        Execute("VACUUM")
    End Sub

    ''' <summary>The file where the database's folder is noted for next year's import of this year's data.</summary>
    Friend Shared ReadOnly Property DataPathFile As String =
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "LanraNix", "TaxSoftware", "DataPath_" & SoftwareTaxYear & ".txt")

    ''' <summary>Notes the database's folder in DataPathFile.</summary>
    Public Sub SaveDataPathLocation()
        Directory.CreateDirectory(Path.GetDirectoryName(DataPathFile))
        File.WriteAllText(DataPathFile, Path.GetDirectoryName(DatabasePath()))
    End Sub

    Public Sub CleanUpTempFolder()
        If Not Directory.Exists(TempFolderPath) Then Return
        For Each f In Directory.GetFiles(TempFolderPath)
            Try
                File.Delete(f)
            Catch ex As IOException
            End Try
        Next
    End Sub

    ''' <summary>Copies the database into Backup beside it before an update installs.</summary>
    Public Sub BackupDatabasePriorUpdate()
        Dim database = DatabasePath()
        Dim folder = Path.Combine(Path.GetDirectoryName(database), "Backup")
        Directory.CreateDirectory(folder)
        File.Copy(database, Path.Combine(folder, Path.GetFileNameWithoutExtension(database) & "_PriorUpdate_" & Date.Now.ToString("yyyyMMddHHmmss") & ".db"), True)
    End Sub
#End Region
End Class
