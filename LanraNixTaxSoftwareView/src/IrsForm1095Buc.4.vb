' Moves the entries of eighteen rows, numbered 17 through 34, between the form's controls and list
' properties on Vm, and switches those rows between locked and editable. Each control is looked up
' by a name built from a prefix, the row number and a suffix, searching nested child controls too,
' so every designer name must match exactly or the property access that follows throws on Nothing.
' CopyDataToList snapshots names, TIN, birth date and month checks into fresh lists whose index 0
' is row 17. GiveEmpty locks the input controls of all rows, and GiveEnable unlocks one row by its
' actual number.
Imports System
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck
Imports Microsoft.Reporting.WinForms
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View
Imports LanraNix.Utilities.View.WinForms
Imports Microsoft
Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds each Vm list from scratch, so earlier contents are discarded. Every list ends with
    ''' 18 entries where index n holds row n+17: count 0 reads lblL17_FirstName and count 17 reads
    ''' lblL34_FirstName. Insert at count acts like Add here because each new list's length equals
    ''' count at every step.
    ''' </summary>
    Private Sub CopyDataToList()
        'for firstname 
        Vm.FNameList = New List(Of String)
        Dim lblFname As Label
        For count As Integer = 0 To 17
            ' Passing True to Find makes it search inside nested containers. FirstOrDefault
            ' returns Nothing if no control has this name, and reading .Text then throws, so every
            ' label from lblL17 to lblL34 must exist.
            lblFname = Me.Controls.Find("lblL" + (count + 17).ToString + "_FirstName", True).FirstOrDefault
            Vm.FNameList.Insert(count, lblFname.Text)
        Next
        'for MiddleName 
        Vm.MNameList = New List(Of String)
        Dim lblMname As Label
        For count As Integer = 0 To 17
            lblMname = Me.Controls.Find("lblL" + (count + 17).ToString + "_MI", True).FirstOrDefault
            Vm.MNameList.Insert(count, lblMname.Text)
        Next

        'for LastName 
        Vm.LNameList = New List(Of String)
        Dim lblLname As Label
        For count As Integer = 0 To 17
            lblLname = Me.Controls.Find("lblL" + (count + 17).ToString + "_LastName", True).FirstOrDefault
            Vm.LNameList.Insert(count, lblLname.Text)
        Next
        'For Ssn Number
        Vm.SsnList = New List(Of String)
        Dim SsnText As New System.Windows.Forms.TextBox
        For count As Integer = 0 To 17
            SsnText = Me.Controls.Find("txtL" + (count + 17).ToString + "_TIN", True).FirstOrDefault
            Vm.SsnList.Insert(count, SsnText.Text)
        Next

        'For Date of Birth
        Vm.DobList = New List(Of String)
        Dim DobText As New System.Windows.Forms.TextBox
        For count As Integer = 0 To 17
            ' The birth-date control is read as a TextBox by implicit conversion despite the Dtp
            ' prefix, so the control named DtpLn_Dob must be a TextBox or the assignment fails.
            DobText = Me.Controls.Find("DtpL" + (count + 17).ToString + "_Dob", True).FirstOrDefault
            Vm.DobList.Insert(count, DobText.Text)
        Next

        'For isAll month checkboxs 
        Vm.CheckAllMonthList = New List(Of Boolean)
        Dim AllMonthcheck As CheckBox
        For count As Integer = 0 To 17
            AllMonthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "AllMonths", True).FirstOrDefault
            ' Stores the all-months flag as a Boolean, separate from the twelve per-month flags
            ' below, and nothing here keeps the two consistent.
            Vm.CheckAllMonthList.Insert(count, AllMonthcheck.Checked)
        Next



        'for each month'
        Vm.CheckMonthList = New List(Of List(Of String))
        Dim Monthcheck As CheckBox
        For count As Integer = 0 To 17
            Dim TempList As New List(Of String)
            'January
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Jan", True).FirstOrDefault
            TempList.Insert(0, Monthcheck.Checked)
            'February
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Feb", True).FirstOrDefault
            TempList.Insert(1, Monthcheck.Checked)
            'March
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Mar", True).FirstOrDefault
            TempList.Insert(2, Monthcheck.Checked)
            'April
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "April", True).FirstOrDefault
            TempList.Insert(3, Monthcheck.Checked)
            'May
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "May", True).FirstOrDefault
            TempList.Insert(4, Monthcheck.Checked)
            'June
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "June", True).FirstOrDefault
            TempList.Insert(5, Monthcheck.Checked)
            'July
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "July", True).FirstOrDefault
            TempList.Insert(6, Monthcheck.Checked)
            'August
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Aug", True).FirstOrDefault
            TempList.Insert(7, Monthcheck.Checked)
            'September
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Sep", True).FirstOrDefault
            TempList.Insert(8, Monthcheck.Checked)
            'October
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Oct", True).FirstOrDefault
            TempList.Insert(9, Monthcheck.Checked)
            'November
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Nov", True).FirstOrDefault
            TempList.Insert(10, Monthcheck.Checked)
            'December
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Dec", True).FirstOrDefault
            TempList.Insert(11, Monthcheck.Checked)

            ' Row count+17 gets its twelve-entry month list at index count, which matches the
            ' index used in every other list.
            Vm.CheckMonthList.Insert(count, TempList)
        Next
    End Sub

    ''' <summary>
    ''' Locks every row. The TIN and birth-date boxes become read-only and the all-months and month
    ''' checkboxes are disabled, while their values stay as they are and the name labels are left
    ''' alone. GiveEnable reverses this for a single row.
    ''' </summary>
    Private Sub GiveEmpty()
        'ssn
        Dim SsnText As New System.Windows.Forms.TextBox

        For count As Integer = 0 To 17
            SsnText = Me.Controls.Find("txtL" + (count + 17).ToString + "_TIN", True).FirstOrDefault
            ' ReadOnly keeps the text visible and selectable, unlike Enabled, which is what the
            ' checkboxes use.
            SsnText.ReadOnly = True
        Next
        'Dob
        Dim DobText As New System.Windows.Forms.TextBox
        For count As Integer = 0 To 17
            DobText = Me.Controls.Find("DtpL" + (count + 17).ToString + "_Dob", True).FirstOrDefault
            DobText.ReadOnly = True
        Next
        ' chkIsAll_Months
        Dim AllMonthcheck As CheckBox
        For count As Integer = 0 To 17
            AllMonthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "AllMonths", True).FirstOrDefault
            AllMonthcheck.Enabled = False
        Next
        'for each month 
        Dim Monthcheck As CheckBox
        For count As Integer = 0 To 17
            Dim TempList As New List(Of String)
            'January
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Jan", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Feb", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Mar", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "April", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "May", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "June", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "July", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Aug", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Sep", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Oct", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Nov", True).FirstOrDefault
            Monthcheck.Enabled = False
            Monthcheck = Me.Controls.Find("chkIs" + (count + 17).ToString + "Dec", True).FirstOrDefault
            Monthcheck.Enabled = False
        Next

    End Sub
    ''' <summary>
    ''' Unlocks a single row. Unlike the loops above, i is used as the row number directly, so
    ''' callers pass 17 through 34 rather than a 0-based index. Passing 0 would search for txtL0_TIN
    ''' and throw on Nothing.
    ''' </summary>
    Private Sub GiveEnable(ByVal i As Integer)
        Dim SsnText As New System.Windows.Forms.TextBox
        SsnText = Me.Controls.Find("txtL" + (i).ToString + "_TIN", True).FirstOrDefault
        SsnText.ReadOnly = False
        Dim DobText As New System.Windows.Forms.TextBox
        DobText = Me.Controls.Find("DtpL" + (i).ToString + "_Dob", True).FirstOrDefault
        DobText.ReadOnly = False
        Dim value As New Object

        Dim AllMonthcheck As CheckBox
        ' TryCast yields Nothing when the found control is not a CheckBox, and setting Enabled
        ' then throws, just as it does when no control matches the name.
        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Jan", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Feb", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "April", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Aug", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Dec", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "July", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "June", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Mar", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "May", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Nov", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Oct", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "Sep", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True

        ' The twelve months are enabled in a different order than GiveEmpty disables them, which
        ' has no effect because each checkbox is set independently. The all-months box is enabled
        ' last.
        AllMonthcheck = TryCast(Me.Controls.Find("chkIs" + (i).ToString + "AllMonths", True).FirstOrDefault(), CheckBox)
        AllMonthcheck.Enabled = True
    End Sub
End Class
