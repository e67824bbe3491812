' Talks to a device over a serial port with fixed 8-byte frames and exposes its status and
' configuration registers as properties. The register properties, PING and SAVE all go through
' Param_RW. Param_RW opens the port, sends one frame with SendPacket, reads one reply with
' ReceivePacket and closes the port again, so no connection state carries over between calls.
' Frames are made by marshalling the CommFrame structure to bytes and are checked with an additive
' checksum. IsCommSuccess records the outcome of the last such exchange. An exception during an
' exchange clears Enabled, and Param_RW then refuses every request until Enabled is set again.
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class AB937J_Lib

    Public Enum OutputFunctionList
        Magnet1Position
        Magnet1Velocity
        Magnet1AbsVelocity
        Magnet2Position
        Magnet2Velocity
        Magnet2AbsVelocity
        RelativePosition
        RelativeVelocity
        RelativeAbsVelocity
        DoubleMagnet
        Magnet1Acc
    End Enum
    Public Enum Direction
        Forward
        Backward
    End Enum
    Public Enum LogicPolarity
        Negative
        Positive
    End Enum
    Public Enum SamplingRate
        Smp4kHz = -2
        Smp3kHz = -1
        Smp2kHz = &H0
        Smp1kHz = &H1
        Smp500Hz = &H2
        Smp250Hz = &H3
        Smp125Hz = &H4
        Smp62Hz = &H5
        Smp30Hz = &H6
        Smp15Hz = &H7
        Smp8Hz = &H8
    End Enum
    Public Enum Resolution
        R100um = &H0
        R50um = &H1
        R12_5um = &H2
        R10um = &H3
        R6_25um = &H4
        R5um = &H5
        R2um = &H6
        R1um = &H7
    End Enum
    Public Enum Coding
        Binary
        Gray
        BCD
    End Enum

    Public Enum CommErr
        COMM_SUCCESS
        COMM_TIMEOUT
        COMM_CKSM_ERR
        COMM_LOOPBACK
    End Enum

    Enum Command As Integer
        UCNF_READ = &H0
        UCNF_WRITE = &H1
        FCNF_READ = &H2
        FCNF_WRITE = &H3
        STORE = &H4
        LOAD = &H5
        STATUS_READ = &H6
        RESET = &H7
        VERSION_READ = &HA
        PVERSION = &HB
        PCODE = &HC
        LBASE_READ = &H14
        LBASE_WRITE = &H15
        LCOMP_READ = &H16
        LCOMP_WRITE = &H17
        NAK = &HFE
        PING = &HFF
    End Enum

    ''' <summary>
    ''' Holds the result of the most recent Param_RW call made by a property accessor, PING or SAVE.
    ''' EPING does not update it, and neither does a UZeroGY or FZeroGY setter that rejects its
    ''' value locally.
    ''' </summary>
    Public IsCommSuccess As Boolean

    ''' <summary>
    ''' With Pack 4 the four byte fields sit at offsets 0 to 3 and Data at offset 4, so
    ''' Marshal.SizeOf gives the 8 bytes that every frame sends and expects back; Data's bytes go
    ''' out in the platform's native order.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Friend Structure CommFrame
        Dim Checksum As Byte
        Dim ID As Byte
        Dim Adr As Byte
        Dim Channel As Byte
        Dim Data As Integer
    End Structure

    ''' <summary>
    ''' Turns the structure into raw bytes by marshalling it into a temporary unmanaged buffer,
    ''' copying length bytes out and freeing the buffer; SendPacket and Checksum rely on this.
    ''' </summary>
    Private Sub MemCopySend(ByVal Dest() As Byte, ByRef Src As CommFrame, ByVal length As Integer)
        Dim Ptr As IntPtr = Marshal.AllocHGlobal(length)
        Marshal.StructureToPtr(Src, Ptr, False)
        Marshal.Copy(Ptr, Dest, 0, length)
        Marshal.FreeHGlobal(Ptr)
    End Sub
    ''' <summary>
    ''' Does the reverse of MemCopySend, rebuilding a CommFrame from the first length bytes of a
    ''' received buffer.
    ''' </summary>
    Private Sub MemCopyReceive(ByRef Dest As CommFrame, ByVal Src() As Byte, ByVal length As Integer)
        Dim Ptr As IntPtr = Marshal.AllocHGlobal(length)
        Marshal.Copy(Src, 0, Ptr, length)
        Dest = CType(Marshal.PtrToStructure(Ptr, GetType(CommFrame)), CommFrame)
        Marshal.FreeHGlobal(Ptr)
    End Sub

    ''' <summary>
    ''' Each exchange opens and closes the port itself, so a new name takes effect at the next call.
    ''' </summary>
    Public Property ComPortNumber() As String
        Get
            Return SerialPort.PortName
        End Get
        Set(ByVal value As String)
            SerialPort.PortName = value
        End Set
    End Property
    ''' <summary>
    ''' Works apart from Param_RW: it skips the Enabled check, writes the character "A" before the
    ''' ping frame, swallows every exception and leaves IsCommSuccess unchanged. It returns False on
    ''' any failure.
    ''' </summary>
    Public Function EPING() As Boolean
        Dim Frame As CommFrame

        Try
            SerialPort.Open()
            SerialPort.Write("A")
            EPING = SendPacket(Command.PING, &H1, &H34, &H56)
            If EPING = True Then
                EPING = ReceivePacket(Frame)
                ' The reply counts only if it passes the checksum and carries the PING id back.
                EPING = EPING And Frame.ID = Command.PING
            End If
        Catch ex As Exception
        Finally
            SerialPort.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sends the same ping frame as EPING, but through Param_RW, so it honours Enabled and records
    ''' the result.
    ''' </summary>
    Function PING() As Boolean
        PING = Param_RW(Command.PING, &H1, &H34, &H56)
        IsCommSuccess = PING
    End Function
    ''' <summary>
    ''' Sends the STORE command with Mode in the index byte and a zero data word.
    ''' </summary>
    Function SAVE(ByVal channel As Byte, ByVal Mode As Byte) As Boolean
        SAVE = Param_RW(Command.STORE, channel, Mode, CLng(0))
        IsCommSuccess = SAVE
    End Function

    ''' <summary>
    ''' Reads STATUS_READ register index on the given channel; CByte throws for an index outside 0
    ''' to 255. DigitalOut, Switch and SysError below are fixed indices 3, 4 and 6 of the same
    ''' command, so sample(ch, 3) sends the same request as DigitalOut(ch).
    ''' </summary>
    Default ReadOnly Property sample(ByVal channel As Byte, ByVal index As Integer) As Integer
        Get
            sample = 0
            IsCommSuccess = Param_RW(Command.STATUS_READ, channel, CByte(&H0 + index), sample)
        End Get
    End Property
    ReadOnly Property DigitalOut(ByVal channel As Byte) As Integer
        Get
            DigitalOut = 0
            IsCommSuccess = Param_RW(Command.STATUS_READ, channel, &H3, DigitalOut)
        End Get
    End Property
    ReadOnly Property SysError(ByVal channel As Byte) As Integer

        Get
            SysError = 0
            IsCommSuccess = Param_RW(Command.STATUS_READ, channel, &H6, SysError)
        End Get
    End Property
    ReadOnly Property Switch(ByVal channel As Byte) As Integer
        Get
            Switch = 0
            IsCommSuccess = Param_RW(Command.STATUS_READ, channel, &H4, Switch)
        End Get
    End Property

    ''' <summary>
    ''' Serial number lives in FCNF register 0 on channel 0; the setter reports its outcome only
    ''' through IsCommSuccess.
    ''' </summary>
    Property SerialNo() As Integer

        Get
            SerialNo = 0
            IsCommSuccess = Param_RW(Command.FCNF_READ, &H0, &H0, SerialNo)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.FCNF_WRITE, &H0, &H0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Param_RW overwrites the preset only on a good reply, so a failed read returns this preset
    ''' rather than 0.
    ''' </summary>
    Property UZeroGY(ByVal channel As Byte) As Integer
        Get
            UZeroGY = &H4E48FA
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &HB, UZeroGY)
        End Get
        Set(ByVal Value As Integer)
            ' Values below 1 are refused without contacting the device.
            If (Value >= &H1) Then
                IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &HB, Value)
            Else
                IsCommSuccess = False
            End If
        End Set
    End Property

    Property UFullGY(ByVal channel As Byte) As Integer
        Get
            UFullGY = &H1270AE6
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &HC, UFullGY)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &HC, Value)
        End Set
    End Property
    ''' <summary>
    ''' These getters start at 0, so after a failed read only IsCommSuccess tells it apart from a
    ''' register that holds 0.
    ''' </summary>
    Property UZeroOut(ByVal channel As Byte) As Integer
        Get
            UZeroOut = 0
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &H5, UZeroOut)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &H5, Value)
        End Set
    End Property
    Property UFullOut(ByVal channel As Byte) As Integer
        Get
            UFullOut = 0
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &H6, UFullOut)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &H6, Value)
        End Set
    End Property
    Property STD_DO_REG(ByVal channel As Byte) As Integer
        Get
            STD_DO_REG = 0
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &H7, STD_DO_REG)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &H7, Value)
        End Set
    End Property

    Property USerialNo(ByVal channel As Byte) As Integer
        Get
            USerialNo = 0
            IsCommSuccess = Param_RW(Command.UCNF_READ, channel, &HE, USerialNo)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.UCNF_WRITE, channel, &HE, Value)
        End Set
    End Property

    ''' <summary>
    ''' FCNF counterpart of UZeroGY at a different register index, with the same preset-on-failure
    ''' and below-1 rule.
    ''' </summary>
    Property FZeroGY(ByVal channel As Byte) As Integer
        Get
            FZeroGY = &H4E48FA
            IsCommSuccess = Param_RW(Command.FCNF_READ, channel, &H4, FZeroGY)
        End Get
        Set(ByVal Value As Integer)
            If (Value >= &H1) Then
                IsCommSuccess = Param_RW(Command.FCNF_WRITE, channel, &H4, Value)
            Else
                IsCommSuccess = False
            End If
        End Set
    End Property

    Property FFullGY(ByVal channel As Byte) As Integer
        Get
            FFullGY = &H1270AE6
            IsCommSuccess = Param_RW(Command.FCNF_READ, channel, &H5, FFullGY)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.FCNF_WRITE, channel, &H5, Value)
        End Set
    End Property
    Property FZeroOut(ByVal channel As Byte) As Integer
        Get
            FZeroOut = 0
            IsCommSuccess = Param_RW(Command.FCNF_READ, channel, &H2, FZeroOut)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.FCNF_WRITE, channel, &H2, Value)
        End Set
    End Property
    Property FFullOut(ByVal channel As Byte) As Integer
        Get
            FFullOut = 0
            IsCommSuccess = Param_RW(Command.FCNF_READ, channel, &H3, FFullOut)
        End Get
        Set(ByVal Value As Integer)
            IsCommSuccess = Param_RW(Command.FCNF_WRITE, channel, &H3, Value)
        End Set
    End Property
    Property Mask(ByVal channel As Byte) As Integer
        Get
            Mask = 0
            IsCommSuccess = Param_RW(Command.FCNF_READ, channel, &H13, Mask)
            ' The device holds twice the value. The division is floating-point and is rounded back
            ' to Integer to even, so a raw 5 gives 2 and a raw 7 gives 4.
            Mask /= 2
        End Get
        Set(ByVal Value As Integer)
            ' Doubling halves the usable range: a value above 1073741823 overflows here, before
            ' any exchange.
            IsCommSuccess = Param_RW(Command.FCNF_WRITE, channel, &H13, Value * 2)
        End Set
    End Property

    ''' <summary>
    ''' Value is both input and output: it goes out in the data word and, on a reply that passes the
    ''' checksum and echoes the command, it is replaced by the reply's data. The caller's variable
    ''' is therefore left unchanged on failure.
    ''' </summary>
    Private Function Param_RW(ByVal Command As Byte, ByVal channel As Byte, ByVal index As Byte, ByRef Value As Long) As Boolean
        Dim Frame As CommFrame

        ' Nothing converts to False here.
        If Me.Enabled = False Then
            Return Nothing
        End If

        Try
            SerialPort.Open()
            Param_RW = SendPacket(Command, channel, index, Value)

            If Param_RW = True Then
                Param_RW = ReceivePacket(Frame)
                ' A valid reply whose ID differs from the request, such as another command code,
                ' is treated as a failure.
                Param_RW = Param_RW And Frame.ID = Command

                If Param_RW = True Then
                    Value = Frame.Data
                    Param_RW = True
                Else
                    Param_RW = False
                End If
            End If
        Catch ex As Exception
            ' Disabling stops all later Param_RW calls from opening the port, and the message box
            ' reports the error to the user.
            Me.Enabled = False
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, so the port is closed between calls even after an exception.
            SerialPort.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns False without sending if the port is not already open; Param_RW opens the port
    ''' first.
    ''' </summary>
    Private Function SendPacket(ByVal Command As Byte, ByVal channel As Byte, ByVal index As Byte, ByVal Value As Long) As Boolean
        Dim Frame As CommFrame
        Dim length As Integer = Marshal.SizeOf(Frame)
        Dim Dest(length - 1) As Byte

        If SerialPort.IsOpen = False Then
            Return Nothing
        End If

        Frame.ID = Command
        Frame.Adr = index
        ' Value is a Long, and the conversion to Integer throws for values outside Integer range;
        ' Param_RW then catches it.
        Frame.Data = Value
        Frame.Channel = channel
        ' Checksum sums every frame byte including this field, so the field must be zero when the
        ' sum is taken.
        Frame.Checksum = 0
        Frame.Checksum = Checksum(Frame)

        MemCopySend(Dest, Frame, length)
        SerialPort.Write(Dest, 0, length)
        ' Every send pauses 25 ms before the reply is read.
        Thread.Sleep(25)
        Return True
    End Function

    ''' <summary>
    ''' Fills Frame from exactly one frame's worth of bytes and returns True only if the stored
    ''' checksum matches the one recomputed over the other bytes.
    ''' </summary>
    Private Function ReceivePacket(ByRef Frame As CommFrame) As Boolean
        Dim length As Integer = Marshal.SizeOf(Frame)
        Dim Src(length - 1) As Byte
        Dim ChecksumValue As Byte

        If SerialPort.IsOpen = False Then
            Return Nothing
        End If

        Try
            ' A read timeout or a checksum mismatch yields False. A reply may arrive in pieces.
            Dim Count As Integer = 0
            Do While Count < length
                Count += SerialPort.Read(Src, Count, length - Count)
            Loop
            MemCopyReceive(Frame, Src, length)
            ChecksumValue = Frame.Checksum
            ' The check repeats what SendPacket did: it recomputes with the field zeroed. On
            ' return the field is therefore 0, not the received value.
            Frame.Checksum = 0

            If ChecksumValue <> Checksum(Frame) Then
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try

        Return True
    End Function

    ''' <summary>
    ''' The sum covers every frame byte, so callers zero Checksum first. Example: ID &amp;HFF, Channel
    ''' 1, Adr &amp;H34, Data &amp;H56 sum to 394 (&amp;H18A), and the low byte &amp;H8A is the
    ''' checksum.
    ''' </summary>
    Private Function Checksum(ByRef Frame As CommFrame) As Byte
        Dim length As Integer = Marshal.SizeOf(Frame)
        Dim Src(length - 1) As Byte
        ' At most 8 bytes of 255 give 2040, so a UInt32 cannot overflow; the mask keeps the low
        ' byte.
        Dim Sum As UInt32

        Sum = 0
        MemCopySend(Src, Frame, length)

        For i = 0 To Src.Length - 1
            Sum += Src(i)
        Next
        Sum = Sum And &HFF
        Return Sum
    End Function

End Class
