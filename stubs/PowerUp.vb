' Part of the stand-in serial devices (SensorStandIn, HartStandIn, AB937JStandIn): a device that
' powers up has nothing queued on its line, so what the program sent while the stand-in was down is
' dropped when it starts. It then says on its output that it is ready (run.sh waits for that).
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Module PowerUp
    <DllImport("libc")>
    Private Function tcflush(ByVal fd As Integer, ByVal queue As Integer) As Integer
    End Function

    ''' <summary>
    ''' Drops the line's input (TCIFLUSH) three times over 300 ms: socat passes on what it still holds
    ''' as the line makes room. Then writes "ready" on the output, as the device is up.
    ''' </summary>
    Sub DropQueued(ByVal Line As FileStream)
        For i As Integer = 1 To 3
            Thread.Sleep(100)
            tcflush(Line.SafeFileHandle.DangerousGetHandle().ToInt32(), 0)
        Next
        Console.WriteLine("ready")
    End Sub
End Module
