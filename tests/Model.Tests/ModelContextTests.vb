Imports System.Data.SQLite
Imports System.IO
Imports LanraNix.TaxSoftware.Model
Imports LanraNix.Utilities

''' <summary>
''' The model's Entity Framework contexts on a fresh copy of the shipped database, brought up to date by
''' the start's update scripts they read.
''' </summary>
Public Class ModelContextTests

    ''' <summary>
    ''' This is a direct path to the copy, used with DbUtils where the named connection strings are
    ''' not involved.
    ''' </summary>
    Private ReadOnly _connection As String

    Public Sub New()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim copy = Path.Combine(folder, "Database", "DataFile", "TaxSoftware_2020.db")
        Directory.CreateDirectory(Path.GetDirectoryName(copy))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), copy)
        ' The named connection strings open |DataDirectory|/Database/DataFile/TaxSoftware_2020.db.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        _connection = "data source=" & copy
        ' Runs the update script that adds the preparer's e-file option. The OptionToEfile that
        ' Container_ReadsTheSeededPreparer asserts is read only after this script has run.
        DbUtils.ExecuteSqLiteNonQuery(_connection, QueryBuilder.CreateOptionToEfilePreparer)
    End Sub

    <Fact>
    Public Sub Container_ReadsTheSeededPreparer()
        Using db As New TaxSoftwareDBModelContainer()
            ' Single fails unless the shipped database holds exactly one preparer row.
            Dim preparer = db.Preparers.Single()
            Assert.Equal("LSL", preparer.ProductName)
            Assert.Equal("NotNow", preparer.OptionToEfile)
            Assert.Equal(True, preparer.hasTutorials)
        End Using
    End Sub

    <Fact>
    Public Sub Container_SavesARecipientThatDbUtilsReads()
        ' Id is left unset. SaveChanges fills it with the database-generated key, and the SELECT
        ' below looks the row up by that key.
        Dim recipient As New Recipient With {.RecipientEntityId = 7, .FilerId = 3, .FilerRecipientNumber = "R-1"}
        Using db As New TaxSoftwareDBModelContainer()
            db.Recipients.Add(recipient)
            db.SaveChanges()
        End Using

        Dim rows = DbUtils.ExecuteSqLiteDataset(_connection, "SELECT RecipientEntityId, FilerId, FilerRecipientNumber FROM Recipient WHERE Id = @Id;",
                                                {New SQLiteParameter("@Id", recipient.Id)}).Tables(0).Rows
        Assert.Equal(1, rows.Count)
        ' SQLite returns integer columns as Int64, hence the Long literals.
        Assert.Equal(7L, rows(0)("RecipientEntityId"))
        Assert.Equal(3L, rows(0)("FilerId"))
        Assert.Equal("R-1", rows(0)("FilerRecipientNumber"))
    End Sub

End Class
