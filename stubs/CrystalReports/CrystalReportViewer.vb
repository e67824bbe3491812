' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer),
' which is not to be had here: a read-only text box showing the data of its ReportSource.
Namespace Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.TextBox

        Private Source As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
            WordWrap = False
            TabStop = False
        End Sub

        Public Property ReportSource() As Object
            Get
                Return Source
            End Get
            Set(ByVal value As Object)
                Source = value
                Refresh()
            End Set
        End Property

        Public Overrides Sub Refresh()
            Text = If(Source Is Nothing, "", Source.ToString())
            MyBase.Refresh()
        End Sub
    End Class
End Namespace
