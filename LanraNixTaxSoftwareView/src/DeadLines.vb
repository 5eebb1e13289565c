' Shows a form listing filing deadlines for the software the host is running. On load, it builds a
' DeadLinesVm from the host view model and uses its software name to pick a code of "1", "12" or
' "13". The view model fills the grid for that code, and DisplayNotes then lays out the controls
' and the form to suit it.
Imports LanraNix.TaxSoftware.ViewModel

Public Class DeadLines
    ''' <summary>
    ''' The constructor replaces this value, so the load handler works from the host that was passed
    ''' in.
    ''' </summary>
    Private Property CurrMdiHostVm As New MdiHostVm

    Private _SoftwareTitle As String = String.Empty
    Public Property SoftwareTitle() As String
        Get
            Return _SoftwareTitle
        End Get
        Set(ByVal value As String)
            _SoftwareTitle = value
        End Set
    End Property

    Public Sub New(ByVal currentMdiHostVm As MdiHostVm)
        InitializeComponent()
        Me.CurrMdiHostVm = currentMdiHostVm

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DeadLines_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vm As New DeadLinesVm(Me.CurrMdiHostVm)
        ' The name is tested in this order, so a name holding both markers gets "1", and a name
        ' matching neither falls through to "13".
        If vm.SoftwareName.ToString.Contains("LaserLink") Then
            SoftwareTitle = "1"
        Else
            If vm.SoftwareName.ToString.Contains("TFP") Then
                SoftwareTitle = "12"
            Else
                SoftwareTitle = "13"
            End If
        End If

        ' Drops any earlier binding before the view model fills the grid.
        dgvDeadLines.DataSource = Nothing
        vm.DisplayDeadLines(SoftwareTitle, dgvDeadLines)

        ' Runs after SoftwareTitle is set; any other value leaves the designer layout unchanged.
        DisplayNotes(SoftwareTitle)
    End Sub

    Private Sub DisplayNotes(softwareversion As String)
        If softwareversion = "1" Then
            Me.dgvDeadLines.Size = New Size(515, 340)
            Me.gbDueDate.Location = New Point(5, 350)
            Me.gbNote.Location = New Point(5, 395)
            Me.gbNote.Size = New Size(510, 90)
            Me.lbIRA.Visible = True
            Me.cmdClose.Location = New Point(215, 492)
            Me.Size = New Size(540, 565)
        End If
        If softwareversion = "12" Then
            Me.dgvDeadLines.Size = New Size(515, 325)
            Me.gbDueDate.Location = New Point(5, 380)
            Me.gbNote.Location = New Point(5, 425)
            Me.gbNote.Size = New Size(510, 50)
            Me.lbIRA.Visible = False
            Me.cmdClose.Location = New Point(215, 440)
            Me.Size = New Size(540, 520)
        End If
        ' The note group is hidden here, and lbIRA keeps the visibility it already had.
        If softwareversion = "13" Then
            Me.dgvDeadLines.Size = New Size(515, 150)
            Me.gbDueDate.Location = New Point(5, 155)
            Me.gbNote.Visible = False
            Me.cmdClose.Location = New Point(225, 210)
            Me.Size = New Size(540, 285)
        End If
    End Sub

End Class
