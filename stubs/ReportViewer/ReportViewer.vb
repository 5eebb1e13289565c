' Stand-in for Microsoft.Reporting.WinForms, the ReportViewer control, a report renderer that no
' registry serves. It renders no .rdlc layout: RefreshReport shows each data source of the local
' report as a table (a DataGridView on a tab named after the source), and the Print button prints
' those tables, a line a row, their columns sized to their text and continued in further bands.
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing
Imports System.IO

Public Enum ProcessingMode
    Local
    Remote
End Enum

''' <summary>A named data source of a report: a DataTable, a BindingSource or any list a grid shows.</summary>
Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object

    Public Sub New()
    End Sub

    Public Sub New(name As String, value As Object)
        Me.Name = name
        Me.Value = value
    End Sub
End Class

Public Class ReportDataSourceCollection
    Inherits Collection(Of ReportDataSource)
End Class

''' <summary>The report processed on this machine: its data sources and the layout it names.</summary>
Public Class LocalReport
    Public ReadOnly Property DataSources As New ReportDataSourceCollection
    Public Property ReportPath As String
    Public Property ReportEmbeddedResource As String
End Class

Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}
    Private ReadOnly _toolBar As New ToolStrip With {.Dock = DockStyle.Top}

    Public Property ProcessingMode As ProcessingMode
    Public Property LocalReport As New LocalReport
    Public Property ShowCredentialPrompts As Boolean = True
    Public Property ShowDocumentMapButton As Boolean = True
    Public Property ShowExportButton As Boolean = True
    Public Property ShowFindControls As Boolean = True
    Public Property ShowParameterPrompts As Boolean = True
    Public Property ShowPromptAreaButton As Boolean = True

    Public Sub New()
        Controls.Add(_tabs)
        Controls.Add(_toolBar)
        _toolBar.Items.Add("Print", Nothing, AddressOf PrintButton_Click)
    End Sub

    ''' <summary>Drops the report and its data sources, and empties the view.</summary>
    Public Sub Reset()
        LocalReport = New LocalReport
        ProcessingMode = ProcessingMode.Local
        _tabs.TabPages.Clear()
    End Sub

    ''' <summary>Shows each data source of the local report as a table.</summary>
    Public Sub RefreshReport()
        _tabs.TabPages.Clear()
        For Each source In LocalReport.DataSources
            Dim page As New TabPage(source.Name)
            page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = source.Value})
            _tabs.TabPages.Add(page)
        Next
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs)
        Using dialog As New PrintDialog With {.Document = TablesDocument(), .UseEXDialog = True}
            If dialog.ShowDialog(Me) = DialogResult.OK Then dialog.Document.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Prints every table shown in a small font: its name, column headers, then a row a line. Each column is
    ''' as wide as its longest text, up to a third of the page (longer text wraps); columns that don't
    ''' fit beside each other go on to a further band of the same rows, under the same name.
    ''' </summary>
    Private Function TablesDocument() As PrintDocument
        Dim grids = _tabs.TabPages.Cast(Of TabPage).Select(Function(p) CType(p.Controls(0), DataGridView)).ToList()
        Dim printFont As New Font(Font.FontFamily, 7)
        Dim bands As List(Of Band) = Nothing
        Dim bandIndex = 0
        Dim rowIndex = -2 ' -2: the table's name comes next, -1: the header line
        Dim document As New PrintDocument With {.DocumentName = Path.GetFileNameWithoutExtension(If(LocalReport.ReportPath, "Report"))}
        document.DefaultPageSettings.Landscape = True
        AddHandler document.PrintPage,
            Sub(s, e)
                ' Drawn in points (the margins are in hundredths of an inch): Mono's printing places text in points whatever the unit.
                e.Graphics.PageUnit = GraphicsUnit.Point
                Dim area As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                If bands Is Nothing Then bands = Split(grids, e.Graphics, printFont, area.Width)
                Dim y As Single = area.Top
                While bandIndex < bands.Count
                    Dim band = bands(bandIndex)
                    While rowIndex < band.Grid.Rows.Count
                        Dim texts = band.Columns.Select(Function(c) If(rowIndex < 0, c.HeaderText, Convert.ToString(band.Grid.Rows(rowIndex).Cells(c.Index).FormattedValue))).ToList()
                        Dim widths = band.Widths
                        If rowIndex = -2 Then
                            texts = New List(Of String) From {band.Name}
                            widths = New List(Of Single) From {area.Width}
                        End If
                        Dim height = texts.Select(Function(t, i) e.Graphics.MeasureString(t, printFont, CInt(widths(i))).Height).Max()
                        If y + height > area.Bottom AndAlso y > area.Top Then
                            e.HasMorePages = True
                            Return
                        End If
                        Dim x As Single = area.Left
                        For i = 0 To texts.Count - 1
                            ' Mono's printing drops clipped text, so it is drawn unclipped.
                            e.Graphics.DrawString(texts(i), printFont, Brushes.Black, New RectangleF(x, y, widths(i), height), New StringFormat(StringFormatFlags.NoClip))
                            x += widths(i)
                        Next
                        y += height
                        rowIndex += 1
                    End While
                    bandIndex += 1
                    rowIndex = -2
                    y += printFont.GetHeight(e.Graphics)
                End While
            End Sub
        Return document
    End Function

    ''' <summary>Some columns of a table, side by side on the page, with their widths.</summary>
    Private Class Band
        Public Grid As DataGridView
        Public Name As String
        Public ReadOnly Columns As New List(Of DataGridViewColumn)
        Public ReadOnly Widths As New List(Of Single)
    End Class

    ''' <summary>Sizes each visible column to its longest text, and splits each table's columns into bands that fit the page width.</summary>
    Private Shared Function Split(grids As List(Of DataGridView), graphics As Graphics, printFont As Font, pageWidth As Single) As List(Of Band)
        Dim bands As New List(Of Band)
        For Each grid In grids
            Dim band As Band = Nothing
            For Each column In grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible)
                Dim texts = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(column.Index).FormattedValue)).Concat({column.HeaderText})
                Dim width = Math.Min(pageWidth / 3, texts.Max(Function(t) graphics.MeasureString(t, printFont).Width) + 6)
                If band Is Nothing OrElse band.Widths.Sum() + width > pageWidth Then
                    band = New Band With {.Grid = grid, .Name = CType(grid.Parent, TabPage).Text & If(band Is Nothing, "", " (continued)")}
                    bands.Add(band)
                End If
                band.Columns.Add(column)
                band.Widths.Add(width)
            Next
        Next
        Return bands
    End Function
End Class
