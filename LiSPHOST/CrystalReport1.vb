Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The report of the sensor's settings (DataSet1) for every product but PRODUCT 5, shown in
''' OrderApp.
''' </summary>
Public Class CrystalReport1
    Inherits ReportDocument
End Class
