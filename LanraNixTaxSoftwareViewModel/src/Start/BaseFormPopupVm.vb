Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>
''' Reads payers, recipients, state IDs and the e-file account from another copy of the database
''' (the prior-year file) and copies all payers, or one, with their recipients into this one.
''' Copied entities are marked in BusinessEntity.Description ("RollOverP" / "RollOverR" and the
''' Id in the other file) until ResetBusinessEntityDescription clears the marks.
''' </summary>
Public MustInherit Class BaseFormPopupVm
    Inherits BaseVm

    Public Const WrongDatabase As String = "This DB file is not a corrrect database."

    ''' <summary>
    ''' The same column list feeds both the SELECT from the other file and the INSERT here, so
    ''' values land in matching columns; Id is left out so each copied entity gets a new Id in this
    ''' database, and Description is appended separately to carry the rollover mark.
    ''' </summary>
    Private Const EntityColumns As String = "EntityName1, EntityName2, EntityType, AddressStreetLine1, AddressStreetLine2, AddressCity,
        AddressStateOrProvince, AddressPostalCode, AddressCountryCode, Phone, Fax, EMail, TaxId, IsTaxIdSSN, CompOfficeCode,
        CompContactName, CompContactEmail, CompKindOfPayer, CompKindOfEmployer, CompIsSelfComp, PersNameLast, PersNameFirst,
        PersNameMiddle, PersNameSuffix, ControlId, StateId"

    ''' <summary>The other database, set by the Link calls.</summary>
    Private _otherDb As String

    ''' <summary>
    ''' Compares the first 16 bytes with the SQLite file header, "SQLite format 3" followed by a
    ''' zero byte; a file shorter than 16 bytes is not a database.
    ''' </summary>
    Public Function IsSqliteDb(dbFile As String) As Boolean
        Dim header(15) As Byte
        Using stream = IO.File.OpenRead(dbFile)
            If stream.Read(header, 0, 16) < 16 Then Return False
        End Using
        Return Text.Encoding.ASCII.GetString(header) = "SQLite format 3" & ChrW(0)
    End Function

    Public Function LinkPreviousBusinessEntity(dbFile As String, ByRef dt As DataTable) As String
        ' The file is stored before reading, so the later copy and list calls use this same file.
        _otherDb = dbFile
        Try
            dt = ReadOther("SELECT * FROM BusinessEntity")
        Catch ex As Exception
            ' Only this Link call catches a read failure; dt then keeps whatever the caller passed
            ' in.
            Return WrongDatabase
        End Try
        Return CountText(dt)
    End Function

    ''' <summary>CompanyId is the payer's Filer Id there; TaxIdAndName is what the lists show.</summary>
    Public Function LinkPreviousPayers(dbFile As String, ByRef dt As DataTable) As String
        _otherDb = dbFile
        dt = ReadOther("SELECT f.Id AS CompanyId, b.TaxId, b.EntityName1 AS Name, b.AddressCity AS City, b.AddressStateOrProvince AS State
                          FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId ORDER BY b.EntityName1")
        ' The column is added after the fill, and each row gets the readable TIN, two spaces and
        ' the name, such as "TIN  Name".
        dt.Columns.Add("TaxIdAndName", GetType(String))
        For Each row As DataRow In dt.Rows
            row("TaxIdAndName") = ShownTaxId(row("TaxId").ToString()) & "  " & row("Name").ToString()
        Next
        Return CountText(dt)
    End Function

    Public Function LinkPreviousRecipients(dbFile As String, ByRef dt As DataTable) As String
        _otherDb = dbFile
        ' Nothing binds @id as NULL, so the "@id IS NULL" test lets every recipient through.
        dt = ReadRecipients(Nothing)
        Return CountText(dt)
    End Function

    ''' <summary>
    ''' This does not set the file, so a Link call must come first; payerId is the CompanyId that
    ''' LinkPreviousPayers listed.
    ''' </summary>
    Public Function ListOfRecipientsPerPayer(payerId As String, ByRef dt As DataTable) As String
        dt = ReadRecipients(payerId)
        Return CountText(dt)
    End Function

    Public Function LinkPreviousEfile(dbFile As String, ByRef dt As DataTable) As String
        _otherDb = dbFile
        dt = ReadOther("SELECT UserId, PartnerWebsite, IsAccountCreated, IsUsed FROM Preparer")
        Return CountText(dt)
    End Function

    Public Function LinkPreviousStateId(dbFile As String, ByRef dt As DataTable) As String
        _otherDb = dbFile
        dt = ReadOther("SELECT StateCode, StateID, FilerID FROM StateCode")
        Return CountText(dt)
    End Function

    ''' <summary>True when this database already holds a payer with the same TIN.</summary>
    Public Function PayerExist(payerId As String) As Boolean
        ' payerId is a Filer Id in the other file; its entity's TaxId is matched to this
        ' database's payers by the stored text, so both sides must hold the same stored value.
        Return CInt(WithOther("SELECT COUNT(*) FROM other.Filer pf JOIN other.BusinessEntity pb ON pb.Id = pf.FilerEntityId
                                 JOIN BusinessEntity b ON b.TaxId = pb.TaxId JOIN Filer f ON f.FilerEntityId = b.Id
                                WHERE pf.Id = @id", True, payerId)) > 0
    End Function

    Public Sub ResetBusinessEntityDescription()
        ' This clears the payer and recipient marks together, so recipients must be copied before
        ' it runs.
        Execute("UPDATE BusinessEntity SET Description = NULL WHERE Description LIKE 'RollOver%'")
    End Sub

    Public Sub CreateBusinessEntityAllPayers()
        CopyPayers(Nothing)
    End Sub

    Public Sub CreateBusinessEntitySinglePayer(payerId As String)
        CopyPayers(payerId)
    End Sub

    ''' <summary>
    ''' Only recipients whose payer already carries a RollOverP mark are copied, so a payer copy
    ''' must come first.
    ''' </summary>
    Public Sub CreateBusinessEntityAllRecipients()
        CopyRecipients(Nothing)
    End Sub

    Public Sub CreateBusinessEntityRecipientsOfOnePayer(payerId As String)
        CopyRecipients(payerId)
    End Sub

    ''' <summary>
    ''' Takes the other file's e-file account when this database has none: what account creation
    ''' writes (UpdateEfileAccount), the e-mail and the IsAccountCreated and IsUsed flags.
    ''' </summary>
    Public Sub CreateEfileAccountforPreparer()
        ' When the other file has no Preparer row, the last subquery yields NULL and no row is
        ' updated; every Preparer row here without an account is updated.
        WithOther("UPDATE Preparer SET PreparerEmail = (SELECT PreparerEmail FROM other.Preparer ORDER BY Id LIMIT 1),
                          IsAccountCreated = (SELECT IsAccountCreated FROM other.Preparer ORDER BY Id LIMIT 1),
                          IsUsed = (SELECT IsUsed FROM other.Preparer ORDER BY Id LIMIT 1)
                    WHERE IFNULL(IsAccountCreated, 0) = 0 AND
                          (SELECT IsAccountCreated = 1 AND IFNULL(PreparerEmail, '') <> '' FROM other.Preparer ORDER BY Id LIMIT 1)", False, Nothing)
    End Sub

    Private Sub CopyPayers(payerId As String)
        ' Each copied payer entity is marked with the other file's Filer Id; Filer 7 there gives
        ' "RollOverP7". A NULL @id copies every payer.
        WithOther("INSERT INTO BusinessEntity (" & EntityColumns & ", Description)
                   SELECT " & EntityColumns & ", 'RollOverP' || f.Id FROM other.Filer f JOIN other.BusinessEntity b ON b.Id = f.FilerEntityId
                    WHERE @id IS NULL OR f.Id = @id", False, payerId)
        ' The IS NOT NULL filter matters, because a NULL inside NOT IN would make the test match
        ' no row and no Filer would be created.
        Execute("INSERT INTO Filer (FilerEntityId) SELECT Id FROM BusinessEntity
                  WHERE Description LIKE 'RollOverP%' AND Id NOT IN (SELECT FilerEntityId FROM Filer WHERE FilerEntityId IS NOT NULL)")
        ' The state IDs still name the other file's FilerID; the mark maps it to the new Filer.
        ' For example, FilerID 7 finds "RollOverP7" and then the Filer whose FilerEntityId is that
        ' entity.
        WithOther("INSERT INTO StateCode (StateCode, StateID, FilerID)
                   SELECT s.StateCode, s.StateID, f.Id FROM other.StateCode s
                     JOIN BusinessEntity b ON b.Description = 'RollOverP' || s.FilerID JOIN Filer f ON f.FilerEntityId = b.Id
                    WHERE @id IS NULL OR s.FilerID = @id", False, payerId)
    End Sub

    Private Sub CopyRecipients(payerId As String)
        ' The RollOverR mark guards against copying the same recipient entity twice.
        WithOther("INSERT INTO BusinessEntity (" & EntityColumns & ", Description)
                   SELECT " & EntityColumns & ", 'RollOverR' || r.Id FROM other.Recipient r JOIN other.BusinessEntity b ON b.Id = r.RecipientEntityId
                    WHERE (@id IS NULL OR r.FilerId = @id) AND EXISTS (SELECT 1 FROM BusinessEntity p WHERE p.Description = 'RollOverP' || r.FilerId)
                      AND NOT EXISTS (SELECT 1 FROM BusinessEntity x WHERE x.Description = 'RollOverR' || r.Id)", False, payerId)
        ' This links every marked recipient entity that has no Recipient row yet to the new Filer
        ' of its marked payer, whichever payer was asked for.
        WithOther("INSERT INTO Recipient (RecipientEntityId, FilerId, FilerRecipientNumber)
                   SELECT nb.Id, f.Id, r.FilerRecipientNumber FROM other.Recipient r
                     JOIN BusinessEntity nb ON nb.Description = 'RollOverR' || r.Id
                     JOIN BusinessEntity pb ON pb.Description = 'RollOverP' || r.FilerId JOIN Filer f ON f.FilerEntityId = pb.Id
                    WHERE NOT EXISTS (SELECT 1 FROM Recipient x WHERE x.RecipientEntityId = nb.Id)", False, payerId)
    End Sub

    Private Function ReadRecipients(payerId As String) As DataTable
        ' CompanyId is the other file's Filer Id, the same key that LinkPreviousPayers lists.
        Dim dt = ReadOther("SELECT r.Id AS RecipientId, r.FilerId AS CompanyId, b.TaxId, b.EntityName1 AS Name, b.AddressCity AS City,
                                   b.AddressStateOrProvince AS State
                              FROM Recipient r JOIN BusinessEntity b ON b.Id = r.RecipientEntityId
                             WHERE @id IS NULL OR r.FilerId = @id ORDER BY b.EntityName1", New SQLiteParameter("@id", If(CObj(payerId), DBNull.Value)))
        For Each row As DataRow In dt.Rows
            row("TaxId") = ShownTaxId(row("TaxId").ToString())
        Next
        Return dt
    End Function

    Private Function ReadOther(sql As String, ParamArray parameters As SQLiteParameter()) As DataTable
        ' The other file is opened on its own connection, so these reads never touch this
        ' database.
        Return DbUtils.ExecuteSqLiteDataset("Data Source=" & _otherDb, sql, parameters).Tables(0)
    End Function

    ''' <summary>Runs sql on this database with the other one attached as "other".</summary>
    Private Function WithOther(sql As String, scalar As Boolean, payerId As String) As Object
        Using conn As New SQLiteConnection(ConnectionString())
            conn.Open()
            ' The attach is made on the same connection that runs the script, so the "other."
            ' names resolve; it lasts only as long as that connection.
            Using attach As New SQLiteCommand("ATTACH DATABASE @file AS other", conn)
                attach.Parameters.AddWithValue("@file", _otherDb)
                attach.ExecuteNonQuery()
            End Using
            Using cmd As New SQLiteCommand(sql, conn)
                cmd.Parameters.AddWithValue("@id", If(CObj(payerId), DBNull.Value))
                ' A scalar call returns the query's first value, such as PayerExist's count;
                ' otherwise it returns the number of affected rows.
                Return If(scalar, cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
            End Using
        End Using
    End Function

    ''' <summary>TINs are stored encrypted; one that is not is shown as it is.</summary>
    Private Shared Function ShownTaxId(taxId As String) As String
        Try
            ' A value that cannot be decrypted throws here and is returned unchanged.
            Return DataEncryption.Decrypt(taxId)
        Catch ex As Exception
            Return taxId
        End Try
    End Function

    Private Shared Function CountText(dt As DataTable) As String
        ' Three rows give "3"; no rows give an empty string.
        Return If(dt.Rows.Count > 0, dt.Rows.Count.ToString(), String.Empty)
    End Function
End Class
