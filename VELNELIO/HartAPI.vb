' Drives a field device over a serial port with addressed request and reply frames. Open sets up
' the port and runs command_zero, which sends command 0 to short address 0x80 and stores the
' manufacturer byte, device type byte, preamble count and 24-bit address; send_command then puts
' these into every later long-address frame. Each public member packs its arguments most
' significant byte first, calls send_command with a command number and unpacks the data bytes it
' returns, and most getters fall back to a fixed value when nothing comes back. send_command also
' keeps the last status byte, which DeviceStatus decodes, so Open must succeed before other calls
' can reach the device.
Imports System.IO.Ports
Imports System.Threading


Public Class HartAPI

    Dim Dev As New SerialPort

    ''' <summary>
    ''' Number of 0xFF bytes sent before each frame. It starts at 5 for command 0 and is then
    ''' replaced by the count in the device's reply. Reply offsets in send_command assume the reply
    ''' starts with this same number of bytes.
    ''' </summary>
    Dim Preamble As Integer = 5
    ''' <summary>
    ''' 24-bit device address from command 0's reply; send_command writes it into frame bytes
    ''' Preamble+3 to Preamble+5.
    ''' </summary>
    Dim unique_addr As Integer = 0
    ''' <summary>
    ''' Overwritten by command_zero with one reply byte before send_command uses it as the first
    ''' address byte.
    ''' </summary>
    Dim ManufactureID As Integer = &HFF
    Dim DeviceType As Integer = &HFFFF
    Dim RX_L_parity(8) As Integer
    ''' <summary>
    ''' Status byte taken from the most recent reply that send_command accepted.
    ''' </summary>
    Dim iDeviceStatus As Integer
    ''' <summary>
    ''' Last good readings for RawGY channels 0 and 1, returned when a read gets no reply.
    ''' </summary>
    Dim iRawGY() As Integer = {0, 0}
    ''' <summary>
    ''' Stroke sends the chosen member's value as a single unit byte.
    ''' </summary>
    Public Enum Length_Unit As Integer
        INCH_UNIT = &H2C
        FEET_UNIT = &H2F
        CENT_UNIT = &H30
        MILL_UNIT = &H31
        UNIT_NONE = &HFB
    End Enum
    Public Structure DeviceStatus_Str
        Public DeviceMalfunction As Boolean
        Public ConfigurationChanged As Boolean
        Public ColdStart As Boolean
        Public MoreStatusAvailable As Boolean
        Public OutputCurrentFixed As Boolean
        Public AnalogOutputSaturated As Boolean
        Public NonPrimaryVariableOutOfLimit As Boolean
        Public PVoutOfLimit As Boolean
    End Structure

    Public Function Open(ByVal Comport As String) As Boolean


        With Dev
            ' Closes first, so Open can be called again to change ports. Closing a port that is
            ' not open does nothing.
            .Close()
            .PortName = Comport
            .BaudRate = 1200
            .Parity = Parity.Odd
            .DataBits = 8
            .StopBits = StopBits.One
            .NewLine = vbCrLf
            .ReadBufferSize = 100
            .ReadTimeout = 500
            .WriteTimeout = 500
        End With


        Try
            Dev.Open()

            ' Open succeeds only when the device answers command 0, which fills in the address
            ' used by every later command; else the port is closed again.
            If command_zero() Then
                Return True
            Else
                Dev.Close()
                Return False
            End If

        Catch ex As Exception
            ' Port errors, such as a missing or busy port, come back as False rather than an
            ' exception.
            Return False
        End Try
    End Function
    Public Sub Close()
        Dev.Close()
    End Sub
    Public ReadOnly Property PV() As Single
        Get
            If Dev.IsOpen Then
                Dim bufREC(100) As Byte
                ' Takes the float from the last four data bytes. Reversing the whole reply moves
                ' them to the front in little-endian order. For example, data u,a,b,c,d becomes
                ' d,c,b,a,u, and ToSingle reads d,c,b,a as the value whose big-endian bytes were
                ' a,b,c,d.
                bufREC = send_command(&H1, bufREC, 0)
                If Not IsNothing(bufREC) Then
                    Array.Reverse(bufREC)
                    Return BitConverter.ToSingle(bufREC, 0)
                Else
                    ' Sentinel for no reply, kept apart from the 0 that is returned when the port
                    ' is closed.
                    Return -100000000
                End If
            Else
                Return 0
            End If
        End Get
    End Property

    Public Function ToggleFactoryMode() As Boolean
        Dim bufSEND(3) As Byte
        bufSEND(0) = &HFA
        bufSEND(1) = &H11
        bufSEND(2) = &H18

        Dim bufREC() As Byte

        ' Returns True when data byte 3 of the reply is 1, and also when no reply arrives at all.
        bufREC = send_command(&H97, bufSEND, 3)
        If Not IsNothing(bufREC) Then
            If bufREC(3) = 1 Then Return True
            Return False
        Else
            Return True
        End If

    End Function
    Public Sub ForceOutput(ByVal mA As Single, ByVal Force As Boolean)
        If Dev.IsOpen Then
            Dim buf(3) As Byte
            If Force Then
                ' An out-of-range request returns without sending anything, so any earlier forced
                ' level stays in effect.
                If mA < 3.5 Or mA > 20.5 Then Exit Sub
                buf = BitConverter.GetBytes(mA)
                Array.Reverse(buf)
            Else
                ' Force False sends four zero bytes, which encode the float 0.0.
                buf(0) = 0
                buf(1) = 0
                buf(2) = 0
                buf(3) = 0
            End If
            ' Command 40 carries the level as a 4-byte big-endian float.
            send_command(40, buf, 4)
        End If

    End Sub

    Public Sub Adjust4mA_Command45()
        If Dev.IsOpen Then
            Dim buf(3) As Byte
            Dim number As Single
            ' The output is forced to 4 mA before the prompt, so the meter reading the user types
            ' in matches that level.
            ForceOutput(4.0, True)
            Dim ans As String
            ans = InputBox("4mA出力中" & Environment.NewLine & _
                        "電流計の読み値を入力してください。", "4mAキャリブレーション", "4.000", 200, 100)
            ' InputBox returns an empty string when the user cancels, and also when the box is
            ' left blank.
            If ans = "" Then
                MsgBox("キャンセル")
                Exit Sub
            End If
            If IsNumeric(ans) = False Then
                MsgBox("数値を入れてください")
                Exit Sub
            End If
            If Single.Parse(ans) < 0 Or Single.Parse(ans) > 24 Then
                MsgBox("0～24mAを入力して下さい")
                Exit Sub
            End If
            ' Implicit String to Single conversion. The checks above ensure the text is numeric
            ' and between 0 and 24.
            number = ans
            buf = BitConverter.GetBytes(number)
            Array.Reverse(buf)
            send_command(45, buf, 4)
            MsgBox("出力が4.00mと違う場合もう一度お願いします。")
        End If
    End Sub

    Public Sub Adjust20mA_Command46()
        If Dev.IsOpen Then
            Dim buf(3) As Byte
            Dim number As Single
            ' Same flow as Adjust4mA_Command45 at 20 mA, but the reading goes to command 46.
            ForceOutput(20.0, True)
            Dim ans As String
            ans = InputBox("20mA出力中" & Environment.NewLine & _
                        "電流計の読み値を入力してください。", "20mAキャリブレーション", "20.000", 200, 100)

            If ans = "" Then
                MsgBox("キャンセル")
                Exit Sub
            End If
            If IsNumeric(ans) = False Then
                MsgBox("数値を入れてください")
                Exit Sub
            End If
            If Single.Parse(ans) < 0 Or Single.Parse(ans) > 24 Then
                MsgBox("0～24mAを入力して下さい")
                Exit Sub
            End If

            number = ans
            buf = BitConverter.GetBytes(number)
            Array.Reverse(buf)

            send_command(46, buf, 4)
            MsgBox("出力が20.00mと違う場合もう一度お願いします。")
        End If
    End Sub

    ''' <summary>
    ''' Default indexed property. Command 0xBE returns two 4-byte big-endian integers: channel 0
    ''' comes from data bytes 0-3 and any other channel from bytes 4-7.
    ''' </summary>
    Default Public ReadOnly Property RawGY(ByVal ch) As Integer   '0=G 1=Y channel
        Get
            Dim buf(0) As Byte
            Dim ans As Integer
            Dim ans_read(8) As Byte

            ans_read = send_command(&HBE, buf, 0)
            If Not IsNothing(ans_read) Then
                ' After reversing, indexes 4-7 hold original bytes 3,2,1,0, so ToInt32 reads
                ' original byte 0 as the most significant byte, and so on for the other channel.
                Array.Reverse(ans_read, 0, 8)
                If 0 = ch Then
                    ans = BitConverter.ToInt32(ans_read, 4)
                    iRawGY(0) = ans
                Else
                    ans = BitConverter.ToInt32(ans_read, 0)
                    iRawGY(1) = ans
                End If
            Else
                ' With no reply, the last cached value for that channel is returned instead.
                ans = iRawGY(ch)
            End If
            Return ans
        End Get
    End Property

    Public Property Damping() As Single
        Get
            Dim buf(17) As Byte
            Dim buf2(3) As Byte
            Dim ans() As Byte

            ans = send_command(&HF, buf, 0)
            If Not IsNothing(ans) Then
                ' The damping value is taken as a big-endian float from data bytes 11-14 of
                ' command 15's reply.
                Array.Copy(ans, 11, buf2, 0, 4)
                Array.Reverse(buf2)
                Return BitConverter.ToSingle(buf2, 0)
            Else
                Return 1.0
            End If
        End Get
        Set(ByVal value As Single)
            Dim send_byte(3) As Byte
            ' Command 34 takes the value as a 4-byte big-endian float.
            send_byte = BitConverter.GetBytes(value)
            Array.Reverse(send_byte)
            send_command(34, send_byte, 4)
        End Set
    End Property

    Public ReadOnly Property DeviceStatus() As DeviceStatus_Str
        Get
            ' Sends nothing itself; it decodes the status byte from the last exchange. Each bit
            ' from 0 to 7 sets one flag, and a nonzero And result converts to True.
            With DeviceStatus
                .PVoutOfLimit = iDeviceStatus And 1
                .NonPrimaryVariableOutOfLimit = iDeviceStatus And 2
                .AnalogOutputSaturated = iDeviceStatus And 4
                .OutputCurrentFixed = iDeviceStatus And 8
                .MoreStatusAvailable = iDeviceStatus And 16
                .ColdStart = iDeviceStatus And 32
                .ConfigurationChanged = iDeviceStatus And 64
                .DeviceMalfunction = iDeviceStatus And 128
            End With
        End Get
    End Property
    Public Sub Save()
        If Dev.IsOpen Then
            Dim bufSEND(1) As Byte
            bufSEND(0) = &H11
            bufSEND(1) = &H11
            send_command(&HDC, bufSEND, 2)
        End If
    End Sub

    Public ReadOnly Property DACvalue(ByVal ch As Integer)
        Get
            Dim buf(0) As Byte
            Dim ans As Object
            Dim ans_read(7) As Byte

            ' Same layout as RawGY with command 0xBF, but without caching; a missing reply gives
            ' 0.
            ans_read = send_command(&HBF, buf, 0)
            If Not IsNothing(ans_read) Then
                If 0 < ans_read.Length Then
                    Array.Reverse(ans_read, 0, 8)
                    If 0 = ch Then
                        ans = BitConverter.ToInt32(ans_read, 4)
                    Else
                        ans = BitConverter.ToInt32(ans_read, 0)
                    End If
                End If
            Else
                ans = 0
            End If
            Return ans
        End Get
    End Property
    Public Property SerialNo() As Integer
        Get

            Dim send_byte(15) As Byte
            Dim ans() As Byte
            Dim buf(3) As Byte
            ans = send_command(&HE, send_byte, 0)
            If Not IsNothing(ans) Then
                If 0 < ans.Length Then
                    ' The first three data bytes are copied into buf(1..3) and buf(0) is left 0 as
                    ' the high byte. For example, data 01 02 03 becomes {0,1,2,3}, reversed to
                    ' {3,2,1,0}, which reads as 0x010203 = 66051.
                    Array.Copy(ans, 0, buf, 1, 3)
                    Array.Reverse(buf)
                    Return BitConverter.ToUInt32(buf, 0)
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            Dim buf(3) As Byte
            ' GetBytes gives the low byte first. ReDim Preserve keeps the low three bytes, and
            ' reversing sends them high first. For example, 0x00ABCDEF is sent as AB CD EF, and
            ' any bits above 24 are dropped.
            buf = BitConverter.GetBytes(value)
            ReDim Preserve buf(2)
            Array.Reverse(buf)
            send_command(204, buf, 3)
        End Set

    End Property

    Public Property DeviceId() As Integer
        Get
            ' Cached from command 0; setting it with command 200 updates it, so later frames
            ' reach the device at its new address.
            Return unique_addr
        End Get
        Set(ByVal value As Integer)
            Dim st(3) As Byte
            st = BitConverter.GetBytes(value)
            ReDim Preserve st(2)
            Array.Reverse(st)
            ' The frame is sent with the old address first, and only afterwards is the cached
            ' address changed to the new low 24 bits.
            send_command(200, st, 3)
            unique_addr = value And &HFFFFFF
        End Set
    End Property

    Property Stroke(Optional ByVal LUnit As HartAPI.Length_Unit = Length_Unit.MILL_UNIT) As Int32
        Set(ByVal value As Int32)
            Dim buf(3) As Byte
            buf(0) = LUnit
            ' The unit goes out in its own command 171 before the value.
            send_command(171, buf, 1)    'set unit
            buf = BitConverter.GetBytes(value)
            Array.Reverse(buf)
            ReDim Preserve buf(4)
            ' Shifts the four big-endian bytes up by one; Array.Copy handles the overlapping range
            ' within the same array. The unit then fills byte 0, giving {unit, b3, b2, b1, b0} for
            ' command 170.
            Array.Copy(buf, 0, buf, 1, 4)
            buf(0) = LUnit
            send_command(170, buf, 5)    'set value
        End Set
        Get

            Dim buf(0) As Byte
            Dim ans() As Byte
            Dim buf2(4) As Byte

            ' Sends one zero data byte, whatever LUnit is. The value is read big-endian from reply
            ' bytes 1-4, and byte 0 is skipped.
            ans = send_command(154, buf, 1)
            If Not IsNothing(ans) Then
                If 0 < ans.Length Then
                    Array.Reverse(ans, 1, 4)
                    Return BitConverter.ToInt32(ans, 1)
                End If
            Else
                Return 0
            End If
        End Get

    End Property

    Public Function SetGYZero() As Integer
        Dim buf(3) As Byte
        Dim ans_read() As Byte
        ' Command 0xB3 has no data. The result is the last four reply data bytes read as a
        ' big-endian integer, the same reverse-and-read approach as PV.
        ans_read = send_command(&HB3, buf, 0)
        If Not IsNothing(ans_read) Then
            If 0 < ans_read.Length Then
                Array.Reverse(ans_read)
                Return BitConverter.ToInt32(ans_read, 0)
            End If
        Else
            Return 0
        End If
    End Function

    Public Function SetGYFull() As Integer
        Dim buf(3) As Byte
        Dim ans_read() As Byte
        ' Same as SetGYZero, but with command 0xB5.
        ans_read = send_command(&HB5, buf, 0)
        If Not IsNothing(ans_read) Then
            If 0 < ans_read.Length Then
                Array.Reverse(ans_read)
                Return BitConverter.ToInt32(ans_read, 0)
            End If
        Else
            Return 0
        End If
    End Function

    Property AnalogZero(ByVal ch) As Integer
        Set(ByVal value As Integer)
            Dim buf() As Byte
            buf = BitConverter.GetBytes(value)
            Array.Reverse(buf)
            ' After reversing to big-endian, the array grows to five bytes and shifts up so the
            ' channel number can take byte 0.
            ReDim Preserve buf(4)

            Array.Copy(buf, 0, buf, 1, 4)
            buf(0) = ch
            send_command(&HAF, buf, 5)
        End Set
        Get
            Dim buf1(0) As Byte
            Dim buf(4) As Byte
            buf1(0) = ch
            ' The channel byte is sent as the only data byte, and the reply carries a big-endian
            ' integer in bytes 1-4 after a leading byte.
            buf = send_command(&HAE, buf1, 1)
            If Not IsNothing(buf) Then
                If 0 < buf.Length Then
                    Array.Reverse(buf, 1, 4)
                    Return BitConverter.ToInt32(buf, 1)
                End If
            Else
                Return 0
            End If
        End Get
    End Property

    Property AnalogFull(ByVal ch) As Integer
        Set(ByVal value As Integer)
            Dim buf() As Byte
            buf = BitConverter.GetBytes(value)
            Array.Reverse(buf)
            ReDim Preserve buf(4)

            Array.Copy(buf, 0, buf, 1, 4)
            buf(0) = ch
            ' Same frame layout as AnalogZero, using command 0xB1 to set and 0xB0 to read.
            send_command(&HB1, buf, 5)
        End Set
        Get
            Dim buf1(0) As Byte
            Dim buf(4) As Byte
            buf1(0) = ch
            buf = send_command(&HB0, buf1, 1)
            If Not IsNothing(buf) Then
                If 0 < buf.Length Then
                    Array.Reverse(buf, 1, 4)
                    Return BitConverter.ToInt32(buf, 1)
                End If
            Else
                Return 0
            End If
        End Get
    End Property

    Property ZeroGY() As Integer
        Get
            Dim buf(0) As Byte
            Dim ans_read(3) As Byte
            ' Reads a big-endian integer from data bytes 0-3 of command 0xB2's reply; the setter
            ' writes with command 0xB6.
            ans_read = send_command(&HB2, buf, 0)
            If Not IsNothing(ans_read) Then
                If 0 < ans_read.Length Then
                    Array.Reverse(ans_read, 0, 4)
                    Return BitConverter.ToInt32(ans_read, 0)
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            Dim buf(3) As Byte
            buf = BitConverter.GetBytes(value)
            Array.Reverse(buf)
            send_command(&HB6, buf, 4)
        End Set
    End Property

    Property FullGY() As Integer
        Get
            Dim buf(0) As Byte
            Dim ans_read(3) As Byte
            ' Reads with command 0xB4 and writes with command 0xB7, using the same 4-byte
            ' big-endian layout as ZeroGY.
            ans_read = send_command(&HB4, buf, 0)
            If Not IsNothing(ans_read) Then
                If 0 < ans_read.Length Then
                    Array.Reverse(ans_read, 0, 4)
                    Return BitConverter.ToInt32(ans_read, 0)
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            Dim buf(3) As Byte
            buf = BitConverter.GetBytes(value)
            Array.Reverse(buf)
            send_command(&HB7, buf, 4)
        End Set
    End Property

    Private Function command_zero() As Boolean
        Dim send_byte(50) As Byte
        Dim checksum As Integer = 0
        Dim SendLen As Integer
        Dim outcom(50) As Byte
        Dim count As Integer = 0
        Dim i As Integer
        Dim add_chk(8) As Integer

        Dim j As Integer
        Dim mask As Integer

        Try
            checksum = 0
            For j = 0 To 7
                RX_L_parity(j) = 0
                add_chk(j) = 0
            Next

            For i = 0 To Preamble - 1
                send_byte(i) = &HFF
            Next
            send_byte(Preamble) = &H2
            send_byte(Preamble + 1) = &H80
            send_byte(Preamble + 2) = &H0
            send_byte(Preamble + 3) = &H0

            ' Builds the check byte as the XOR of the delimiter, address, command and count bytes.
            ' Each add_chk(mask) sums bit mask across those bytes, and taking it mod 2^(mask+1)
            ' keeps that bit only when the count of set bits is odd. For example, 02 80 00 00
            ' gives 0x82.
            For i = Preamble To Preamble + 3         'check parity byte
                checksum = 0
                For mask = 0 To 7
                    add_chk(mask) += (send_byte(i) Mod (2 ^ (mask + 1))) - (send_byte(i) Mod (2 ^ mask))
                    checksum += add_chk(mask) Mod (2 ^ (mask + 1))
                Next
            Next
            send_byte(Preamble + 4) = checksum

            SendLen = Preamble + 5


            Dev.Write(send_byte, 0, SendLen)

            '--------------------------------read response

            Do
                Thread.Sleep(100)
                count += 1
            Loop While Dev.BytesToRead < 34 And count < 20
            If count >= 20 Then
                Return False
            End If
            ReDim outcom(Dev.BytesToRead - 1)
            Dev.Read(outcom, 0, Dev.BytesToRead)
        Catch ex As Exception
            Return False
        End Try

        ' The reply's data field starts at SendLen + 1. The values stored here come from data
        ' bytes 1, 2 and 3, and the 24-bit address from data bytes 9-11, high byte first.
        ManufactureID = outcom(SendLen + 2)
        DeviceType = outcom(SendLen + 3)
        Preamble = outcom(SendLen + 4)
        Dim tmp_byte(3) As Byte
        Array.Copy(outcom, SendLen + 10, tmp_byte, 1, 3)
        Array.Reverse(tmp_byte)
        unique_addr = BitConverter.ToUInt32(tmp_byte, 0)

        Return True

    End Function

    Private Function send_command(ByVal command_num As Integer, ByVal data() As Byte, ByVal data_byte As Integer) As Byte()
        Dim send_byte(100) As Byte
        Dim checksum As Integer = 0
        Dim data_start As Integer
        Dim SendLen As Integer
        Dim outcom(100) As Byte
        Dim count As Integer = 0
        Dim i, j As Integer
        Dim add_chk(8) As Integer

        Dim mask As Integer
        Dim Rx_buf() As Byte

        Try

            checksum = 0
            For j = 0 To 7
                RX_L_parity(j) = 0
                add_chk(j) = 0
                ' Builds a long-address frame: delimiter, five address bytes, command, data count,
                ' then the data from Preamble + 8 on.
                send_byte(Preamble + j) = &H0
            Next
            data_start = Preamble + 8
            For i = 0 To Preamble - 1
                send_byte(i) = &HFF
            Next
            send_byte(Preamble) = &H82
            send_byte(Preamble + 1) = ManufactureID
            send_byte(Preamble + 2) = DeviceType
            send_byte(Preamble + 3) = (unique_addr >> 16) And &HFF
            send_byte(Preamble + 4) = (unique_addr >> 8) And &HFF
            send_byte(Preamble + 5) = unique_addr And &HFF
            send_byte(Preamble + 6) = command_num
            send_byte(Preamble + 7) = data_byte
            If data_byte > 0 Then
                j = 0
                For i = data_start To data_start + data_byte - 1
                    send_byte(i) = data(j)
                    j += 1
                Next
            End If

            ' Runs the same XOR check as command_zero over the bytes from the delimiter through
            ' the last data byte. For example, with Preamble 5 and 4 data bytes, bytes 5-16 are
            ' combined, SendLen is 18, and the check byte goes at index 17.
            For i = Preamble To Preamble + send_byte(Preamble + 7) + 7          'check parity byte
                checksum = 0
                For mask = 0 To 7
                    add_chk(mask) += (send_byte(i) Mod (2 ^ (mask + 1))) - (send_byte(i) Mod (2 ^ mask))
                    checksum += add_chk(mask) Mod (2 ^ (mask + 1))
                Next
            Next
            SendLen = Preamble + send_byte(Preamble + 7) + 8 + 1
            send_byte(SendLen - 1) = checksum


            Dev.Write(send_byte, 0, SendLen)

            '--------------------------------read response

            Do
                Thread.Sleep(100)
                count += 1
            Loop While Dev.BytesToRead < Preamble + 8 And count < 30
            If count >= 30 Then
                Return Nothing
            End If

            ' Then keeps waiting while the byte count still grows over each 100 ms, so the whole
            ' reply is read at once.
            Do
                i = Dev.BytesToRead
                Thread.Sleep(100)
            Loop Until Not i < Dev.BytesToRead

            ReDim outcom(Dev.BytesToRead - 1)
            Dev.Read(outcom, 0, Dev.BytesToRead)
            ' A reply is only accepted when it echoes the command number. Status comes from
            ' Preamble+9 and data from Preamble+10, count minus 2 bytes long. Otherwise Rx_buf
            ' stays Nothing and callers use their fallback.
            If outcom(Preamble + 6) = command_num Then

                iDeviceStatus = outcom(Preamble + 9)
                ReDim Rx_buf(outcom(Preamble + 7) - 3)
                Array.Copy(outcom, Preamble + 10, Rx_buf, 0, outcom(Preamble + 7) - 2)
            End If
            Return Rx_buf
        Catch ex As Exception


        End Try


    End Function

End Class
