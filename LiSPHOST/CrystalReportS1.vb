Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The report of the sensor's settings (DataSet1) for PRODUCT 5, shown in OrderApp.
''' </summary>
Public Class CrystalReportS1
    Inherits ReportDocument
End Class
