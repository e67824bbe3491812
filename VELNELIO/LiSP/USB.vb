Imports System.IO.Ports
Imports System.Runtime.InteropServices

Namespace LiSP

    ''' <summary>
    ''' Product codes that PRODUCT answers beside Common.ProductType, numbered after its members.
    ''' </summary>
    Public Enum eUNIT
        GYCB = 6
        GYRD2 = 7
    End Enum

    ''' <summary>
    ''' The serial link to the sensor. Each Param_RW is one request and one reply, both a
    ''' Common.CommFrame whose Checksum is the low byte of the sum of the other seven bytes.
    ''' </summary>
    Public Class USB

        Public Enum CommHardware
            RS232c
            ISO9141
        End Enum

        Private Port As SerialPort
        Private Hardware As CommHardware

        ''' <summary>
        ''' The first port of SerialPort.GetPortNames() on which a sensor answers PING, or Nothing.
        ''' </summary>
        Public Function DeviceSearch(ByVal Cable As CommHardware) As String
            For Each Name As String In SerialPort.GetPortNames()
                Try
                    If OpenGY(Name, Cable) Then Return Name
                Catch ex As Exception
                    'ポートが開けない場合は次へ
                Finally
                    Dispose()
                End Try
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Opens the port named by Serial and tells whether a sensor answers on it. The port stays
        ''' open either way until Dispose.
        ''' </summary>
        Public Function OpenGY(ByVal Serial As String, ByVal Cable As CommHardware) As Boolean
            Dispose()
            Hardware = Cable
            Port = New SerialPort(Serial, 38400, Parity.None, 8, StopBits.One)
            Port.Open()
            Return PING(3)
        End Function

        Public Function IsOpen() As Boolean
            Return Port IsNot Nothing AndAlso Port.IsOpen
        End Function

        Public Sub Dispose()
            If Port IsNot Nothing Then
                Port.Dispose()
                Port = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Up to Count tries, each waiting 50 ms for the reply.
        ''' </summary>
        Public Function PING(ByVal Count As Integer) As Boolean
            Dim Data As Integer
            For i As Integer = 1 To Count
                Data = &H56
                If Param_RW(Common.Command.PING, &H34, Data, 50) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' -1 when the sensor does not answer.
        ''' </summary>
        Public ReadOnly Property VERSION() As Integer
            Get
                Return ReadValue(Common.Command.VERSION_READ)
            End Get
        End Property

        Public ReadOnly Property FirmWareVersion() As Integer
            Get
                Return ReadValue(Common.Command.PVERSION)
            End Get
        End Property

        Public ReadOnly Property PRODUCT() As Integer
            Get
                Return ReadValue(Common.Command.PCODE)
            End Get
        End Property

        Public Function RESET() As Boolean
            Return Param_RW(Common.Command.RESET, 0, 0, 1000)
        End Function

        ''' <summary>
        ''' Stores the user (Mode 0) or factory (Mode 1) registers in the sensor's EEPROM.
        ''' </summary>
        Public Function SAVE(ByVal Mode As Integer) As Boolean
            Return Param_RW(Common.Command.STORE, Mode, 0, 3000)
        End Function

        ''' <summary>
        ''' Reloads the registers from the sensor's EEPROM.
        ''' </summary>
        Public Function LOAD() As Boolean
            Return Param_RW(Common.Command.LOAD, 0, 0, 3000)
        End Function

        Private Function ReadValue(ByVal Cmd As Common.Command) As Integer
            Dim Data As Integer = 0
            If Param_RW(Cmd, 0, Data, 1000) Then Return Data
            Return -1
        End Function

        ''' <summary>
        ''' Sends Cmd with Adr and Data and returns True when a sound reply to the same command
        ''' came within Timeout ms; Data then holds the reply's data.
        ''' </summary>
        Public Function Param_RW(ByVal Cmd As Common.Command, ByVal Adr As Integer, ByRef Data As Integer, ByVal Timeout As Integer) As Boolean
            Dim Frame As Common.CommFrame
            Frame.ID = CByte(Cmd)
            Frame.Adr = CByte(Adr)
            Frame.Data = Data
            If Not IsOpen() OrElse Exchange(Frame, Timeout) <> Common.CommErr.COMM_SUCCESS OrElse Frame.ID <> CByte(Cmd) Then
                Return False
            End If
            Data = Frame.Data
            Return True
        End Function

        ''' <summary>
        ''' Writes Frame and reads the reply into it. On an ISO9141 line the sender's own frame comes
        ''' back first and must match what was sent.
        ''' </summary>
        Private Function Exchange(ByRef Frame As Common.CommFrame, ByVal Timeout As Integer) As Common.CommErr
            Dim Tx() As Byte = ToBytes(Frame)
            Dim Rx(Tx.Length - 1) As Byte
            Port.ReadTimeout = Timeout
            Port.DiscardInBuffer()
            Port.Write(Tx, 0, Tx.Length)
            If Not ReadFrame(Rx) Then Return Common.CommErr.COMM_TIMEOUT
            If Hardware = CommHardware.ISO9141 Then
                For i As Integer = 0 To Tx.Length - 1
                    If Rx(i) <> Tx(i) Then Return Common.CommErr.COMM_LOOPBACK
                Next
                If Not ReadFrame(Rx) Then Return Common.CommErr.COMM_TIMEOUT
            End If
            If Rx(0) <> Checksum(Rx) Then Return Common.CommErr.COMM_CKSM_ERR
            Dim Handle As GCHandle = GCHandle.Alloc(Rx, GCHandleType.Pinned)
            Frame = CType(Marshal.PtrToStructure(Handle.AddrOfPinnedObject, GetType(Common.CommFrame)), Common.CommFrame)
            Handle.Free()
            Return Common.CommErr.COMM_SUCCESS
        End Function

        Private Function ReadFrame(ByVal Buffer() As Byte) As Boolean
            Dim Count As Integer = 0
            Try
                While Count < Buffer.Length
                    Dim Got As Integer = Port.Read(Buffer, Count, Buffer.Length - Count)
                    ' A line that has hung up gives 0 at once, again and again.
                    If Got = 0 Then Return False
                    Count += Got
                End While
            Catch ex As TimeoutException
                Return False
            End Try
            Return True
        End Function

        Private Shared Function ToBytes(ByVal Frame As Common.CommFrame) As Byte()
            Dim Bytes(Marshal.SizeOf(Frame) - 1) As Byte
            Dim Handle As GCHandle = GCHandle.Alloc(Bytes, GCHandleType.Pinned)
            Marshal.StructureToPtr(Frame, Handle.AddrOfPinnedObject, False)
            Handle.Free()
            Bytes(0) = Checksum(Bytes)
            Return Bytes
        End Function

        Private Shared Function Checksum(ByVal Bytes() As Byte) As Byte
            Dim Sum As Integer = 0
            For i As Integer = 1 To Bytes.Length - 1
                Sum += Bytes(i)
            Next
            Return CByte(Sum And &HFF)
        End Function
    End Class
End Namespace
