' A dialog that collects a covered individual's name and records how it was closed in the public
' NotCancel string: "Save", "Delete" or "Cancel". Save and Delete are enabled only while the first
' and last names are both non-blank, and Enter in a name box saves under the same condition.
' Delete asks for confirmation and then clears the boxes. When closing, an empty first name turns
' any result except "Delete" into "Cancel".
Imports LanraNix.TaxSoftware.ViewModel

Public Class CoveredIndividual
    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' If the form is closed another way while a first name is present, this keeps its earlier
    ''' value, or Nothing.
    ''' </summary>
    Public NotCancel As String

    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, ByVal lineNum As String, ByVal formtype As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _currMdiHostVm = currentMdiHostVm
        Me.Text = "Form " + formtype
        Me.lbLine.Text = "Line:  " + lineNum
    End Sub

    Private Sub txtFirstName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFirstName.TextChanged, txtLastName.TextChanged
        ' Trim makes whitespace-only names count as blank, so "  " keeps both buttons disabled.
        If Not String.IsNullOrEmpty(txtFirstName.Text.Trim) AndAlso Not String.IsNullOrEmpty(txtLastName.Text.Trim) Then
            Button3.Enabled = True
            Button1.Enabled = True
        Else
            Button3.Enabled = False
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If MsgBox("Are you sure you want to delete this covered individual information?", MsgBoxStyle.YesNo, "1095B") = MsgBoxResult.Yes Then
            NotCancel = "Delete"
            ' The boxes are cleared before Close, so the closing check must leave "Delete"
            ' untouched.
            txtFirstName.Text = String.Empty
            txtMiName.Text = String.Empty
            txtLastName.Text = String.Empty
            txtSuffix.Text = String.Empty
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        NotCancel = "Save"
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        NotCancel = "Cancel"
        Me.Close()
    End Sub

    Private Sub Downloading_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This tests the untrimmed first name, so a first name of "  " is not treated as empty
        ' here.
        If String.IsNullOrEmpty(txtFirstName.Text) And Not NotCancel = "Delete" Then
            NotCancel = "Cancel"
        End If

    End Sub

    Private Sub txtLastName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLastName.KeyDown, txtFirstName.KeyDown, txtMiName.KeyDown
        If txtLastName.Text.Trim <> String.Empty AndAlso txtFirstName.Text.Trim <> String.Empty Then
            If e.KeyCode = Keys.Enter Then
                ' Enter in the middle-name box also saves, but the suffix box is not wired to this
                ' handler.
                Button3_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub txtSuffix_TextChanged(sender As Object, e As EventArgs) Handles txtSuffix.TextChanged
    End Sub

    Private Sub CoveredIndividual_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
