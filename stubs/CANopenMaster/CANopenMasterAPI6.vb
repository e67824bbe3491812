' Stand-in for VELNELIO.IXXAT.CANopenMasterAPI6, the IXXAT CANopen master DLL and its USB-to-CAN
' board, which can't be had here: only the calls CANopenAPI makes. It simulates one board and one
' sensor node on its bus. The node answers at its node ID and bit rate index (fresh: node 63 at
' index 2, 500k; else what its EEPROM held when the program started). Its object dictionary is
' built from the EDS file COP_ImportEDS is given; SDO reads and writes go to it, the magnet moves
' (raw time 0x200A, position 0x6004, speed 0x6030), 0x1010 ("save") stores the values to the
' node's EEPROM (CANopenNode.eeprom beside the program) and 0x1011 ("load") restores the EDS
' defaults. Sub-index 1 is all, 2 communication (1000h-1FFFh), 3 application (6000h-9FFFh).
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

Public Module CANopenMasterAPI6

    Public Delegate Sub COP_t_EventCallback()

    Public Structure COP_BOARD_INFO
        Public hw_version, fw_version, sw_version As UInt16
    End Structure

    Private Const OK As Short = 0, NoBoard As Short = 1, NoNode As Short = 2, NoEds As Short = 3, Aborted As Short = 4

    ''' <summary>An open board: its bit rate index (-1 before COP_InitInterface) and the nodes added.</summary>
    Private Class Board
        Public Baud As Integer = -1
        Public Nodes As New HashSet(Of Byte)
    End Class

    ''' <summary>One object of the node, by index * 256 + sub-index.</summary>
    Private Class Entry
        Public Size As Integer, Access As String = "", Deflt, Value As Long
    End Class

    Private ReadOnly Boards As New Dictionary(Of UInt16, Board)
    Private NextHandle As UInt16 = 1
    Private ReadOnly EepromFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CANopenNode.eeprom")
    Private ReadOnly Eeprom As Dictionary(Of Integer, Long) = LoadEeprom()
    Private ReadOnly BusId As Long = If(Eeprom.ContainsKey(&H205000), Eeprom(&H205000), 63)
    Private ReadOnly BusBaud As Long = If(Eeprom.ContainsKey(&H205100), Eeprom(&H205100), 2)
    Private Dict As Dictionary(Of Integer, Entry)
    Private ReadOnly Sizes() As Integer = {0, 1, 1, 2, 4, 1, 2, 4} ' by EDS DataType 1-7
    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew()

    Public Function COP_InitBoard(ByRef BoardHandle As UInt16, ByVal BoardType As Guid, ByVal RejectType As Guid, ByVal CANline As Integer) As Short
        BoardHandle = NextHandle
        Boards(BoardHandle) = New Board
        NextHandle += 1US
        Return OK
    End Function

    Public Function COP_InitInterface(ByVal BoardHandle As UInt16, ByVal Channel As Byte, ByVal BaudIndex As Byte, ByVal Reserved1 As UInt16, ByVal Reserved2 As UInt16, ByVal Reserved3 As UInt16) As Short
        If Not Boards.ContainsKey(BoardHandle) Then Return NoBoard
        Boards(BoardHandle).Baud = BaudIndex
        Return OK
    End Function

    Public Function COP_ReleaseBoard(ByVal BoardHandle As UInt16) As Short
        Return If(Boards.Remove(BoardHandle), OK, NoBoard)
    End Function

    Public Function COP_AddNode(ByVal BoardHandle As UInt16, ByVal NodeID As Byte, ByVal Reserved1 As UInt16, ByVal Reserved2 As UInt16, ByVal Reserved3 As UInt16) As Short
        If Not Boards.ContainsKey(BoardHandle) OrElse Boards(BoardHandle).Baud < 0 Then Return NoBoard
        Boards(BoardHandle).Nodes.Add(NodeID)
        Return OK
    End Function

    Public Function COP_DeleteNode(ByVal BoardHandle As UInt16, ByVal NodeID As Byte) As Short
        Return If(Boards.ContainsKey(BoardHandle) AndAlso Boards(BoardHandle).Nodes.Remove(NodeID), OK, NoNode)
    End Function

    ''' <summary>A node answers when it was added and is on the bus at that ID and bit rate.</summary>
    Public Function COP_SearchNode(ByVal BoardHandle As UInt16, ByVal NodeID As Byte) As Short
        Return If(OnBus(BoardHandle, NodeID), OK, NoNode)
    End Function

    Private Function OnBus(ByVal BoardHandle As UInt16, ByVal NodeID As Byte) As Boolean
        Dim b As Board = Nothing
        Return Boards.TryGetValue(BoardHandle, b) AndAlso b.Nodes.Contains(NodeID) AndAlso NodeID = BusId AndAlso b.Baud = BusBaud
    End Function

    Public Function COP_GetBoardInfo(ByVal BoardHandle As UInt16, ByRef Info As COP_BOARD_INFO) As Short
        If Not Boards.ContainsKey(BoardHandle) Then Return NoBoard
        Info.hw_version = &H200US
        Info.fw_version = &H105US
        Info.sw_version = &H600US
        Return OK
    End Function

    ''' <summary>The node's dictionary is built from the first EDS imported, its values from the EEPROM.</summary>
    Public Function COP_ImportEDS(ByVal BoardHandle As UInt16, ByVal NodeID As Byte, ByVal FileName As String, ByVal Flags As Byte, ByRef ErrIndex As Short, ByRef ErrSubIndex As Short) As Short
        If Not OnBus(BoardHandle, NodeID) Then Return NoNode
        If Not File.Exists(FileName) Then Return NoEds
        If Dict Is Nothing Then
            Dict = New Dictionary(Of Integer, Entry)
            Dim e As Entry = Nothing
            For Each Line As String In File.ReadAllLines(FileName)
                Dim Section As Match = Regex.Match(Line, "^\[([0-9A-Fa-f]{4})(sub([0-9A-Fa-f]+))?\]")
                Dim Pair() As String = Line.Split("="c)
                If Line.StartsWith("[") Then
                    e = If(Section.Success, New Entry, Nothing)
                    If Section.Success Then Dict(Convert.ToInt32(Section.Groups(1).Value, 16) * 256 + If(Section.Groups(3).Success, Convert.ToInt32(Section.Groups(3).Value, 16), 0)) = e
                ElseIf e IsNot Nothing AndAlso Pair.Length = 2 Then
                    Dim v As String = Pair(1).Trim()
                    Select Case Pair(0).Trim().ToLower()
                        Case "datatype" : e.Size = Sizes(CInt(Number(v)))
                        Case "accesstype" : e.Access = v.ToLower()
                        Case "defaultvalue" : e.Deflt = Number(v)
                    End Select
                End If
            Next
            For Each p In Dict
                p.Value.Value = If(Eeprom.ContainsKey(p.Key), Eeprom(p.Key), p.Value.Deflt)
            Next
        End If
        Return OK
    End Function

    Public Function COP_ReadSDO(ByVal BoardHandle As UInt16, ByVal NodeID As Byte, ByVal Channel As Byte, ByVal Mode As Byte, ByVal Index As UInt16, ByVal SubIndex As Byte, ByVal Length As UInt32, ByVal Data() As Byte, ByRef AbortCode As UInt32) As Short
        Dim e As Entry = Nothing
        If Not OnBus(BoardHandle, NodeID) OrElse Dict Is Nothing Then Return NoNode
        AbortCode = If(Not Dict.TryGetValue(Index * 256 + SubIndex, e) OrElse e.Size = 0, &H6020000UI, If(e.Access = "wo", &H6010001UI, 0UI))
        If AbortCode <> 0 Then Return Aborted
        Array.Copy(BitConverter.GetBytes(Live(Index * 256 + SubIndex, e.Value)), Data, Math.Min(e.Size, Math.Min(Length, Data.Length)))
        Return OK
    End Function

    Public Function COP_WriteSDO(ByVal BoardHandle As UInt16, ByVal NodeID As Byte, ByVal Channel As Byte, ByVal Mode As Byte, ByVal Index As UInt16, ByVal SubIndex As Byte, ByVal Length As UInt32, ByVal Data() As Byte, ByRef AbortCode As UInt32) As Short
        Dim e As Entry = Nothing
        If Not OnBus(BoardHandle, NodeID) OrElse Dict Is Nothing Then Return NoNode
        AbortCode = If(Not Dict.TryGetValue(Index * 256 + SubIndex, e) OrElse e.Size = 0, &H6020000UI, If(e.Access = "ro" OrElse e.Access = "const", &H6010002UI, If(Length <> e.Size, &H6070010UI, 0UI)))
        If AbortCode <> 0 Then Return Aborted
        Dim Buf(7) As Byte
        Array.Copy(Data, Buf, Length)
        Dim v As Long = If(Length = 4, BitConverter.ToInt32(Buf, 0), BitConverter.ToInt64(Buf, 0))
        If Index = &H1010 OrElse Index = &H1011 Then
            If v <> If(Index = &H1010, &H65766173, &H64616F6C) Then AbortCode = &H8000020UI : Return Aborted
            For Each p In Dict
                Dim i As Integer = p.Key >> 8
                If p.Value.Access <> "const" AndAlso (SubIndex = 1 OrElse (SubIndex = 2 AndAlso i < &H2000) OrElse (SubIndex = 3 AndAlso i >= &H6000)) Then
                    If Index = &H1011 Then p.Value.Value = p.Value.Deflt
                    Eeprom(p.Key) = p.Value.Value
                End If
            Next
            File.WriteAllLines(EepromFile, Eeprom.Select(Function(p) Hex(p.Key) & " " & p.Value))
            Return OK
        End If
        ' A preset makes the position at this moment read as the preset value (offset 0x6509).
        If Index = &H6003 Then Dict(&H650900).Value += v - Live(&H600400, 0)
        e.Value = v
        Return OK
    End Function

    ''' <summary>
    ''' The magnet swings over most of the stroke once in 20 s. Position is scaled from the zero and
    ''' full points (0x2002, 0x2003) to the span (0x2005), counted from the far end when bit 3 of
    ''' 0x6000 is set, plus the offset 0x6509; speed is its change per second.
    ''' </summary>
    Private Function Live(ByVal Key As Integer, ByVal Stored As Long) As Long
        Dim t As Double = Clock.Elapsed.TotalSeconds * Math.PI / 10
        Select Case Key
            Case &H200A00 : Return CLng(1100000 + 1000000 * Math.Sin(t))
            Case &H600400 : Return Scaled(1100000 + 1000000 * Math.Sin(t)) + Dict(&H650900).Value
            Case &H603001 : Return Scaled(1000000 * Math.PI / 10 * Math.Cos(t)) - Scaled(0)
        End Select
        Return Stored
    End Function

    Private Function Scaled(ByVal Raw As Double) As Long
        Dim Zero As Long = Dict(&H200200).Value, Full As Long = Dict(&H200300).Value, Span As Long = Dict(&H200500).Value
        If Full = Zero Then Return 0
        Dim p As Long = CLng((Raw - Zero) * Span / (Full - Zero))
        Return If((Dict(&H600000).Value And 8) <> 0, Span - p, p)
    End Function

    Private Function Number(ByVal v As String) As Long
        Return If(v.StartsWith("0x"), Convert.ToInt64(v.Substring(2), 16), If(v = "", 0, CLng(v)))
    End Function

    Private Function LoadEeprom() As Dictionary(Of Integer, Long)
        Dim d As New Dictionary(Of Integer, Long)
        If File.Exists(EepromFile) Then
            For Each Line As String In File.ReadAllLines(EepromFile)
                d(Convert.ToInt32(Line.Split(" "c)(0), 16)) = CLng(Line.Split(" "c)(1))
            Next
        End If
        Return d
    End Function
End Module
