Imports System.Data.SQLite
Imports System.Windows.Forms

''' <summary>
''' The filing deadlines of the edition, from FilingDeadlines. Its SoftwareVersion column holds
''' "1" (LaserLink), "12" (TFP and LaserLink) or "13" (ACA).
''' </summary>
Public Class DeadLinesVm
    Inherits BaseVm

    Public Sub New(currentMdiHostVm As MdiHostVm)
    End Sub

    Public ReadOnly Property SoftwareName As String
        Get
            Return If(SoftwareTitle, String.Empty)
        End Get
    End Property

    Public Sub DisplayDeadLines(softwareVersion As String, grid As DataGridView)
        grid.DataSource = Query("SELECT Id, FormType, RecipientCopy, PaperFiling,
                                        ElectronicFiling
                                   FROM FilingDeadlines
                                  WHERE SoftwareVersion = @version OR (@version = '1' AND SoftwareVersion = '12')
                                  ORDER BY Id", New SQLiteParameter("@version", softwareVersion))
    End Sub
End Class
