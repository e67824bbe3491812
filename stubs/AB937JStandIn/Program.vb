' Stand-in for the two-channel AB937J unit behind AB937J_CommLibrary.AB937J_Lib: no unit exists here,
' so this program answers AB937J_Lib's 8-byte frames (checksum, command, index, channel, Int32 data)
' on one end of a socat pty pair. Per channel it keeps the user (0-15) and factory (0-19) registers
' and their saved copies, answers reads from what was written, PING, SAVE (user or factory, by the
' index byte) and status: a magnet moving over each channel, its digital value from the user
' registers, the unit's switches, and the magnet error when it leaves the factory zero-to-full range.
' A byte that does not start a valid frame (EPING's leading "A") is skipped.
' Usage: AB937JStandIn.exe /dev/standin53
Imports System.IO

Module Program
    ' User: 5 zero output, 6 full output, 7 digital-output register (resolution in bits 8-10),
    ' 11 zero point, 12 full point, 14 serial No. Factory: 0 unit serial No., 2 zero output,
    ' 3 full output, 4 zero point, 5 full point, 19 mask (held doubled).
    Dim User(1, 15), Factory(1, 19), UserRom(1, 15), FactoryRom(1, 19) As Integer
    ' Channel enabled (1), reverse direction (2), AC enabled (4).
    ReadOnly Switches() As Integer = {1 Or 4, 1 Or 2}
    ReadOnly Start As DateTime = DateTime.Now

    Sub Main(ByVal args() As String)
        For ch As Integer = 0 To 1
            UserRom(ch, 6) = 80000 : UserRom(ch, 7) = 7 * &H100 : UserRom(ch, 11) = 1000000 : UserRom(ch, 12) = 9000000 : UserRom(ch, 14) = 1001 + ch
            FactoryRom(ch, 3) = 80000 : FactoryRom(ch, 4) = 500000 : FactoryRom(ch, 5) = 9500000 : FactoryRom(ch, 19) = 30
        Next
        FactoryRom(0, 0) = 12345
        User = CType(UserRom.Clone(), Integer(,))
        Factory = CType(FactoryRom.Clone(), Integer(,))
        ' Reads longer than FileStream's own buffer go straight to the line: Mono would otherwise
        ' write a partly read buffer back out in front of the next reply.
        Dim Buf(63) As Byte
        Dim Rx As New List(Of Byte)
        Try
            Using Line As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                DropQueued(Line)
                Do
                    Dim got As Integer = Line.Read(Buf, 0, Buf.Length)
                    If got = 0 Then Return
                    Rx.AddRange(Buf.Take(got))
                    While Rx.Count >= 8
                        Dim Frame() As Byte = Rx.GetRange(0, 8).ToArray()
                        If Sum(Frame) <> Frame(0) Then
                            Rx.RemoveAt(0)
                            Continue While
                        End If
                        Rx.RemoveRange(0, 8)
                        Dim Data As Integer = BitConverter.ToInt32(Frame, 4)
                        Frame(1) = Answer(Frame(1), Frame(2), Frame(3), Data)
                        BitConverter.GetBytes(Data).CopyTo(Frame, 4)
                        Frame(0) = Sum(Frame)
                        Line.Write(Frame, 0, 8)
                        Line.Flush()
                    End While
                Loop
            End Using
        Catch ex As IOException
            ' The line is gone (socat ended), and so is the unit.
        End Try
    End Sub

    ''' <summary>The checksum byte: the low byte of the sum of the frame's other seven bytes.</summary>
    Function Sum(ByVal Frame() As Byte) As Byte
        Return CByte(Frame.Skip(1).Sum(Function(b) CInt(b)) And &HFF)
    End Function

    ''' <summary>The reply's command byte (NAK &amp;HFE for an unknown command, channel or index); Data is the reply's data.</summary>
    Function Answer(ByVal Cmd As Byte, ByVal Index As Byte, ByVal Ch As Byte, ByRef Data As Integer) As Byte
        Try
            Select Case Cmd
                Case 0 : Data = User(Ch, Index)
                Case 1 : User(Ch, Index) = Data
                Case 2 : Data = Factory(Ch, Index)
                Case 3 : Factory(Ch, Index) = Data
                Case 4
                    For i As Integer = 0 To If(Index = 0, 15, 19)
                        If Index = 0 Then UserRom(Ch, i) = User(Ch, i) Else FactoryRom(Ch, i) = Factory(Ch, i)
                    Next
                Case 6 : Data = Status(Ch, Index)
                Case &HFF
                Case Else : Return &HFE
            End Select
        Catch ex As IndexOutOfRangeException
            Return &HFE
        End Try
        Return Cmd
    End Function

    ''' <summary>
    ''' The magnets swing between 1.5 and 8.5 million counts with a 20 s period, channel 2 a quarter
    ''' period behind. 0 the magnet's count, 3 digital value (zero to full output over the user zero
    ''' to full points, turned round by the reverse switch), 4 switches, 6 error bits (4 magnet).
    ''' </summary>
    Function Status(ByVal Ch As Byte, ByVal Index As Byte) As Integer
        Dim Pos As Integer = CInt(5000000 + 3500000 * Math.Sin((DateTime.Now - Start).TotalSeconds * Math.PI / 10 - Ch * Math.PI / 2))
        Select Case Index
            Case 0 : Return Pos
            Case 3
                Dim Part As Double = (Pos - User(Ch, 11)) / Math.Max(1, User(Ch, 12) - User(Ch, 11))
                If (Switches(Ch) And 2) <> 0 Then Part = 1 - Part
                Return CInt(User(Ch, 5) + Part * (User(Ch, 6) - User(Ch, 5)))
            Case 4 : Return Switches(Ch)
            Case 6 : Return If(Pos < Factory(Ch, 4) OrElse Pos > Factory(Ch, 5), 4, 0)
        End Select
        Throw New IndexOutOfRangeException()
    End Function
End Module
