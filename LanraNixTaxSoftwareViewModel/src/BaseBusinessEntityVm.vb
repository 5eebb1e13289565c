Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>
''' A payer or recipient: one BusinessEntity row, its TIN stored encrypted by DataEncryption so
''' the screens' lookups by encrypted TIN find it. Remembers the values last loaded or saved, for
''' IsDirty.
''' </summary>
Public MustInherit Class BaseBusinessEntityVm
    Inherits BaseVm

    Public Property Id As Integer
    Public Property BusinessEntityId As Long
    ''' <summary>The TIN as shown (for example "12-3456789"); the database holds it encrypted.</summary>
    Public Property TaxId As String = String.Empty
    Public Property IsTaxIdSsn As Boolean
    Public Property IsFormLink As Boolean
    Public Property CheckSave As String
    ''' <summary>1 when the screens must reload after the dialog closes, else 0.</summary>
    Public Property Reload As Integer
    Public Property EntityName1 As String = String.Empty
    Public Property EntityName2 As String = String.Empty
    Public Property Description As String = String.Empty
    Public Property EntityAddress As New AddressInfo
    Public Property Phone As New PhoneNumberVm
    Public Property Fax As String = String.Empty
    Public Property Email As String = String.Empty
    Public Property OfficeLocationCode As String = String.Empty
    Public Property ContactPerson As String = String.Empty
    Public Property ContactEmail As String = String.Empty
    Public Property KindOfPayer As String = String.Empty
    Public Property KindOfEmployer As String = String.Empty
    Public Property PersonNameFirst As String = String.Empty
    Public Property PersonNameMiddle As String = String.Empty
    Public Property PersonNameLast As String = String.Empty
    Public Property PersonNameSuffix As String = String.Empty
    Public Property ControlId As String = String.Empty

    Private _loaded As Dictionary(Of String, Object)

    Protected Sub New()
        _loaded = Values()
    End Sub

    Public ReadOnly Property TaxIdFormatted As String
        Get
            If String.IsNullOrEmpty(TaxId) Then Return TaxId
            Return StringUtil.GetFormattedTaxId(TaxId, IsTaxIdSsn)
        End Get
    End Property

    Public ReadOnly Property IsDirty As Boolean
        Get
            Return Values().Any(Function(v) Not Equals(v.Value, _loaded(v.Key)))
        End Get
    End Property

    ''' <summary>The BusinessEntity columns this view model writes, keyed by column name.</summary>
    Private Function Values() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"EntityName1", EntityName1}, {"EntityName2", EntityName2}, {"EntityType", EntityType()},
            {"Description", Description},
            {"AddressStreetLine1", EntityAddress.AddressLine1}, {"AddressStreetLine2", EntityAddress.AddressLine2},
            {"AddressCity", EntityAddress.City}, {"AddressStateOrProvince", EntityAddress.StateOrProvince},
            {"AddressPostalCode", EntityAddress.PostalCode}, {"AddressCountryCode", EntityAddress.CountryCode},
            {"Phone", Phone.Number}, {"Fax", Fax}, {"EMail", Email},
            {"TaxId", DataEncryption.Encrypt(TaxId)}, {"IsTaxIdSSN", IsTaxIdSsn},
            {"CompOfficeCode", OfficeLocationCode}, {"CompContactName", ContactPerson}, {"CompContactEmail", ContactEmail},
            {"CompKindOfPayer", KindOfPayer}, {"CompKindOfEmployer", KindOfEmployer},
            {"PersNameLast", PersonNameLast}, {"PersNameFirst", PersonNameFirst}, {"PersNameMiddle", PersonNameMiddle},
            {"PersNameSuffix", PersonNameSuffix}, {"ControlId", ControlId}}
    End Function

    ''' <summary>"Company" or "Person", BusinessEntity's EntityType.</summary>
    Protected MustOverride Function EntityType() As String

    ''' <summary>Fills the properties from a row holding BusinessEntity's columns and BusinessEntityId.</summary>
    Protected Sub Fill(row As DataRow)
        Dim text = Function(column As String) row(column).ToString()
        BusinessEntityId = CLng(row("BusinessEntityId"))
        EntityName1 = text("EntityName1")
        EntityName2 = text("EntityName2")
        Description = text("Description")
        EntityAddress = New AddressInfo With {
            .AddressLine1 = text("AddressStreetLine1"), .AddressLine2 = text("AddressStreetLine2"),
            .City = text("AddressCity"), .StateOrProvince = text("AddressStateOrProvince"),
            .PostalCode = text("AddressPostalCode"), .CountryCode = text("AddressCountryCode")}
        Phone = New PhoneNumberVm With {.Number = text("Phone")}
        Fax = text("Fax")
        Email = text("EMail")
        TaxId = DataEncryption.Decrypt(text("TaxId"))
        IsTaxIdSsn = text("IsTaxIdSSN") = "1" OrElse text("IsTaxIdSSN").Equals("True", StringComparison.OrdinalIgnoreCase)
        OfficeLocationCode = text("CompOfficeCode")
        ContactPerson = text("CompContactName")
        ContactEmail = text("CompContactEmail")
        KindOfPayer = text("CompKindOfPayer")
        KindOfEmployer = text("CompKindOfEmployer")
        PersonNameLast = text("PersNameLast")
        PersonNameFirst = text("PersNameFirst")
        PersonNameMiddle = text("PersNameMiddle")
        PersonNameSuffix = text("PersNameSuffix")
        ControlId = text("ControlId")
        _loaded = Values()
    End Sub

    ''' <summary>Puts back the values last saved, by loading the entity again.</summary>
    Public Sub CancelEdit()
        If Id <> 0 Then Reread()
    End Sub

    Protected MustOverride Sub Reread()

    ''' <summary>Writes the BusinessEntity row, inserting it when new, and returns its Id.</summary>
    Protected Function SaveEntity() As Long
        Dim values = Me.Values()
        Dim parameters = values.Select(Function(v) New SQLiteParameter("@" & v.Key, If(v.Value, String.Empty))).ToList()
        If BusinessEntityId = 0 Then
            BusinessEntityId = CLng(Query("INSERT INTO BusinessEntity (" & String.Join(", ", values.Keys) & ") VALUES (" &
                String.Join(", ", values.Keys.Select(Function(k) "@" & k)) & "); SELECT last_insert_rowid();", parameters.ToArray()).Rows(0)(0))
        Else
            parameters.Add(New SQLiteParameter("@Id", BusinessEntityId))
            Execute("UPDATE BusinessEntity SET " & String.Join(", ", values.Keys.Select(Function(k) k & " = @" & k)) & " WHERE Id = @Id", parameters.ToArray())
        End If
        _loaded = values
        Return BusinessEntityId
    End Function

    ''' <summary>Saves the entity; returns the messages of what failed (none when saved).</summary>
    Public MustOverride Function Update() As Dictionary(Of String, String)

    ''' <summary>Deletes the entity with everything that belongs to it.</summary>
    Public MustOverride Sub Delete()

    ''' <summary>
    ''' Deletes the rows of every IrsFormData table that has the column, where the column's value
    ''' is in the list ids gives (SQL taking the parameter that parameter makes).
    ''' </summary>
    Protected Shared Sub DeleteForms(column As String, ids As String, parameter As Func(Of SQLiteParameter))
        For Each t As DataRow In Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name LIKE 'IrsFormData%'").Rows
            Dim table = t(0).ToString()
            If Query("PRAGMA table_info(" & table & ")").AsEnumerable().Any(Function(c) c("name").ToString().Equals(column, StringComparison.OrdinalIgnoreCase)) Then
                Execute("DELETE FROM " & table & " WHERE " & column & " IN (" & ids & ")", parameter())
            End If
        Next
    End Sub
End Class
