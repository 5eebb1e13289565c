' Stand-in for Microsoft.Reporting.WinForms, the ReportViewer control, a report renderer that no
' registry serves. It renders no .rdlc layout: RefreshReport shows each data source of the local
' report as a table (a DataGridView on a tab named after the source), and the Print button prints
' those tables, a line a row.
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

    ''' <summary>Prints every table shown: its column headers, then a line a row, the columns side by side.</summary>
    Private Function TablesDocument() As PrintDocument
        Dim grids = _tabs.TabPages.Cast(Of TabPage).Select(Function(p) CType(p.Controls(0), DataGridView)).ToList()
        Dim gridIndex = 0
        Dim rowIndex = -1 ' -1: the header line comes next
        Dim document As New PrintDocument With {.DocumentName = Path.GetFileNameWithoutExtension(If(LocalReport.ReportPath, "Report"))}
        document.DefaultPageSettings.Landscape = True
        AddHandler document.PrintPage,
            Sub(s, e)
                Dim lineHeight = Font.GetHeight(e.Graphics)
                Dim y As Single = e.MarginBounds.Top
                While gridIndex < grids.Count
                    Dim grid = grids(gridIndex)
                    Dim columns = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
                    Dim width = CSng(e.MarginBounds.Width / Math.Max(1, columns.Count))
                    While rowIndex < grid.Rows.Count
                        If y + lineHeight > e.MarginBounds.Bottom Then
                            e.HasMorePages = True
                            Return
                        End If
                        For i = 0 To columns.Count - 1
                            Dim text = If(rowIndex < 0, columns(i).HeaderText, Convert.ToString(grid.Rows(rowIndex).Cells(columns(i).Index).FormattedValue))
                            ' Cut to the column: Mono's printing drops clipped text, so it is drawn unclipped.
                            While text.Length > 1 AndAlso e.Graphics.MeasureString(text, Font).Width > width
                                text = text.Substring(0, text.Length - 1)
                            End While
                            e.Graphics.DrawString(text, Font, Brushes.Black, New RectangleF(e.MarginBounds.Left + i * width, y, width, lineHeight), New StringFormat(StringFormatFlags.NoClip Or StringFormatFlags.NoWrap))
                        Next
                        y += lineHeight
                        rowIndex += 1
                    End While
                    gridIndex += 1
                    rowIndex = -1
                    y += lineHeight
                End While
            End Sub
        Return document
    End Function
End Class
