Imports System.IO

''' <summary>
''' Backup and restore of the database file: a backup copies it to the chosen file, a restore
''' copies a backup over it. IsCurrentYearBackup tells a copy of this year's database apart.
''' </summary>
Public Class BackupRestoreVm
    Inherits BaseVm

    Public ReadOnly Property BackupRestoreTitle As String = "Backup/Restore - "
    Public ReadOnly Property BackupFilter As String = "Backup File (*.bak)|*.bak|Data File (*.db)|*.db"
    Public ReadOnly Property BackupHelpTopic As String = "Backup and Restore"
    Public ReadOnly Property BackupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

    ''' <summary>True while the window was opened from the closing prompt.</summary>
    Public ReadOnly Property BExit As Boolean
        Get
            Return MdiHostVm.BExit
        End Get
    End Property

    Public ReadOnly Property SoftwareName As String
        Get
            Return If(SoftwareTitle, String.Empty)
        End Get
    End Property

    Public ReadOnly Property BackupDbName As String
        Get
            Return Path.GetFileName(DatabasePath())
        End Get
    End Property

    ''' <summary>The message to show: where the backup went, or why it failed.</summary>
    Public Function BackupDb(saveLocation As String) As String
        Try
            File.Copy(DatabasePath(), saveLocation)
            Return "The database has been backed up to " & saveLocation & "."
        Catch ex As Exception
            Return "The backup failed: " & ex.Message
        End Try
    End Function

    ''' <summary>Empty when nothing was restored.</summary>
    Public Function RestoreDb(backupFile As String) As String
        If Not IsCurrentYearBackup(backupFile) Then Return String.Empty
        File.Copy(backupFile, DatabasePath(), True)
        Return backupFile
    End Function

    ''' <summary>
    ''' True when the file is a database of this software (same Setting title) made for this year: the
    ''' major number of Setting.TitleVersion as DbUpdate writes it ("v20.1.0.1" for 2020).
    ''' </summary>
    Public Function IsCurrentYearBackup(dbFile As String) As Boolean
        Const titleAndVersion As String = "SELECT SoftwareTitle, TitleVersion FROM Setting ORDER BY Id LIMIT 1"
        Try
            Dim other = Utilities.DbUtils.ExecuteSqLiteDataset("Data Source=" & dbFile, titleAndVersion).Tables(0)
            Dim current = Query(titleAndVersion)
            Return other.Rows.Count > 0 AndAlso current.Rows.Count > 0 AndAlso
                   other.Rows(0)(0).ToString() = current.Rows(0)(0).ToString() AndAlso
                   TaxYear(other.Rows(0)(1)) = TaxYear(current.Rows(0)(1))
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function TaxYear(titleVersion As Object) As String
        Return titleVersion.ToString().TrimStart("v"c).Split("."c)(0)
    End Function
End Class
