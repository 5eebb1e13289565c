Imports System.Data.SQLite
Imports System.IO
Imports LanraNix.Utilities

''' <summary>
''' The Print Tax Forms screen's texts, its saved alignments (FormAlignment rows of
''' "form;up/down;left/right;second form") and its temporary PDFs.
''' </summary>
Public Class PrintTaxForms
    Inherits BaseVm

    ''' <summary>
    ''' Fixed screen texts; each is a ReadOnly auto-property whose value is set when the instance is
    ''' built, so neither binding nor outside code can change it afterwards.
    ''' </summary>
    Public ReadOnly Property SelectPayer As String = "Select Payer"
    Public ReadOnly Property SelectTaxForm As String = "Select Tax Form"
    Public ReadOnly Property SelectSortOption As String = "Select Sort Option"
    Public ReadOnly Property SelectAllRecipients As String = "Select All"
    Public ReadOnly Property DeselectAllRecipients As String = "Deselect All"
    ''' <summary>
    ''' The leading space lets a count go directly in front: a count of 3 gives "3 recipient(s)
    ''' selected to print". The two texts after this one follow the same rule.
    ''' </summary>
    Public ReadOnly Property SelectAllPayeesToPrint As String = " recipient(s) selected to print"
    Public ReadOnly Property SelectAllPrintedRecipients As String = " printed recipient(s) selected"
    Public ReadOnly Property SelectPayeesToPrint As String = " recipient(s) selected"
    Public ReadOnly Property SearchRecipient As String = "Search for Recipient"
    Public ReadOnly Property HasToSelectRecipientsToView As String = "Please select the recipient(s) to view."
    Public ReadOnly Property HasToSelectAcaEmployeesToView As String = "Please select the employee(s) to view."
    Public ReadOnly Property HasToSelectRecipientsToPrint As String = "Please select the recipient(s) to print."
    Public ReadOnly Property HasToSelectAcaEmployeesToPrint As String = "Please select the employee(s) to print."
    ''' <summary>
    ''' Both filing-method texts come from the enum descriptions through EnumUtil. They are read
    ''' once per instance, when it is constructed, not each time the property is read.
    ''' </summary>
    Public ReadOnly Property EfileMethod As String = EnumUtil.GetEnumDescription(Enums.FilingMethodType._E)
    Public ReadOnly Property PaperMethod As String = EnumUtil.GetEnumDescription(Enums.FilingMethodType._P)
    Public ReadOnly Property Title1096 As String = "1096 Information"
    Public ReadOnly Property TitleW3 As String = "W-3 Information"
    Public ReadOnly Property TestPrintTitle As String = "Test Print"
    Public ReadOnly Property CopyA As String = "Copy A"
    Public ReadOnly Property CopyB As String = "Copy B"
    Public ReadOnly Property CopyC As String = "Copy C"
    Public ReadOnly Property Copy1 As String = "Copy 1"
    Public ReadOnly Property Copy2 As String = "Copy 2"
    Public ReadOnly Property CopyIrs As String = "Copy A (IRS)"
    Public ReadOnly Property CopyEmployee As String = "Copy B (Employee)"
    Public ReadOnly Property CopyEmployer As String = "Copy C (Employer)"
    ''' <summary>
    ''' These are starting values for the alignment inputs. DefaultLine and DefaultColumn include
    ''' their unit word, so if they are passed to UpdateAlignment unchanged, the stored text holds
    ''' "0.00 Line" and "0.00 Column" in its second and third fields.
    ''' </summary>
    Public ReadOnly Property DefaultThresholdValue As String = "0"
    Public ReadOnly Property DefaultLine As String = "0.00 Line"
    Public ReadOnly Property DefaultColumn As String = "0.00 Column"
    ''' <summary>Trans ids of the totals and void slots TaxPrint adds to a sheet (recipient id 99999).</summary>
    Public ReadOnly Property ValueOfTransIdForTotals As String = "TOT"
    Public ReadOnly Property ValueOfTransIdForVoid As String = "VOI"

    ''' <summary>The saved alignments, one row a form.</summary>
    Public Property FormAlignments As DataTable

    ''' <summary>Whether a viewed PDF is opened in the system's viewer (off where none can show).</summary>
    Public Shared Property OpenViewer As Boolean = True

    ''' <summary>
    ''' The path is rebuilt from Path.GetTempPath() on every read. Nothing in this class creates the
    ''' folder, which is why RemoveTempPdf checks that it exists before listing it.
    ''' </summary>
    Public Shared ReadOnly Property TempPdfFolder As String
        Get
            Return Path.Combine(Path.GetTempPath(), "TaxSoftwarePrint")
        End Get
    End Property

    ''' <summary>
    ''' Runs the query on every call and replaces FormAlignments with the new table, so the property
    ''' and the return value are the same object until the next call. Rows come in Id order.
    ''' </summary>
    Public Function FormAlignmentList() As DataTable
        FormAlignments = DbUtils.ExecuteSqLiteDataset(ConnectionString, "SELECT Id, AlignmentMeasure FROM FormAlignment ORDER BY Id").Tables(0)
        Return FormAlignments
    End Function

    ''' <summary>The saved "form;up/down;left/right;second form" of form, or "" when none is saved.</summary>
    Public Function DisplayAlignment(form As String) As String
        ' The pattern form & ";%" matches only texts in which the form is followed at once by ';'.
        ' For form "1099", "1099;%" misses a row starting "1099-MISC;". SQLite's LIKE ignores
        ' ASCII case, and a '_' or '%' inside form acts as a wildcard.
        Dim rows = DbUtils.ExecuteSqLiteDataset(ConnectionString, "SELECT AlignmentMeasure FROM FormAlignment WHERE AlignmentMeasure LIKE @Form ORDER BY Id",
                                                {New SQLiteParameter("@Form", form & ";%")}).Tables(0)
        ' When several rows match, ORDER BY Id makes the lowest Id win. The whole stored text is
        ' returned, including the form name, not just the offsets.
        Return If(rows.Rows.Count = 0, String.Empty, rows.Rows(0)(0).ToString())
    End Function

    ''' <summary>Saves the alignment of form for the next print.</summary>
    Public Sub UpdateAlignment(form As String, lineUpDown As String, columnLeftRight As String, secondForm As String)
        ' The fields are joined in the order form, line, column, second form. For example
        ' ("1099-NEC", "0.10", "-0.05", "B") becomes "1099-NEC;0.10;-0.05;B". A ';' inside any
        ' argument adds an extra separator to the stored text.
        Dim measure = form & ";" & lineUpDown & ";" & columnLeftRight & ";" & secondForm
        Dim parameters = {New SQLiteParameter("@Measure", measure), New SQLiteParameter("@Form", form & ";%")}
        ' The update runs first, and the insert only when the count of affected rows is 0. Every
        ' row whose text starts with "form;" is overwritten, so duplicate rows end up identical
        ' rather than being merged.
        If DbUtils.ExecuteSqLiteNonQuery(ConnectionString, "UPDATE FormAlignment SET AlignmentMeasure = @Measure WHERE AlignmentMeasure LIKE @Form", parameters) = 0 Then
            DbUtils.ExecuteSqLiteNonQuery(ConnectionString, "INSERT INTO FormAlignment (AlignmentMeasure) VALUES (@Measure)", {New SQLiteParameter("@Measure", measure)})
        End If
    End Sub

    ''' <summary>Deletes the PDFs earlier views left behind; one still open in a viewer stays.</summary>
    Public Sub RemoveTempPdf()
        ' With no folder there is nothing to delete, and Directory.GetFiles would throw
        ' DirectoryNotFoundException, so the method returns early.
        If Not Directory.Exists(TempPdfFolder) Then Return
        ' Only the top level of the folder is listed, and only names matching "*.pdf". Other files
        ' and subfolders are left as they are.
        For Each file In Directory.GetFiles(TempPdfFolder, "*.pdf")
            Try
                ' An IOException skips only that file and the loop goes on. Other exception types,
                ' such as UnauthorizedAccessException, are not caught and end the loop.
                IO.File.Delete(file)
            Catch ex As IOException
            End Try
        Next
    End Sub

End Class
