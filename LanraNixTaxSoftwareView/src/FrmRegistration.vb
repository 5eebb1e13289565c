Imports System.Configuration
Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' Registration: the preparer's name, address and contact, kept in the Preparer row, which is
''' then marked registered.
''' </summary>
Public Class FrmRegistration

    Private ReadOnly _connection As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()

    ''' <summary>
    ''' Pairs each Preparer column with its text box. Both the load and the UPDATE walk this list,
    ''' so a pair added here is read and saved alike.
    ''' </summary>
    Private ReadOnly Property Fields As (Column As String, Box As TextBox)()
        Get
            Return {("PreparerFirstName", txtFirstName), ("PreparerLastName", txtLastName), ("PreparerName2", txtCompany),
                    ("PreparerAddress1", txtAddress1), ("PreparerAddress2", txtAddress2), ("PreparerCity", txtCity),
                    ("PreparerState", txtState), ("PreparerZipCode", txtZipCode), ("PreparerPhone", txtPhone),
                    ("PreparerPhoneExt", txtPhoneExt), ("PreparerFax", txtFax), ("PreparerEmail", txtEmail)}
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Register " & BaseVm.SoftwareTitle
        ' Only the first row is used. With no row, the boxes keep whatever text they had.
        Dim preparer = DbUtils.ExecuteSqLiteDataset(_connection, QueryBuilder.GetPreparer).Tables(0)
        If preparer.Rows.Count = 0 Then Return
        For Each field In Fields
            ' A DBNull column becomes an empty string through ToString.
            field.Box.Text = preparer.Rows(0)(field.Column).ToString()
        Next
    End Sub

    Private Sub cmdRegister_Click(sender As Object, e As EventArgs) Handles cmdRegister.Click
        ' Only the first name, last name and email are required. Text that is only spaces counts
        ' as empty.
        If txtFirstName.Text.Trim() = String.Empty OrElse txtLastName.Text.Trim() = String.Empty OrElse txtEmail.Text.Trim() = String.Empty Then
            MsgBox("Please enter your first name, last name and email address.", MsgBoxStyle.Exclamation, Text)
            Return
        End If
        ' Any email error is listed in a MessagePresenter dialog, and nothing is saved.
        Dim errors = New RecipientAndFilerValidator().EmailValid(txtEmail.Text.Trim())
        If errors.Count > 0 Then
            Call New MessagePresenter(errors).ShowDialog()
            Return
        End If
        ' The UPDATE has no WHERE clause, so it writes to every Preparer row. Each value is
        ' trimmed and passed as a parameter named after its column, for example @PreparerCity.
        ' IsRegistered is set to 1 in the same statement.
        DbUtils.ExecuteSqLiteNonQuery(_connection,
            "UPDATE Preparer SET " & String.Join(", ", Fields.Select(Function(f) f.Column & " = @" & f.Column)) & ", IsRegistered = 1",
            Fields.Select(Function(f) New SQLiteParameter("@" & f.Column, f.Box.Text.Trim())).ToArray())
        MsgBox("Thank you for registering.", MsgBoxStyle.Information, Text)
        Close()
    End Sub
End Class
