''' <summary>
''' Entry point that opens the user view form only when no other process with this name runs.
''' </summary>
Public Class ITERM_CLS
    <STAThread()>
    Public Shared Sub Main()
        Dim p() As Process
        p = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)

        If (UBound(p) = 0) Then
            Application.Run(New LiSPHOST.frmUserView)
        End If
    End Sub

End Class
