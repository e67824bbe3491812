' Stand-in for the HART field device (the sensor behind its HART modem) that VELNELIO.HartAPI talks
' to: no device exists here, so this program answers HartAPI's frames on one end of a socat pty pair.
' A short frame to polling address 0 gets the command 0 identity; a long frame to this device's
' address gets the reply of its command (an unknown or malformed one: response code 64). It keeps what it is
' written (zero/full, stroke, analog zero/full of both channels, damping, serial, device id, fixed
' current, trims) and answers reads from it; the magnet moves so PV, raw and DAC values change.
' Status bits: 0x40 config changed (set by a write, cleared by the store command 0xDC), 0x08 current
' fixed, 0x04 current saturated, 0x01 PV outside 0 to stroke. Usage: HartStandIn.exe /dev/standin51
Imports System.IO

Module Program
    Const Preambles As Byte = 5, Maker As Byte = &H2A, Kind As Byte = &HC5, MM As Byte = &H31
    Dim Id As Integer = 321654, Serial As Integer = 321, Counter As Integer
    Dim ZeroGY As Integer = 1000, FullGY As Integer = 6180, Stroke As Integer = 300, StrokeUnit As Byte = MM
    Dim AZero() As Integer = {12000, 12000}, AFull() As Integer = {60000, 60000}
    Dim Damping As Single = 1, Fixed As Single, Factory, Changed, Saturated As Boolean
    ReadOnly Start As DateTime = DateTime.Now
    Dim Line As FileStream

    Sub Main(ByVal args() As String)
        Line = New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        DropQueued(Line)
        Try
            Do
                Dim b As Integer = Line.ReadByte()
                If b < 0 Then Return
                If b <> 2 AndAlso b <> &H82 Then Continue Do   ' preambles
                Dim Head() As Byte = Take(If(b = 2, 3, 7))      ' address, command, byte count
                Dim Frame As New List(Of Byte) From {CByte(b)}
                Frame.AddRange(Head)
                Frame.AddRange(Take(Head(Head.Length - 1) + 1)) ' data, checksum
                If Xor8(Frame, Frame.Count) <> 0 Then Continue Do
                Dim Adr() As Byte = Frame.GetRange(1, Head.Length - 2).ToArray()
                If Not (If(b = 2, (Adr(0) And &H3F) = 0, (Adr(0) And &H3F) = Maker AndAlso Adr(1) = Kind AndAlso Be(Adr, 2, 3) = Id)) Then Continue Do
                Dim Cmd As Byte = Head(Head.Length - 2)
                Dim Data() As Byte = Nothing
                Try
                    Data = Answer(Cmd, Frame.GetRange(Head.Length + 1, Head(Head.Length - 1)).ToArray())
                Catch ex As Exception  ' a channel out of range or too few data bytes
                End Try
                Dim Reply As New List(Of Byte)
                For i As Integer = 1 To Preambles : Reply.Add(&HFF) : Next
                Reply.Add(CByte(b + 4))
                Reply.AddRange(Adr)
                Reply.Add(Cmd)
                Reply.Add(CByte(If(Data Is Nothing, 0, Data.Length) + 2))
                Reply.Add(CByte(If(Data Is Nothing, 64, 0)))
                Reply.Add(Status())
                If Data IsNot Nothing Then Reply.AddRange(Data)
                Reply.Add(Xor8(Reply, Reply.Count, Preambles))
                Line.Write(Reply.ToArray(), 0, Reply.Count)
                Line.Flush()
            Loop
        Catch ex As IOException                             ' socat has gone
        End Try
    End Sub

    Function Take(ByVal n As Integer) As Byte()
        Dim Buf(n - 1) As Byte
        Dim Got As Integer = 0
        While Got < n
            Dim r As Integer = Line.Read(Buf, Got, n - Got)
            If r = 0 Then Throw New IOException()
            Got += r
        End While
        Return Buf
    End Function

    Function Xor8(ByVal Frame As List(Of Byte), ByVal Count As Integer, Optional ByVal From As Integer = 0) As Byte
        Dim x As Byte = 0
        For i As Integer = From To Count - 1
            x = x Xor Frame(i)
        Next
        Return x
    End Function

    ''' <summary>The big-endian number in n bytes of b from i.</summary>
    Function Be(ByVal b() As Byte, ByVal i As Integer, ByVal n As Integer) As Integer
        Dim v As Integer = 0
        For k As Integer = i To i + n - 1
            v = (v << 8) Or b(k)
        Next
        Return v
    End Function

    Function Bytes(ByVal v As Integer, Optional ByVal n As Integer = 4) As Byte()
        Dim b() As Byte = BitConverter.GetBytes(v)
        Array.Reverse(b)
        Return b.Skip(4 - n).ToArray()
    End Function

    Function Bytes(ByVal v As Single) As Byte()
        Dim b() As Byte = BitConverter.GetBytes(v)
        Array.Reverse(b)
        Return b
    End Function

    Function Float(ByVal b() As Byte) As Single
        Return BitConverter.ToSingle(b.Take(4).Reverse().ToArray(), 0)
    End Function

    Function Status() As Byte
        Dac(0)                                              ' sets Saturated
        Return CByte(If(Changed, &H40, 0) Or If(Fixed <> 0, 8, 0) Or If(Saturated, 4, 0) Or If(Position() < 0 Or Position() > Stroke, 1, 0))
    End Function

    ''' <summary>The reply's data, or Nothing for a command this device does not know.</summary>
    Function Answer(ByVal Cmd As Byte, ByVal Rq() As Byte) As Byte()
        Select Case Cmd
            Case 34, 45, 46, 170, 171, &HAF, &HB1, &HB3, &HB5 To &HB7, 200, 204 : Changed = True : Counter += 1
        End Select
        Select Case Cmd
            Case 0 : Return {254, Maker, Kind, Preambles, 7, 1, 1, 8, 0, CByte(Id >> 16 And &HFF), CByte(Id >> 8 And &HFF), CByte(Id And &HFF),
                             Preambles, 1, CByte(Counter >> 8 And &HFF), CByte(Counter And &HFF), 0, 0, Maker, 0, Maker, 1}
            Case 1 : Return {MM}.Concat(Bytes(Position())).ToArray()
            Case 14 : Return Bytes(Serial, 3).Concat({MM}).Concat(Bytes(CSng(Stroke))).Concat(Bytes(0.0F)).Concat(Bytes(1.0F)).ToArray()
            Case 15 : Return New Byte() {0, 0, MM}.Concat(Bytes(CSng(Stroke))).Concat(Bytes(0.0F)).Concat(Bytes(Damping)).Concat({251, 250, 0}).ToArray()
            Case 34 : Damping = Float(Rq)
            Case 40 : Fixed = Float(Rq)
            Case 45, 46                                     ' trim: the meter read Rq at a nominal 4 or 20 mA
                Dim Span As Single = (AFull(0) - AZero(0)) / 16.0F
                If Cmd = 45 Then AZero(0) += CInt((4 - Float(Rq)) * Span) Else AFull(0) += CInt((20 - Float(Rq)) * Span)
            Case &H97 : Factory = Not Factory : Return {Rq(0), Rq(1), Rq(2), CByte(If(Factory, 1, 0))}
            Case 154 : Return {StrokeUnit}.Concat(Bytes(Stroke)).ToArray()
            Case 171 : StrokeUnit = Rq(0)
            Case 170 : StrokeUnit = Rq(0) : Stroke = Be(Rq, 1, 4)
            Case &HAE : Return {Rq(0)}.Concat(Bytes(AZero(Rq(0)))).ToArray()
            Case &HAF : AZero(Rq(0)) = Be(Rq, 1, 4)
            Case &HB0 : Return {Rq(0)}.Concat(Bytes(AFull(Rq(0)))).ToArray()
            Case &HB1 : AFull(Rq(0)) = Be(Rq, 1, 4)
            Case &HB2 : Return Bytes(ZeroGY)
            Case &HB3 : ZeroGY = Raw() : Return Bytes(ZeroGY)
            Case &HB4 : Return Bytes(FullGY)
            Case &HB5 : FullGY = Raw() : Return Bytes(FullGY)
            Case &HB6 : ZeroGY = Be(Rq, 0, 4)
            Case &HB7 : FullGY = Be(Rq, 0, 4)
            Case &HBE : Return Bytes(Raw()).Concat(Bytes(Raw())).ToArray()   ' both channels see the one magnet
            Case &HBF : Return Bytes(Dac(0)).Concat(Bytes(Dac(1))).ToArray()
            Case 200 : Id = Be(Rq, 0, 3)
            Case 204 : Serial = Be(Rq, 0, 3)
            Case &HDC : If Rq(0) = &H11 AndAlso Rq(1) = &H11 Then Changed = False
            Case Else : Return Nothing
        End Select
        Return Rq
    End Function

    ''' <summary>Raw count of the magnet, which swings between 50 and 250 mm with a 20 s period (48 counts per 2.78 mm).</summary>
    Function Raw() As Integer
        Dim mm As Double = 150 + 100 * Math.Sin((DateTime.Now - Start).TotalSeconds * Math.PI / 10)
        Return CInt(1000 + mm * 48 / 2.78)
    End Function

    ''' <summary>PV in mm: the raw count over the zero to full span scaled to the stroke.</summary>
    Function Position() As Single
        Return CSng((Raw() - ZeroGY) * Stroke / If(FullGY = ZeroGY, 1, FullGY - ZeroGY))
    End Function

    ''' <summary>DAC count of a channel for the loop current: the fixed one, else 4-20 mA over the stroke, held in 3.8-20.5 mA.</summary>
    Function Dac(ByVal ch As Integer) As Integer
        Dim mA As Single = If(Fixed <> 0, Fixed, 4 + 16 * Position() / Math.Max(1, Stroke))
        Saturated = mA < 3.8 Or mA > 20.5
        mA = Math.Min(20.5, Math.Max(3.8, mA))
        Return CInt(AZero(ch) + (mA - 4) / 16 * (AFull(ch) - AZero(ch)))
    End Function
End Module
