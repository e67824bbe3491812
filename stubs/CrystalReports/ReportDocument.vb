' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine.ReportDocument),
' which is not to be had here: a report holds the data set it is given, and CrystalReportViewer
' shows that data.
Imports System.Data

Namespace CrystalReports.Engine

    Public Class ReportDocument
        Private Data As DataSet

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            Data = dataSet
        End Sub

        ''' <summary>The report's data as text: a heading per table, then one "column: value" line per field.</summary>
        Public Overrides Function ToString() As String
            Dim Text As New System.Text.StringBuilder(Me.GetType().Name & vbCrLf)
            If Data Is Nothing Then Return Text.ToString()
            For Each Table As DataTable In Data.Tables
                Text.Append(vbCrLf & "[" & Table.TableName & "]" & vbCrLf)
                For Each Row As DataRow In Table.Rows
                    For Each Column As DataColumn In Table.Columns
                        Text.Append(Column.ColumnName & ": " & Row(Column).ToString() & vbCrLf)
                    Next
                Next
            Next
            Return Text.ToString()
        End Function
    End Class
End Namespace
