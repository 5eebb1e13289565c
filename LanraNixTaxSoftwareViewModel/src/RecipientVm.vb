Imports System.ComponentModel
Imports System.Data.SQLite

''' <summary>A recipient (Recipient row and its BusinessEntity) of a payer.</summary>
Public Class RecipientVm
    Inherits BaseBusinessEntityVm

    ''' <summary>
    ''' Both tables have an Id column, so the two aliases keep them apart. Load takes RecipientId as
    ''' this object's Id.
    ''' </summary>
    Private Const SelectRecipients As String =
        "SELECT BusinessEntity.*, BusinessEntity.Id AS BusinessEntityId, Recipient.Id AS RecipientId FROM Recipient " &
        "JOIN BusinessEntity ON BusinessEntity.Id = Recipient.RecipientEntityId"

    ''' <summary>
    ''' Update refuses to save while this is Nothing or has Id 0.
    ''' </summary>
    Public Property ParentFilerVm As FilerVm
    ''' <summary>The company name the forms print (BusinessEntity's EntityName2).</summary>
    Public Property ParentCompany As String

    Public Sub New()
    End Sub

    ''' <summary>A recipient of the payer, loaded when recipientId is not 0.</summary>
    Public Sub New(mdiHostVm As MdiHostVm, filerVm As FilerVm, recipientId As Integer)
        ' Id is set before Reread because Reread selects by Id. 0 means a new recipient, and
        ' nothing is read.
        ParentFilerVm = filerVm
        Id = recipientId
        If recipientId <> 0 Then Reread()
    End Sub

    Protected Overrides Function EntityType() As String
        Return "Person"
    End Function

    Public ReadOnly Property AllName As String
        Get
            ' Blank parts are skipped, so no double spaces appear; when all parts are blank the
            ' result is "".
            Return String.Join(" ", {PersonNameFirst, PersonNameMiddle, PersonNameLast, PersonNameSuffix}.Where(Function(n) Not String.IsNullOrWhiteSpace(n)))
        End Get
    End Property

    Public ReadOnly Property TaxIdAndEntityName As String
        Get
            ' A Nothing TaxId joins as empty, leaving a leading space.
            Return TaxId & " " & AllName
        End Get
    End Property

    Public ReadOnly Property AvailableCompanyName As String
        Get
            Return If(EntityName2, String.Empty)
        End Get
    End Property

    ''' <summary>The payer's recipients, ordered by name.</summary>
    Friend Shared Function LoadAll(filer As FilerVm) As BindingList(Of RecipientVm)
        Dim list As New BindingList(Of RecipientVm)
        ' Recipient.Id breaks ties between equal names, so the order stays the same from one load
        ' to the next.
        For Each row As DataRow In Query(SelectRecipients & " WHERE Recipient.FilerId = @FilerId ORDER BY PersNameLast, PersNameFirst, Recipient.Id",
                                         New SQLiteParameter("@FilerId", filer.Id)).Rows
            Dim recipient As New RecipientVm With {.ParentFilerVm = filer}
            recipient.Load(row)
            list.Add(recipient)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Id is set after Fill, so whatever Fill leaves there, it ends as the Recipient row's Id.
    ''' ParentCompany then starts equal to the stored company name.
    ''' </summary>
    Private Sub Load(row As DataRow)
        Fill(row)
        Id = CInt(row("RecipientId"))
        ParentCompany = EntityName2
    End Sub

    Protected Overrides Sub Reread()
        Dim rows = Query(SelectRecipients & " WHERE Recipient.Id = @Id", New SQLiteParameter("@Id", Id)).Rows
        ' When the row is gone, the object keeps its current values.
        If rows.Count > 0 Then Load(rows(0))
    End Sub

    ''' <summary>The recipients' entities holding this encrypted TIN, other than entity businessId.</summary>
    Public Function GetRecipientByTaxId(encryptedTaxId As String, businessId As Long) As DataTable
        ' Excluding businessId keeps an entity from matching itself when duplicates are checked.
        ' Matches are listed newest Id first.
        Return Query("SELECT * FROM BusinessEntity WHERE TaxId = @TaxId AND Id <> @Id AND Id IN (SELECT RecipientEntityId FROM Recipient) ORDER BY Id DESC",
                     New SQLiteParameter("@TaxId", encryptedTaxId), New SQLiteParameter("@Id", businessId))
    End Function

    Public Overrides Function Update() As Dictionary(Of String, String)
        Dim messages As New Dictionary(Of String, String)
        ' The check comes before any write, so a missing payer saves nothing.
        If ParentFilerVm Is Nothing OrElse ParentFilerVm.Id = 0 Then
            messages.Add("Validation payer|rpayer", "Please select a payer for this recipient.")
            Return messages
        End If
        Try
            ' SaveEntity runs first so BusinessEntityId exists for the insert. The Recipient row
            ' is inserted only while Id is 0, and later saves only rewrite the entity.
            SaveEntity()
            If Id = 0 Then
                Id = CInt(Query("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@EntityId, @FilerId); SELECT last_insert_rowid();",
                                New SQLiteParameter("@EntityId", BusinessEntityId), New SQLiteParameter("@FilerId", ParentFilerVm.Id)).Rows(0)(0))
            End If
            ParentCompany = EntityName2
        Catch ex As SQLiteException
            messages.Add("Database|rsave", ex.Message)
        End Try
        Return messages
    End Function

    ''' <summary>Deletes the recipient and every form of theirs.</summary>
    Public Overrides Sub Delete()
        ' The lambda gives each statement its own parameter object. The forms go first, then the
        ' Recipient row, then its entity.
        Dim recipientId = Function() New SQLiteParameter("@RecipientId", Id)
        DeleteForms("RecipientId", "@RecipientId", recipientId)
        Execute("DELETE FROM Recipient WHERE Id = @RecipientId", recipientId())
        Execute("DELETE FROM BusinessEntity WHERE Id = @Id", New SQLiteParameter("@Id", BusinessEntityId))
    End Sub
End Class
