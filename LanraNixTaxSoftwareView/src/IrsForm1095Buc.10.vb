' Adds input handling to the partial 1095-B entry control: it formats covered-individual TINs, the
' employer EIN and US postal codes as they are typed, checks and reformats dates of birth when a
' field is left, and handles the void and corrected check boxes. Key filtering depends on the
' shared _changeCode field, and the void path reaches into the parent DataList form. The country
' list is loaded from a SQLite query. GetSplitDate and ChkDate form a separate date validator:
' ChkDate uses GetSplitDate to split a date string into its parts.
Option Explicit On

Imports System.Runtime.CompilerServices
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only digits get through (e.Handled blocks the rest), and the dash is appended before the
    ''' typed digit is inserted. Because VB's And binds tighter than Or, the length-3 test stands
    ''' alone, while the key exclusions apply only to the length-6 case. Example: "123" plus "4"
    ''' gives "123-4", and "123-45" plus "6" gives "123-45-6".
    ''' </summary>
    Private Sub IrsFormFilerChange_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtL17_TIN.KeyPress, txtL18_TIN.KeyPress,
         txtL19_TIN.KeyPress, txtL20_TIN.KeyPress, txtL21_TIN.KeyPress, txtL22_TIN.KeyPress, txtL23_TIN.KeyPress, txtL24_TIN.KeyPress, txtL25_TIN.KeyPress, txtL26_TIN.KeyPress, txtL27_TIN.KeyPress,
         txtL28_TIN.KeyPress, txtL29_TIN.KeyPress, txtL30_TIN.KeyPress, txtL31_TIN.KeyPress, txtL32_TIN.KeyPress, txtL33_TIN.KeyPress, txtL34_TIN.KeyPress
        ' After Backspace, no key filtering or dash insertion happens.
        If _changeCode <> Keys.Back Then
            If Not Char.IsNumber(e.KeyChar) Then
                e.Handled = True
            End If
            ' sender is typed Object, so .text and .SelectionStart are resolved by late binding at
            ' run time; the Len minus Len(Replace) expression counts the dashes already present.
            If (sender.text.Length = 3 And Len(sender.text) - Len(Replace((sender.text), "-", "")) = 0) _
           Or (sender.text.Length = 6 And Len(sender.text) - Len(Replace((sender.text), "-", "")) = 1) _
           And Not e.KeyChar = ChrW(Keys.Back) And Not e.KeyChar = "." And Not e.KeyChar = "-" Then
                sender.text = sender.text + "-"
                ' Moving the caret to the end makes the pending keystroke land after the new dash
                ' instead of before it.
                sender.SelectionStart = Len(sender.Text)
            End If

        End If
    End Sub
    Private Sub txtEmployerEin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmployerEin.KeyPress
        If _changeCode <> Keys.Back Then
            ' Digits, Backspace, "." and "-" pass through; every other character is swallowed.
            If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
            ' A dash is inserted after the second character, as long as none exists yet: "12" plus
            ' "3" gives "12-3".
            If sender.text.Length = 2 And Len(sender.text) - Len(Replace((sender.text), "-", "")) = 0 And Not e.KeyChar = ChrW(Keys.Back) And Not e.KeyChar = "." And Not e.KeyChar = "-" Then
                sender.text = sender.text + "-"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked = True Then
            ' Declining resets the box to unchecked, which raises CheckedChanged again, but
            ' Checked is then False, so nothing further runs.
            If MsgBox("Are you sure you want to delete this 1095-B transaction?", vbYesNo + vbCritical, "1095-B") = MsgBoxResult.Yes Then
                Delete()
                ' The parent form is expected to be a DataList; after the delete, its recipient
                ' list is refreshed and its entry control, Save button and Delete button are
                ' disabled.
                Dim FrmMain As DataList = TryCast(Me.ParentForm, DataList)
                FrmMain.CollectingRecipients()

                ResetTaxData()
                BChange = False
                FrmMain.IrsForm1095Buc1.Enabled = False
                FrmMain.btnSave.Enabled = False
                FrmMain.cmdDelete.Enabled = False
                Exit Sub
            Else
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub DtpL17_Dob_Leave(sender As Object, e As EventArgs) Handles DtpL17_Dob.Leave, DtpL18_Dob.Leave, DtpL19_Dob.Leave,
        DtpL20_Dob.Leave, DtpL21_Dob.Leave, DtpL22_Dob.Leave, DtpL23_Dob.Leave, DtpL24_Dob.Leave, DtpL25_Dob.Leave, DtpL26_Dob.Leave, DtpL27_Dob.Leave,
        DtpL28_Dob.Leave, DtpL29_Dob.Leave, DtpL30_Dob.Leave, DtpL31_Dob.Leave, DtpL32_Dob.Leave, DtpL33_Dob.Leave, DtpL34_Dob.Leave, txtRecipientDob.Leave
        Try
            ' Empty fields and the untouched "MM/DD/YYYY" placeholder are skipped, so leaving a
            ' blank date raises no message.
            If Not String.IsNullOrEmpty(sender.text) Then
                If sender.text = "MM/DD/YYYY" = False Then
                    If sender.text.ToString.Length <> 10 Then
                        MsgBox("Please enter a valid Date of birth - MM/DD/YYYY.", vbOKOnly, "1095-B")
                        Exit Sub
                    End If
                    ' CDate throws on text it cannot read as a date (for example "02/29/2001"),
                    ' which sends control to the Catch message.
                    Dim _DateFormat As String = CDate(sender.text).ToString("MM/dd/yyyy")
                    Dim DateDob As DateTime
                    Dim minDate = DateTime.Parse("1900-1-1")
                    Dim maxDate = DateTime.Parse("2020-12-31")
                    ' The bounds are 1900-01-01 and 2020-12-31. These checks only show a message;
                    ' the text is still rewritten to MM/dd/yyyy by the assignment below.
                    If Not DateTime.TryParse(sender.text, DateDob) Then
                        MsgBox("Please enter a valid Date of birth - MM/DD/YYYY.", vbOKOnly, "1095-B")
                    ElseIf DateTime.Compare(DateDob, minDate) < 0 Then
                        MsgBox("Please enter a valid Date of birth after 01/01/1900.", vbOKOnly, "1095-B")
                    ElseIf DateTime.Compare(DateDob, maxDate) > 0 Then
                        MsgBox("Please enter a valid Date of birth before 01/01/2021.", vbOKOnly, "1095-B")
                    End If
                    sender.text = _DateFormat
                End If
            End If
        Catch ex As Exception
            MsgBox("Please enter a valid Date of birth - MM/DD/YYYY.", vbOKOnly, "1095-B")
        End Try
    End Sub

    Private Sub cboCountry_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCountry.SelectedValueChanged
        ' US allows 10 characters for ZIP+4 ("12345-6789"); other countries allow 15.
        If cboCountry.Text.ToUpper = "UNITED STATES" Then
            txtEmployerPostal.MaxLength = 10
        Else
            txtEmployerPostal.MaxLength = 15
        End If
    End Sub

    Private Sub txtEmployerPostal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmployerPostal.KeyPress
        If _changeCode <> Keys.Back Then
            ' Filtering and dash insertion happen only for United States; postal codes for other
            ' countries are typed freely.
            If cboCountry.Text.ToUpper = "UNITED STATES" Then
                If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." And e.KeyChar <> "-" Then
                    e.Handled = True
                End If
                ' The dash is added after the fifth character when none exists yet: "12345" plus
                ' "6" gives "12345-6".
                If (sender.text.Length = 5 And Len(sender.text) - Len(Replace((sender.text), "-", "")) = 0) _
             And Not e.KeyChar = ChrW(Keys.Back) And Not e.KeyChar = "." And Not e.KeyChar = "-" Then
                    sender.text = sender.text + "-"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub

    Private Sub IrsForm1095BUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        ' The form year label shows the software's tax year instead of a value stored on the
        ' control.
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        ' Checking the box clears the data for a correction and reloads the country list, since
        ' the reset may leave the combo empty. Unchecking it reloads the saved transaction, but
        ' only when a TransId is present.
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            CountryList()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then FillTaxData()
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CountryList()
        Dim ds As DataSet
        ' The country list comes from the SQLite database named by the TaxSoftwareConnection
        ' connection string.
        ds = Utilities.DbUtils.ExecuteSqLiteDataset(System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString(), Utilities.QueryBuilder.GetAcaCountryCode)
        If Not ds.Tables(0) Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            cboCountry.DisplayMember = "Name"
            cboCountry.ValueMember = "Code"
            cboCountry.DataSource = ds.Tables(0)
            ' The combo is bound to Name for display and Code as the value, so "US" selects the
            ' United States row by its code.
            cboCountry.SelectedValue = "US"
        End If
    End Sub
    ''' <summary>
    ''' The result is 1-based: index 0 is never filled, and parts are stored from index 1. Example:
    ''' "03/15/2020" gives sTemp(1)="03", sTemp(2)="15" and sTemp(3)="2020". Parts with nothing
    ''' between slashes stay Nothing, and an input with more than 50 slashes runs past the 51-slot
    ''' array.
    ''' </summary>
    Public Function GetSplitDate(mInLine As String) As String()
        Dim sTemp(50) As String
        Dim inRaw As Integer
        Dim blockFld As Integer
        inRaw = 1
        blockFld = 1
        Do While inRaw <= Len(mInLine)
            If Mid(mInLine, inRaw, 1) = "/" Then
                blockFld += 1
            Else
                sTemp(blockFld) = sTemp(blockFld) & Mid(mInLine, inRaw, 1)
            End If
            inRaw += 1
        Loop
        Return sTemp
    End Function

    Public Function ChkDate(sDate As String, dateFormatIndian As Boolean) As Boolean

        Dim sMonth As String, sDay As String, sYear As Object
        Dim sRtn As String = String.Empty
        Dim bRtn As Boolean = True
        Dim sDateArr() As String
        Dim inRaw As Integer, Raw As Integer
        Try
            bRtn = True
            sRtn = ""
            sDateArr = GetSplitDate(sDate)
            inRaw = 1
            Raw = 1
            ' Trimmed text longer than 10 characters fails, but checking continues so that sRtn
            ' can collect the range messages.
            If Len(Trim(sDate)) > 10 Then
                bRtn = False
            End If
            Do While inRaw <= Len(sDate)
                If Mid(sDate, inRaw, 1) = "/" Then
                    Raw += 1
                End If
                inRaw += 1
            Loop

            ' Raw starts at 1, so a value of 3 means exactly two slashes.
            If Raw <> 3 Then
                bRtn = False
            End If
            ' When dateFormatIndian is True, the parts are read as day/month/year; otherwise they
            ' are read as month/day/year.
            If dateFormatIndian Then
                sDay = sDateArr(1)
                sMonth = sDateArr(2)
                sYear = sDateArr(3)
            Else
                sMonth = sDateArr(1)
                sDay = sDateArr(2)
                sYear = sDateArr(3)
            End If

            If Trim(sMonth) <> "" And Trim(sDay) <> "" And Trim(sYear) <> "" Then
                If IsNumeric(sMonth) And IsNumeric(sDay) And IsNumeric(sYear) Then
                Else
                    bRtn = False
                End If
            Else
                bRtn = False
            End If
            ' sMonth and sDay are strings compared with numbers, so VB converts them at run time.
            ' A non-numeric part throws here and ends up in the Catch block.
            If sMonth <= 0 Or sMonth > 12 Then
                sRtn = sRtn & "Enter Months Between 1 to 12" & vbCrLf
                bRtn = False
            End If
            If sMonth = 1 Or sMonth = 3 Or sMonth = 5 Or sMonth = 7 Or sMonth = 8 Or sMonth = 10 Or sMonth = 12 Then
                If sDay <= 0 Or sDay > 31 Then
                    sRtn = sRtn & "Enter Days Between 1 to 31" & vbCrLf
                    bRtn = False
                End If
            ElseIf sMonth = 4 Or sMonth = 6 Or sMonth = 9 Or sMonth = 11 Then
                If sDay <= 0 Or sDay > 30 Then
                    sRtn = sRtn & "Enter Days Between 1 to 30" & vbCrLf
                    bRtn = False
                End If
            ElseIf sMonth = 2 And sYear Mod 4 = 0 And (sYear Mod 100 <> 0 Or sYear Mod 400 = 0) Then
                If sDay <= 0 Or sDay > 29 Then
                    sRtn = sRtn & "Enter Days Between 1 to 29" & vbCrLf
                    bRtn = False
                End If
            Else
                If sDay <= 0 Or sDay > 28 Then
                    sRtn = sRtn & "Enter Days Between 1 to 28" & vbCrLf
                    bRtn = False
                End If
            End If
        Catch ex As Exception
            ' The collected sRtn messages are shown only from this Catch block; on a normal run
            ' the caller receives just the Boolean.
            If bRtn = False Then
                If dateFormatIndian Then
                    MsgBox(sRtn & "Date should be in MM/dd/yyyy")
                Else
                    MsgBox(sRtn & "Date should be in MM/DD/YYYY")
                End If
            End If
        End Try
        Return bRtn
    End Function

    Private Sub txtRecipientDob_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpL17_Dob.KeyPress, DtpL18_Dob.KeyPress, DtpL19_Dob.KeyPress,
        DtpL20_Dob.KeyPress, DtpL21_Dob.KeyPress, DtpL22_Dob.KeyPress, DtpL23_Dob.KeyPress, DtpL24_Dob.KeyPress, DtpL25_Dob.KeyPress, DtpL26_Dob.KeyPress, DtpL27_Dob.KeyPress,
        DtpL28_Dob.KeyPress, DtpL29_Dob.KeyPress, DtpL30_Dob.KeyPress, DtpL31_Dob.KeyPress, DtpL32_Dob.KeyPress, DtpL33_Dob.KeyPress, DtpL34_Dob.KeyPress, txtRecipientDob.KeyPress
        ' Only digits and Backspace are accepted, so slashes and other characters cannot be typed
        ' into these date fields.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtL17_Name_TextChanged(sender As Object, e As EventArgs) Handles txtL17_Name.TextChanged

    End Sub

    Private Sub cbbCodeA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbCodeA.SelectedIndexChanged

    End Sub


End Class
