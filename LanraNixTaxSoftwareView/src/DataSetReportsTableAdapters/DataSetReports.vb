''' <summary>
''' The typed dataset whose tables the adapters in DataSetReportsTableAdapters fill: one table for
''' each view they read, named as the view. Filling a table adds the columns its view returns.
''' ReportContainer binds its report to this dataset and adds its own Table1 and Table2 to it.
''' </summary>
Public Class DataSetReports
    Inherits DataSet

    Public Sub New()
        DataSetName = "DataSetReports"
        Tables.AddRange({New vwExcelErrorsDataTable, New vwFilersDataTable, New vwRecipientsDataTable,
                         New viewForm1099miscPerRecipientPerFilerDataTable, New IrsForm1099miscTotalsDataTable,
                         New viewFormW2PerRecipientPerFilerDataTable, New IrsFormW2TotalsDataTable,
                         New IrsForm1099NecTotalsDataTable, New viewForm1099NecRecipientPerFilerDataTable})
    End Sub

    ''' <summary>A table named as its class, without the "DataTable" ending.</summary>
    Public MustInherit Class ReportDataTable
        Inherits DataTable

        Protected Sub New()
            TableName = Me.GetType().Name.Substring(0, Me.GetType().Name.Length - "DataTable".Length)
        End Sub
    End Class

    Public Class vwExcelErrorsDataTable : Inherits ReportDataTable : End Class
    Public Class vwFilersDataTable : Inherits ReportDataTable : End Class
    Public Class vwRecipientsDataTable : Inherits ReportDataTable : End Class
    Public Class viewForm1099miscPerRecipientPerFilerDataTable : Inherits ReportDataTable : End Class
    Public Class IrsForm1099miscTotalsDataTable : Inherits ReportDataTable : End Class
    Public Class viewFormW2PerRecipientPerFilerDataTable : Inherits ReportDataTable : End Class
    ''' <summary>
    ''' Each column that Fill adds for a sum (all but the names below) is made Decimal: SQLite's SUM of whole amounts is an
    ''' integer, and Fill types a column from its first row, so a later payer's cents were rounded away.
    ''' </summary>
    Public Class IrsFormW2TotalsDataTable
        Inherits ReportDataTable

        Public Sub New()
            AddHandler Columns.CollectionChanged,
                Sub(sender, e)
                    Dim column = CType(e.Element, DataColumn)
                    If e.Action = ComponentModel.CollectionChangeAction.Add AndAlso Not {"Id", "P_NAME", "FINISHED", "P_NAME2", "Location", "FEDERALID", "CountOfCOMPFEDID"}.Contains(column.ColumnName) Then column.DataType = GetType(Decimal)
                End Sub
        End Sub
    End Class
    Public Class IrsForm1099NecTotalsDataTable : Inherits ReportDataTable : End Class
    Public Class viewForm1099NecRecipientPerFilerDataTable : Inherits ReportDataTable : End Class
End Class
