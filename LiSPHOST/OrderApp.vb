''' <summary>
''' The report window of frmHome's mnuReport: CrystalReportViewer1 shows the report it is given.
''' </summary>
Public Class OrderApp
    Inherits System.Windows.Forms.Form

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer

    Public Sub New()
        CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        CrystalReportViewer1.Dock = DockStyle.Fill
        CrystalReportViewer1.Name = "CrystalReportViewer1"
        ClientSize = New System.Drawing.Size(480, 600)
        Controls.Add(CrystalReportViewer1)
        Name = "OrderApp"
        Text = "レポート"
    End Sub
End Class
