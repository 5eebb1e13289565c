Imports System.Reflection
Imports LanraNix.Utilities

''' <summary>
''' Brings a database of an earlier version up to this one with QueryBuilder's update scripts:
''' each schema change runs when its probe fails, the key, deadline and lookup refreshes run
''' always, every view is rebuilt, and the version is stored last. Progress goes out in percent.
''' </summary>
Public Class DbUpdateVm
    Inherits BaseVm

    Public Class ValueEventArgs
        Inherits EventArgs
        Public Property Value As Integer
    End Class

    Public Event ValueChanged As EventHandler(Of ValueEventArgs)

    ''' <summary>Probe, then the script that runs when the probe fails (or finds no row).</summary>
    Private Shared ReadOnly Changes As (Probe As String, Fix As String, WhenEmpty As Boolean)() = {
        (QueryBuilder.IsExistedVersion, QueryBuilder.CreateTitleVersionInSetting, False),
        ("SELECT IsAvailableQA FROM SoftwareProductKey;", QueryBuilder.AddQaColumn, False),
        (QueryBuilder.IsExistedOptionToEfile, QueryBuilder.CreateOptionToEfilePreparer, False),
        (QueryBuilder.CheckDeadlineTable, QueryBuilder.CreateFilingDeadlineTable, False),
        (QueryBuilder.ChecktopDomainTable, QueryBuilder.CreateTopDomainListTable, False),
        (QueryBuilder.CheckStateIdStatus, QueryBuilder.CreateNewStateIdTable, False),
        (QueryBuilder.Check1098Table, QueryBuilder.CreateTable1098, False),
        (QueryBuilder.Check1099Btable, QueryBuilder.CreateTable1099B, False),
        (QueryBuilder.Check1099Gtable, QueryBuilder.CreateTable1099G, False),
        (QueryBuilder.Check1099Ltctable, QueryBuilder.CreateTable1099Ltc, False),
        (QueryBuilder.Check1099PatrTable, QueryBuilder.ModifiedTable1099Patr, False),
        (QueryBuilder.CheckExportTable, QueryBuilder.CreateExportPayer, False),
        ("SELECT Id FROM FormAlignment WHERE Id = 34;", QueryBuilder.Create1099NecAlignment, True)}

    Private Shared ReadOnly Refreshes As String() = {
        QueryBuilder.InsertNewProductKeys, QueryBuilder.UpdateAcaTestSites, QueryBuilder.UpdateLaserLinkTestSites,
        QueryBuilder.UpdateTfpTestSites, QueryBuilder.UpdateLaserLinkXlTestSites, QueryBuilder.UpdateEfile4Biz,
        QueryBuilder.FillUpDeadLines, QueryBuilder.UpdateCountryList, QueryBuilder.UpdateFedIdList,
        QueryBuilder.UpdateForm1099DivTemplateRelation, QueryBuilder.CreateTempEfileList, QueryBuilder.CreateTempW3}

    Public Sub Update()
        Dim views = GetType(QueryBuilder).GetMethods(BindingFlags.Public Or BindingFlags.Static).
            Where(Function(m) m.GetParameters().Length = 0 AndAlso (m.Name.StartsWith("CreateView") OrElse m.Name.StartsWith("ModifyView"))).
            Select(Function(m) CStr(m.Invoke(Nothing, Nothing))).ToList()
        Dim scripts As New List(Of Func(Of Boolean))
        For Each change In Changes
            Dim c = change
            scripts.Add(Function() Not ProbeFails(c.Probe, c.WhenEmpty) OrElse Run(c.Fix))
        Next
        scripts.AddRange(Refreshes.Concat(views).Select(Function(s) New Func(Of Boolean)(Function() Run(s))))
        Dim version = Assembly.GetEntryAssembly()?.GetName().Version
        scripts.Add(Function() Run(QueryBuilder.UpdateTitleVersion("v" & If(version, New Version(0, 0, 0, 0)).ToString())))

        For i = 0 To scripts.Count - 1
            scripts(i)()
            RaiseEvent ValueChanged(Me, New ValueEventArgs With {.Value = CInt((i + 1) * 100 / scripts.Count)})
        Next
    End Sub

    Private Shared Function ProbeFails(probe As String, whenEmpty As Boolean) As Boolean
        Try
            Dim rows = Query(probe).Rows.Count
            Return whenEmpty AndAlso rows = 0
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>A script that fails (a change already made) leaves the database as it was.</summary>
    Private Shared Function Run(script As String) As Boolean
        Try
            Execute(script)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
