Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Windows.Forms

''' <summary>A payer (Filer row and its BusinessEntity) with its recipients.</summary>
Public Class FilerVm
    Inherits BaseBusinessEntityVm

    Friend Const SelectFilers As String =
        "SELECT BusinessEntity.*, BusinessEntity.Id AS BusinessEntityId, Filer.Id AS FilerId FROM Filer " &
        "JOIN BusinessEntity ON BusinessEntity.Id = Filer.FilerEntityId"

    Public Property Recipients As New BindingList(Of RecipientVm)

    Public Sub New()
    End Sub

    ''' <summary>The payer with this Id, loaded when it is not 0.</summary>
    Public Sub New(mdiHostVm As MdiHostVm, filerId As Integer)
        If filerId <> 0 Then GetTaxPayerData(filerId)
    End Sub

    ''' <summary>The payer with this Id and its recipients; the text argument is not used.</summary>
    Public Sub New(mdiHostVm As MdiHostVm, filerId As Integer, text As String)
        If filerId <> 0 Then GetPayerRecipientData(filerId)
    End Sub

    Protected Overrides Function EntityType() As String
        Return "Company"
    End Function

    Public ReadOnly Property CountOfRecipients As Integer
        Get
            Return Recipients.Count
        End Get
    End Property

    ''' <summary>"location code - name", the payer lists' display text; empty for the blank entry.</summary>
    Public ReadOnly Property LocationAndName As String
        Get
            If Id = 0 Then Return String.Empty
            Return OfficeLocationCode & " - " & EntityName1
        End Get
    End Property

    Public ReadOnly Property FullPayerName As String
        Get
            Return (EntityName1 & " " & EntityName2).Trim()
        End Get
    End Property

    ''' <summary>The address, read for its CountryCode.</summary>
    Public ReadOnly Property CountryCode As AddressInfo
        Get
            Return EntityAddress
        End Get
    End Property

    ''' <summary>The address, read for its StateOrProvince.</summary>
    Public ReadOnly Property StateOrProvince As AddressInfo
        Get
            Return EntityAddress
        End Get
    End Property

    ''' <summary>Every payer, ordered by name.</summary>
    Friend Shared Function LoadAll() As BindingList(Of FilerVm)
        Dim list As New BindingList(Of FilerVm)
        For Each row As DataRow In Query(SelectFilers & " ORDER BY EntityName1, Filer.Id").Rows
            Dim filer As New FilerVm
            filer.Load(row)
            list.Add(filer)
        Next
        Return list
    End Function

    Private Sub Load(row As DataRow)
        Fill(row)
        Id = CInt(row("FilerId"))
    End Sub

    ''' <summary>Loads the payer's own data; False when no such payer exists.</summary>
    Public Function GetTaxPayerData(filerId As Integer) As Boolean
        Dim rows = Query(SelectFilers & " WHERE Filer.Id = @Id", New SQLiteParameter("@Id", filerId)).Rows
        If rows.Count = 0 Then Return False
        Load(rows(0))
        Return True
    End Function

    ''' <summary>Loads the payer and its recipients.</summary>
    Public Sub GetPayerRecipientData(filerId As Integer)
        GetData(filerId)
    End Sub

    ''' <summary>Loads the payer and its recipients; Nothing when no such payer exists.</summary>
    Public Function GetData(filerId As Integer) As FilerVm
        If Not GetTaxPayerData(filerId) Then Return Nothing
        Recipients = RecipientVm.LoadAll(Me)
        Return Me
    End Function

    Protected Overrides Sub Reread()
        GetTaxPayerData(Id)
    End Sub

    Public Overrides Function Update() As Dictionary(Of String, String)
        Dim messages As New Dictionary(Of String, String)
        Try
            SaveEntity()
            If Id = 0 Then
                Id = CInt(Query("INSERT INTO Filer (FilerEntityId) VALUES (@EntityId); SELECT last_insert_rowid();",
                                New SQLiteParameter("@EntityId", BusinessEntityId)).Rows(0)(0))
            End If
        Catch ex As SQLiteException
            messages.Add("Database|rsave", ex.Message)
        End Try
        Return messages
    End Function

    ''' <summary>Deletes the payer, its State IDs, its recipients and every form of theirs.</summary>
    Public Overrides Sub Delete()
        Dim filerId = Function() New SQLiteParameter("@FilerId", Id)
        DeleteForms("RecipientId", "SELECT Id FROM Recipient WHERE FilerId = @FilerId", filerId)
        DeleteForms("FilerId", "@FilerId", filerId)
        Execute("DELETE FROM BusinessEntity WHERE Id IN (SELECT RecipientEntityId FROM Recipient WHERE FilerId = @FilerId)", filerId())
        Execute(LanraNix.Utilities.QueryBuilder.DeleteRecipientsOfFiler, filerId())
        Execute("DELETE FROM StateCode WHERE FilerID = @FilerId", filerId())
        Execute("DELETE FROM Filer WHERE Id = @FilerId", filerId())
        Execute("DELETE FROM BusinessEntity WHERE Id = @Id", New SQLiteParameter("@Id", BusinessEntityId))
        Recipients.Clear()
    End Sub

    ''' <summary>Completes the typed text with the first list entry that starts with it.</summary>
    Public Sub AutoCompleteCombo_KeyUp(combo As ComboBox, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Back, Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete, Keys.Home, Keys.End, Keys.ShiftKey, Keys.Tab
                Return
        End Select
        Dim typed = combo.Text
        Dim index = combo.FindString(typed)
        If typed = String.Empty OrElse index < 0 Then Return
        combo.SelectedIndex = index
        combo.SelectionStart = typed.Length
        combo.SelectionLength = combo.Text.Length - typed.Length
    End Sub

    ''' <summary>Selects the entry the text names, or the first that starts with it.</summary>
    Public Sub AutoCompleteCombo_Leave(combo As ComboBox)
        Dim index = combo.FindStringExact(combo.Text)
        If index < 0 Then index = combo.FindString(combo.Text)
        If index >= 0 Then combo.SelectedIndex = index
    End Sub
End Class
