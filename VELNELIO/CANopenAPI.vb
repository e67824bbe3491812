' Opens a CAN interface board, registers a single CANopen node on it and reads and writes that
' node's object-dictionary entries through SDO transfers. FindBoard, ScanDevice and Open set up
' the shared boardHandle in order: board, then interface and bit rate, then node, and Open also
' imports an EDS file. Each typed property maps one object index and sub-index onto ReadSDO,
' ReadInt16SDO or one of the Write helpers. Failed setup steps release the board and put
' boardHandle back to zero so the next call starts over; Dispose does the same.
Imports VELNELIO.IXXAT.CANopenMasterAPI6

Public Class CANopenAPI

    Public Const FACTOR_PASSWD As Integer = &H64777370 '"pswd"

    Dim cmdLineArgs() As String
    Dim uiThread As System.Threading.Thread

    Dim heartbeatinterval As UInt16 = 50
    ''' <summary>
    ''' Zero means no board is open. Every release path resets it to zero, and FindBoard uses a
    ''' nonzero value to skip initialising the board again.
    ''' </summary>
    Dim boardHandle As UInt16
    Dim CANline As Integer = 0
    Private Const cPDO As Byte = 1
    Private runningLightsValue As Integer
    Dim pdoInData As Byte()
    Dim pdoOutData As Byte()
    Private fPdoCallback As COP_t_EventCallback = Nothing
    Private fEmcyCallback As COP_t_EventCallback = Nothing
    Private fStatusCallback As COP_t_EventCallback = Nothing

    ''' <summary>
    ''' Both PDO buffers are given eight bytes, the largest data payload of a classic CAN frame.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        pdoInData = New Byte(7) {0, 0, 0, 0, 0, 0, 0, 0}
        pdoOutData = New Byte(7) {0, 0, 0, 0, 0, 0, 0, 0}

    End Sub

    ''' <summary>
    ''' Only All is numbered, so Communication is 2 and App is 3. Save writes these numbers as the
    ''' SDO sub-index, so reordering or inserting members changes what the device is asked to store.
    ''' </summary>
    Public Enum SaveAction
        All = 1
        Communication
        App
    End Enum

    Private Sub ShowErrorMessage(ByVal ErrorCode As Integer, ByVal Desc As String)

    End Sub

    Public Function FindBoard() As Boolean

        Dim ok As Boolean = True
        Dim res As Short = 0

        ' A board opened earlier is reused, and only its info is queried. This keeps repeated
        ' ScanDevice or Open calls from initialising the board twice.
        If 0 <> boardHandle Then
            GetBoardInfo()
            Return True
        End If

        ' The board type is fixed to the USB2CANV2_VCI3 entry of XatBoards. Other hardware needs a
        ' different constant here.
        Dim boardType As Guid = New Guid(IXXAT.XatBoards.XAT_USB2CANV2_VCI3)
        Dim cardNo As UInt16 = 500
        Dim reserved As UInt32 = 0
        Dim rejectType As Guid = New Guid("{00000000-FFFF-FFFF-FFFF-FFFFFFFFFFFF}")

        ' Later calls depend on boardHandle, so a successful init must leave it nonzero, or the
        ' early return above will never fire.
        res = COP_InitBoard(boardHandle, boardType, rejectType, CANline)

        If (0 <> res) Then
            ShowErrorMessage(res, "Error init DLL")
            ok = False
        End If

        Return ok

    End Function

    ''' <summary>
    ''' Probes one node ID. An interface failure releases the whole board, but a missing node only
    ''' unregisters that node and keeps the board open so more IDs can be scanned.
    ''' </summary>
    Public Function ScanDevice(ByVal nodeID As Integer, ByVal baudIndex As Byte) As Boolean

        Dim ok As Boolean = True
        Dim res As Short = 0

        ok = FindBoard()

        If ok Then

            res = COP_InitInterface(boardHandle, 0, baudIndex, 0, 0, 0)

            If (0 <> res) Then
                ShowErrorMessage(res, "Error init CAN interface")
                COP_ReleaseBoard(boardHandle)
                boardHandle = 0
                Return False
            End If
        Else
            Return False
        End If
        ' ok is reset so the result depends only on the add and search calls that follow.
        ok = False
        res = COP_AddNode(boardHandle, nodeID, 0, 0, 0)

        If 0 = res Then
            res = COP_SearchNode(boardHandle, nodeID)
            If 0 = res Then
                ok = True
            End If
        End If

        ' res is nonzero if either the add or the search failed, so the node is removed in both
        ' cases and a failed probe leaves no stale entry behind.
        If 0 <> res Then
            COP_DeleteNode(boardHandle, nodeID)
        End If
        Return ok

    End Function

    Public Sub Dispose()

        COP_ReleaseBoard(boardHandle)
        boardHandle = 0

    End Sub

    ''' <summary>
    ''' Runs the same setup as ScanDevice, then imports the device description. Any failed step
    ''' releases the board, so a caller must run Open again from the beginning.
    ''' </summary>
    Public Function Open(ByVal nodeID As Object, ByVal baudIndex As Object) As Boolean

        Dim errIndex As Short
        Dim errSubIndex As Short
        Dim res As Short
        Dim ok As Boolean = True

        res = 0

        ok = FindBoard()

        If ok Then

            res = COP_InitInterface(boardHandle, 0, baudIndex, 0, 0, 0)

            If (0 <> res) Then
                ShowErrorMessage(res, "Error init CAN interface")
                COP_ReleaseBoard(boardHandle)
                boardHandle = 0
                ok = False
            End If
        End If

        If ok Then

            res = COP_AddNode(boardHandle, nodeID, 0, 0, 0)

            If (0 <> res) Then
                ShowErrorMessage(res, "Error add node")
                COP_ReleaseBoard(boardHandle)
                boardHandle = 0
                ok = False
            End If

        End If

        If ok Then

            res = COP_SearchNode(boardHandle, nodeID)

            If (0 <> res) Then
                ShowErrorMessage(res, "Error searching for node")
                COP_ReleaseBoard(boardHandle)
                boardHandle = 0
                ok = False
            End If

        End If

        If ok Then
            ' The EDS path is built from the application's base directory, so the file has to sit
            ' beside the executable and not in the working directory.
            res = COP_ImportEDS(boardHandle, nodeID, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GY_CANOpen.eds"), 0, errIndex, errSubIndex)

            If (0 <> res) Then
                ShowErrorMessage(res, "Error EDS import")
                COP_ReleaseBoard(boardHandle)
                boardHandle = 0
                ok = False
            End If
        End If
        Return ok

    End Function

    Public Function ReadSDO(ByVal nodeID As Byte, ByVal SDO_no As UInt16, ByVal subIndex As UInt16) As Integer

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' Asks for 4 bytes. BitConverter then reads them in machine byte order: on a little-endian
        ' PC the bytes 10 27 00 00 hex give 10000.
        res = COP_ReadSDO(boardHandle, nodeID, 1, 0, SDO_no, subIndex, 4, data0, errCode)
        If (0 = res) Then
            Return BitConverter.ToInt32(data0, 0)
        Else
            ShowErrorMessage(res, "Get:" & Hex(SDO_no) & "hsub:" & subIndex)
            ' A failed read returns 0, which a caller cannot tell apart from a real zero stored on
            ' the device.
            Return 0
        End If

    End Function

    Public Function ReadInt16SDO(ByVal nodeID As Byte, ByVal SDO_no As UInt16, ByVal subIndex As UInt16) As Int16

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' Asks for only 2 bytes into the 4-byte buffer, and ToInt16 reads the first two. For
        ' example, FF FF gives -1 rather than 65535.
        res = COP_ReadSDO(boardHandle, nodeID, 1, 0, SDO_no, subIndex, 2, data0, errCode)
        If (0 = res) Then
            Return BitConverter.ToInt16(data0, 0)
        Else
            ShowErrorMessage(res, "Get:" & Hex(SDO_no) & "hsub:" & subIndex)
            Return 0
        End If

    End Function

    Public Sub WriteInt32SDO(ByVal nodeID As Byte, ByVal SDO_no As UInt16, ByVal subIndex As UInt16, ByVal Value As Integer)

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' GetBytes returns a new 4-byte array that replaces the one declared above. For example,
        ' 1000 becomes E8 03 00 00 on a little-endian machine.
        data0 = BitConverter.GetBytes(Value)
        res = COP_WriteSDO(boardHandle, nodeID, 1, 0, SDO_no, subIndex, 4, data0, errCode)
        If (0 <> res) Then
            ShowErrorMessage(res, "Set:" & Hex(SDO_no) & "hsub:" & subIndex)
        End If

    End Sub

    Public Sub WriteInt16SDO(ByVal nodeID As Byte, ByVal SDO_no As UInt16, ByVal subIndex As UInt16, ByVal Value As Int16)

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' GetBytes of an Int16 gives exactly 2 bytes, which matches the length sent. For example,
        ' -2 becomes FE FF.
        data0 = BitConverter.GetBytes(Value)
        res = COP_WriteSDO(boardHandle, nodeID, 1, 0, SDO_no, subIndex, 2, data0, errCode)
        If (0 <> res) Then
            ShowErrorMessage(res, "Set:" & Hex(SDO_no) & "hsub:" & subIndex)
        End If

    End Sub

    Public Sub WriteByteSDO(ByVal nodeID As Byte, ByVal SDO_no As UInt16, ByVal subIndex As UInt16, ByVal Value As Byte)

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' Only the first byte of the array is sent. On a little-endian machine that is the value
        ' itself, whatever the width of the array GetBytes returns.
        data0 = BitConverter.GetBytes(Value)
        res = COP_WriteSDO(boardHandle, nodeID, 1, 0, SDO_no, subIndex, 1, data0, errCode)
        If (0 <> res) Then
            ShowErrorMessage(res, "Set:" & Hex(SDO_no) & "hsub:" & subIndex)
        End If

    End Sub


    ''' <summary>
    ''' As the default property, obj(nodeID) reads or writes the serial number. nodeID is an untyped
    ''' Object and is converted when it is passed to the Byte parameter.
    ''' </summary>
    Default Public Property SerialNo(ByVal nodeID) As Integer
        Get
            SerialNo = ReadSDO(nodeID, &H2000, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2000, 0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Object 0x1011 sub-index 1 is the CANopen restore-default-parameters entry. Like Save, it
    ''' writes a fixed four-byte signature and not a data value.
    ''' </summary>
    Public Sub RestoreParameters(ByVal nodeID)
        WriteInt32SDO(nodeID, &H1011, 1, &H64616F6C)
    End Sub


    Public Property Node(ByVal nodeID) As Byte
        Get
            ' Reads 4 bytes but writes 1. The Integer result is narrowed to Byte on return.
            Node = ReadSDO(nodeID, &H2050, 0)
        End Get
        Set(ByVal value As Byte)
            WriteByteSDO(nodeID, &H2050, 0, value)
        End Set
    End Property

    Public Property Bitrate(ByVal nodeID) As Byte
        Get
            ' Same 4-byte read and 1-byte write pattern as Node.
            Bitrate = ReadSDO(nodeID, &H2051, 0)
        End Get
        Set(ByVal Value As Byte)
            WriteByteSDO(nodeID, &H2051, 0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Reads two bytes, as Temperature does, so a negative value written by the setter reads back
    ''' as it was written.
    ''' </summary>
    Public Property OperatingParameter(ByVal nodeID) As Int16
        Get
            OperatingParameter = ReadInt16SDO(nodeID, &H6000, 0)
        End Get
        Set(ByVal Value As Int16)
            WriteInt16SDO(nodeID, &H6000, 0, Value)
        End Set
    End Property

    Public Property Mask(ByVal nodeID) As Integer
        Get
            Mask = ReadSDO(nodeID, &H2001, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2001, 0, Value)
        End Set
    End Property

    Public Property ZeroGY(ByVal nodeID) As Integer
        Get
            ZeroGY = ReadSDO(nodeID, &H2002, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2002, 0, Value)
        End Set
    End Property

    Public Property FullGY(ByVal nodeID) As Integer
        Get
            FullGY = ReadSDO(nodeID, &H2003, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2003, 0, Value)
        End Set
    End Property

    Public Property DAC_ZERO(ByVal nodeID) As Integer
        Get
            DAC_ZERO = ReadSDO(nodeID, &H200B, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H200B, 0, Value)
        End Set
    End Property
    Public Property DAC_FULL(ByVal nodeID) As Integer
        Get
            DAC_FULL = ReadSDO(nodeID, &H200C, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H200C, 0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only: there is no setter, so the value can only be read from the device.
    ''' </summary>
    Public ReadOnly Property Sampling(ByVal nodeID) As Integer
        Get
            Sampling = ReadSDO(nodeID, &H2004, 0)
        End Get
    End Property

    Public Property Span(ByVal nodeID) As Integer
        Get
            Span = ReadSDO(nodeID, &H2005, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2005, 0, Value)
        End Set
    End Property

    Public ReadOnly Property Temperature(ByVal nodeID) As Int16
        Get
            Temperature = ReadInt16SDO(nodeID, &H2006, 0)
        End Get
    End Property

    Public Property GeneralFlag(ByVal nodeID) As Integer
        Get
            GeneralFlag = ReadSDO(nodeID, &H2007, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2007, 0, Value)
        End Set
    End Property

    Public Property MagnetNum(ByVal nodeID) As Integer
        Get
            MagnetNum = ReadSDO(nodeID, &H2008, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2008, 0, Value)
        End Set
    End Property

    Public Property PresetMonitor(ByVal nodeID) As Integer
        Get
            PresetMonitor = ReadSDO(nodeID, &H2009, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2009, 0, Value)
        End Set
    End Property

    Public ReadOnly Property RawGY(ByVal nodeID) As Integer
        Get
            RawGY = ReadSDO(nodeID, &H200A, 0)
        End Get
    End Property

    Public Property FactorySetting(ByVal nodeID) As Integer
        Get
            FactorySetting = ReadSDO(nodeID, &H2100, 0)
        End Get
        Set(ByVal Value As Integer)
            WriteInt32SDO(nodeID, &H2100, 0, Value)
        End Set
    End Property

    Public ReadOnly Property PositionValue(ByVal nodeID) As Integer
        Get
            PositionValue = ReadSDO(nodeID, &H6004, 0)
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other properties, this one reads sub-index 1 of its object rather than sub-index
    ''' 0.
    ''' </summary>
    Public ReadOnly Property SpeedValue(ByVal nodeID) As Integer
        Get
            SpeedValue = ReadSDO(nodeID, &H6030, 1)
        End Get
    End Property

    Public Property Offset(ByVal nodeID) As Integer
        Get
            Offset = ReadSDO(nodeID, &H6003, 0)
        End Get
        Set(ByVal value As Integer)
            WriteInt32SDO(nodeID, &H6003, 0, value)
        End Set
    End Property

    ''' <summary>
    ''' Object 0x1010 is the CANopen store-parameters entry. The sub-index is the SaveAction value:
    ''' 1 for all parameters, 2 for communication and 3 for application. Returns False when the
    ''' device did not store them.
    ''' </summary>
    Public Function Save(ByVal nodeID As Byte, ByVal Action As SaveAction) As Boolean

        Dim errCode As UInt32
        Dim res As Short = 0
        Dim data0(3) As Byte

        ' The four characters become their ASCII codes in order, 73 61 76 65 hex. This is the
        ' signature the store entry expects.
        Dim pswd() As Char = {"s"c, "a"c, "v"c, "e"c}

        'command: save
        data0(0) = Asc(pswd(0))
        data0(1) = Asc(pswd(1))
        data0(2) = Asc(pswd(2))
        data0(3) = Asc(pswd(3))
        ' CByte(Action) turns, for example, SaveAction.Communication into sub-index 2.
        res = COP_WriteSDO(boardHandle, nodeID, 1, 0, &H1010, CByte(Action), 4, data0, errCode)
        If (0 <> res) Then
            ShowErrorMessage(res, "Set:" & Hex(&H1010) & "hsub:" & CByte(Action))
        End If
        Return (0 = res)
    End Function

    Private Sub GetBoardInfo()

        Dim boardInfo As New COP_BOARD_INFO()
        Dim res As Short

        res = COP_GetBoardInfo(boardHandle, boardInfo)
        If (0 = res) Then
            ' The high byte is printed in hex before the dot and the low byte as two hex digits.
            ' For example, 0x0123 gives "1.23".
            Dim hardware As String = String.Format("{0:X}.{1:X02}", boardInfo.hw_version >> 8, boardInfo.hw_version And &HFF)
            Dim firmware As String = String.Format("{0:X}.{1:X02}", boardInfo.fw_version >> 8, boardInfo.fw_version And &HFF)
            Dim software As String = String.Format("{0:X}.{1:X02}", boardInfo.sw_version >> 8, boardInfo.sw_version And &HFF)
        End If
    End Sub

End Class
