Imports System.Data.SQLite
Imports System.Reflection
Imports LanraNix.Utilities

''' <summary>
''' The 1096 transmittal of one payer for one form type. Its totals (form count, federal tax
''' withheld, total reported) come from the payer's saved forms of that type through QueryBuilder's
''' Get&lt;form&gt;DataForAll query; saving writes them to TEMP1096 and from there to the payer's
''' IrsFormData1096 row for the type, with the contact typed on the form.
''' </summary>
Public Class IrsForm1096Vm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1096),
            "yP_EMAIL=ContactEmail;yP_FAX=ContactFaxNum;yP_CONTACT=ContactName;yP_PHONE=ContactNum;" &
            "FederalTaxWithheld=Federal;TotalReportedAmount=TotalAmout;")
    End Sub

    Public Property ContactEmail As String
    Public Property ContactFaxNum As String
    Public Property ContactName As String
    Public Property ContactNum As String
    Public Property Federal As String
    Public Property TotalAmout As String

    ''' <summary>
    ''' The totals query of a form table, e.g. IrsFormData1099Misc gives Get1099MiscDataForAll;
    ''' filing 0 counts e-filed forms, 1 paper forms, anything else all.
    ''' </summary>
    Friend Shared Function TotalsSql(taxForm As String, filing As Integer) As String
        Dim method = GetType(QueryBuilder).GetMethod("Get" & taxForm.Substring("IrsFormData".Length) & "DataForAll",
                                                     BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
        If method Is Nothing Then Return Nothing
        Return CStr(method.Invoke(Nothing, New Object() {CStr(filing)}))
    End Function

    ''' <summary>
    ''' Fills DtTax with the payer's totals for the form table taxForm (totalForms,
    ''' FederalIncomeTaxWithheld, TotalAmount); no row when the payer has no such form.
    ''' </summary>
    Public Shadows Function RetrieveTaxData(taxForm As String, filerId As Integer, Optional filing As Integer = 2) As DataTable
        CurrFilerId = filerId
        Dim sql = TotalsSql(taxForm, filing)
        DtTax = If(sql Is Nothing, New DataTable,
                   Query("SELECT * FROM (" & sql & ") WHERE totalForms > 0", New SQLiteParameter("@FilerId", filerId)))
        Return DtTax
    End Function

    ''' <summary>
    ''' Recomputes the totals of taxForm from the saved forms and stores them, with the contact,
    ''' as the payer's pending (FILING 'P') 1096 of that type; the contact also becomes the payer's, which the form shows.
    ''' </summary>
    Public Overloads Function UpdateTaxData(taxForm As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        Dim sql = If(String.IsNullOrEmpty(taxForm), Nothing, TotalsSql(taxForm, 2))
        If sql Is Nothing Then
            result.Add("TaxForm", "Please choose the type of form this 1096 transmits.")
            Return result
        End If
        Try
            Dim flag = "IsFiled" & taxForm.Substring("IrsFormData".Length)
            Execute("DELETE FROM TEMP1096")
            Execute("INSERT INTO TEMP1096 (FilerId, totalForms, FederalIncomeTaxWithheld, TotalAmount, WithNEC) SELECT @FilerId, totalForms, FederalIncomeTaxWithheld, TotalAmount, WithNEC FROM (" & sql & ")",
                    New SQLiteParameter("@FilerId", CurrFilerId))
            Execute(QueryBuilder.DeleteTax1096(CurrFilerId, flag))
            Execute(QueryBuilder.Create1096(flag))
            Dim values = MappedValues()
            Execute("UPDATE IrsFormData1096 SET yP_CONTACT = @Contact, yP_PHONE = @Phone, yP_FAX = @Fax, yP_EMAIL = @Email, " &
                    "IsNonEeCompensationOn1099Misc = (SELECT IfNull(MAX(WithNEC), 0) FROM TEMP1096) " &
                    "WHERE FilerId = @FilerId AND FILING = 'P' AND " & flag & " = 1",
                    New SQLiteParameter("@Contact", values("yP_CONTACT")), New SQLiteParameter("@Phone", values("yP_PHONE")),
                    New SQLiteParameter("@Fax", values("yP_FAX")), New SQLiteParameter("@Email", values("yP_EMAIL")),
                    New SQLiteParameter("@FilerId", CurrFilerId))
            SaveFilerContact(CurrFilerId, ContactName, ContactNum, ContactFaxNum, ContactEmail)
        Catch ex As Exception
            result.Add("Database", ex.Message)
        End Try
        Return result
    End Function

End Class
