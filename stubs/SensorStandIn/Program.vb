' Stand-in for the sensor behind VELNELIO.LiSP.USB: no sensor exists here, so this program answers
' USB's 8-byte frames (checksum, command, address, reserved, Int32 data) on one end of a socat pty
' pair. It keeps the user (0-17), factory (0-27), status (0-7) and linearisation (0-99) registers,
' answers reads from what was written, does STORE/LOAD/RESET with its own EEPROM copy, and moves
' the magnet so the monitors change. Usage: SensorStandIn.exe /dev/standin41 [--echo | --firmware N]
' (--echo gives back each frame first, as a single-wire ISO9141 line does; --firmware reports
' firmware version N instead of 415).
Imports System.IO

Module Program
    Dim User(17), Factory(27), LinBase(99), LinComp(99) As Integer
    Dim UserRom(17), FactoryRom(27) As Integer
    ReadOnly Start As DateTime = DateTime.Now
    Dim Firmware As Integer = 415

    Sub Main(ByVal args() As String)
        FactoryRom = New Integer() {12345, 1, 0, 10000, 20000, 280000, 0, 13107, 13107, 52428, 52428, 10000, 10000, 0, 0, 1, 1, 1, 3, 30, 0, 0, 0, 0, 0, 0, 0, 0}
        UserRom = New Integer() {13107, 13107, 52428, 52428, 0, 0, 10000, 0, 10000, 10000, 0, 20000, 280000, 1, 12345, 0, 0, 0}
        Reload()
        Dim Echo As Boolean = args.Length > 1 AndAlso args(1) = "--echo"
        If args.Length > 2 AndAlso args(1) = "--firmware" Then Firmware = CInt(args(2))
        Using Line As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            DropQueued(Line)
            ' Whole chunks are read: Mono's FileStream may resend a byte of a short read on the next write.
            Dim Chunk(63) As Byte, Rx(7) As Byte, n As Integer = 0
            Do
                Dim got As Integer = Line.Read(Chunk, 0, Chunk.Length)
                If got = 0 Then Return
                For i As Integer = 0 To got - 1
                    Rx(n) = Chunk(i) : n += 1
                    If n < 8 Then Continue For
                    n = 0
                    If Echo Then Line.Write(Rx, 0, 8)
                    If Sum(Rx) <> Rx(0) Then Continue For
                    Dim Data As Integer = BitConverter.ToInt32(Rx, 4)
                    Rx(1) = Answer(Rx(1), Rx(2), Data)
                    BitConverter.GetBytes(Data).CopyTo(Rx, 4)
                    Rx(0) = Sum(Rx)
                    Line.Write(Rx, 0, 8)
                    Line.Flush()
                Next
            Loop
        End Using
    End Sub

    Function Sum(ByVal Frame() As Byte) As Byte
        Dim s As Integer = 0
        For i As Integer = 1 To 7
            s += Frame(i)
        Next
        Return CByte(s And &HFF)
    End Function

    Sub Reload()
        User = CType(UserRom.Clone(), Integer())
        Factory = CType(FactoryRom.Clone(), Integer())
    End Sub

    ''' <summary>The reply's command byte (NAK for an unknown command or address); Data is the reply's data.</summary>
    Function Answer(ByVal Cmd As Byte, ByVal Adr As Byte, ByRef Data As Integer) As Byte
        Try
            Select Case Cmd
                Case 0 : Data = User(Adr)
                Case 1 : User(Adr) = Data
                Case 2 : Data = Factory(Adr)
                Case 3 : Factory(Adr) = Data
                Case 4 : If Adr = 0 Then UserRom = CType(User.Clone(), Integer()) Else FactoryRom = CType(Factory.Clone(), Integer())
                Case 5, 7 : Reload()
                Case 6 : Data = Status(Adr)
                Case 10 : Data = 21
                Case 11 : Data = Firmware
                Case 12 : Data = 1
                Case 20 : Data = LinBase(Adr)
                Case 21 : LinBase(Adr) = Data
                Case 22 : Data = LinComp(Adr)
                Case 23, 24 : LinComp(Adr) = Data
                Case 255
                Case Else : Return 254
            End Select
        Catch ex As IndexOutOfRangeException
            Return 254
        End Try
        Return Cmd
    End Function

    ''' <summary>
    ''' The magnet swings between 15 and 285 mm (in um) with a 20 s period, so that near each end it
    ''' leaves the default factory zero (20 mm) to full (280 mm) points for a while. 0-1 samples, 2 unused,
    ''' 3 digital out (from the user zero, in steps of the user resolution), 4-5 analog out between the user analog zero and full
    ''' over the user zero to full span (reversed where full lies below zero), held in the 16-bit DAC's
    ''' range, 6 error bits (4, magnet: outside the span of the factory zero and full points), 7 velocity (um/s).
    ''' </summary>
    Function Status(ByVal Adr As Byte) As Integer
        Dim t As Double = (DateTime.Now - Start).TotalSeconds * Math.PI / 10
        Dim Pos As Integer = CInt(150000 + 135000 * Math.Sin(t))
        Dim Span As Double = CDbl(User(12)) - User(11)
        Select Case Adr
            Case 0, 1 : Return Pos
            Case 3 : Return CInt((Pos - User(11)) / New Double() {100, 50, 20, 10, 6.25, 5, 2, 1}((User(7) \ &H100) And 7))
            Case 4, 5 : Return CInt(Math.Min(65535, Math.Max(0, User(Adr - 4) + (CDbl(Pos) - User(11)) / If(Span = 0, 1, Span) * (CDbl(User(Adr - 2)) - User(Adr - 4)))))
            Case 6 : Return If(Pos < Math.Min(Factory(4), Factory(5)) OrElse Pos > Math.Max(Factory(4), Factory(5)), 4, 0)
            Case 7 : Return CInt(135000 * Math.PI / 10 * Math.Cos(t))
            Case 2 : Return 0
        End Select
        Throw New IndexOutOfRangeException()
    End Function
End Module
