' Reads and writes the settings and live values of EtherNet/IP sensors using CIP explicit
' messaging, through the EnIPStack client. ScanDevice broadcasts discovery and collects the
' devices that answer. Open then picks one of them by IP address, and every property after that
' works on that device. Each property maps to one attribute of instance 1 in one of four class
' codes, and is read or written with Get_Attribute_Single or Set_Attribute_Single. Failures are
' not thrown to the caller: they set the shared CommError flag and return 0 or a fallback, so
' callers check the flag after a batch of calls.
Imports System.Net.EnIPStack
Imports System.Threading

Public Class EIP_API
    ' //// Sensor. and Sampling /////////
    ' //// Configuration ////////////////////////////
    Public Const LIN_TABLE_SIZE = 200
    ''' <summary>
    ''' Each value is the logical-type field already shifted into bits 2 to 4 of a CIP logical
    ''' segment byte. For example, InstanceID is 4, which is binary 100 shifted left by two, so it
    ''' can be OR-ed with the segment type and format bits to build the full byte.
    ''' </summary>
    Enum CipLogicalType As Byte
        ClassID = 0
        InstanceID = 4
        MemberID = 8
        ConnectionPoint = 12
        AttributeId = 16
        Special = 20
        ServiceID = 24
        ExtendedLogical = 28
    End Enum
    Enum SaveAction
        All = 1
        Communication = 2
        App = 3
    End Enum
    ''' <summary>
    ''' Fixed 32-bit values exposed for callers; no member of this class reads them itself.
    ''' </summary>
    Public Const WRITE_PASSWD As Integer = &H64777370
    Public Const SAVE_PASSWD As Integer = &H993ABE02
    ''' <summary>
    ''' 0x04 is the CIP Assembly object and 0xF6 the Ethernet Link object, both defined by the CIP
    ''' specification.
    ''' </summary>
    Const AssemblyObjectClass As Integer = &H4
    Const EthernetLinkClass As Integer = &HF6
    ''' <summary>
    ''' Codes 0x300 to 0x303 lie in the CIP vendor-specific class range. Every property here
    ''' addresses instance 1 of them, except ConfigurationSet, which writes to the assembly object.
    ''' </summary>
    Const FactoryParamClass As Integer = &H300
    Const TableParamClass As Integer = &H301
    Const StatusClass As Integer = &H302
    Const AppParamClass As Integer = &H303
    ''' <summary>
    ''' Set only by ConfigurationSet, so it is 0 until that has run on this instance.
    ''' </summary>
    Private iDataFormat As Integer

    Private eeipc As EnIPClient
    Private LastReadNetworkStatus As EnIPNetworkStatus
    Private RemoteDevice As EnIPRemoteDevice
    Private FoundDevices As New List(Of EnIPRemoteDevice)
    Private Config As EnIPAttribut
    Private Input As EnIPAttribut
    Private Output As EnIPAttribut
    Private FwclosePacket As ForwardClose_Packet

    ''' <summary>
    ''' Set to True by any property whose request fails, and never set back to False inside this
    ''' class. A caller has to clear it before a batch of calls to learn whether that batch failed.
    ''' </summary>
    Public CommError As Boolean = False
    ''' <summary>
    ''' Discovery replies whose VendorId differs from this value are dropped in On_DeviceArrival, so
    ''' ScanDevice and Open only ever see matching devices.
    ''' </summary>
    Const VID As Integer = &H23F
    Const PID As Integer = &H2

    ''' <summary>
    ''' Has no declared type, so it returns Object. The value is the Format byte last sent through
    ''' ConfigurationSet, not a value read from the device.
    ''' </summary>
    ReadOnly Property DataFormat
        Get
            Return iDataFormat
        End Get
    End Property
    Function ScanDevice(Optional ByVal TimeOutMs As UInteger = 1000) As String()
        ' Discovery runs only on the first call, while eeipc is Nothing. Later calls just wait and
        ' return what has arrived so far. FoundDevices is never cleared, so results build up across
        ' calls.
        If (IsNothing(eeipc)) Then
            ' Every interface is examined, so a PC with several active adapters sends discovery on
            ' each of them.
            Dim adapters As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim myAdapter As System.Net.NetworkInformation.NetworkInterface
            For Each myAdapter In adapters
                ' Only adapters that are up, can send, support multicast and are not loopback take
                ' part, because discovery needs outgoing broadcast traffic on a real link.
                If ((Not myAdapter.IsReceiveOnly) And (myAdapter.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up) And _
                    (myAdapter.SupportsMulticast) And (myAdapter.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback)) Then
                    Dim properties As System.Net.NetworkInformation.IPInterfaceProperties = myAdapter.GetIPProperties()
                    For Each uniAddr As System.Net.NetworkInformation.UnicastIPAddressInformation In properties.UnicastAddresses
                        If uniAddr.Address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                            ' A new client is created for each IPv4 address and all of them raise
                            ' DeviceArrival into the same handler. Only the client created last
                            ' stays referenced by eeipc.
                            eeipc = New EnIPClient(uniAddr.Address.ToString, 100)
                            AddHandler eeipc.DeviceArrival, AddressOf Me.On_DeviceArrival
                            eeipc.DiscoverServers()
                        End If
                    Next
                End If
            Next
        End If
        ' Blocks the calling thread for the whole timeout, so that replies raised through
        ' On_DeviceArrival can land in FoundDevices before the snapshot is taken.
        System.Threading.Thread.Sleep(TimeOutMs)
        Dim i As Integer
        ' Locks the same list object as On_DeviceArrival, so arrivals cannot change Count while
        ' the array is being filled.
        SyncLock FoundDevices
            ' With no devices, Count - 1 is -1, and VB then creates an empty array, so the caller
            ' gets zero entries rather than Nothing.
            Dim Result(FoundDevices.Count - 1) As String
            For i = 0 To FoundDevices.Count - 1
                Result(i) = FoundDevices(i).IPAdd.ToString
            Next
            Return Result
        End SyncLock
    End Function

    Private Sub On_DeviceArrival(ByVal device As EnIPRemoteDevice)
        ' Turning off autoConnect means no session is opened until Open calls Connect explicitly.
        device.autoConnect = False
        If device.VendorId = VID Then
            SyncLock FoundDevices
                FoundDevices.Add(device)
            End SyncLock
        End If
    End Sub
    Sub Dispose()
        RemoteDevice.Disconnect()
    End Sub
    Function Isconnected() As Boolean
        Return RemoteDevice.IsConnected()
    End Function

    ''' <summary>
    ''' Compares against the same IPAdd.ToString text that ScanDevice returned, so the string must
    ''' match exactly. If the address appears twice, the last match wins. An address that is not
    ''' found leaves RemoteDevice as an earlier Open set it.
    ''' </summary>
    Function Open(ByVal IPAddress As String) As Boolean
        Dim i As Integer
        For i = 0 To FoundDevices.Count - 1
            If IPAddress = FoundDevices(i).IPAdd.ToString Then
                RemoteDevice = FoundDevices(i)
            End If
        Next
        ' Returns the result of Connect, so False means the device was found but no session was
        ' established.
        Return RemoteDevice.Connect()
    End Function
    Sub Close()
        RemoteDevice.Disconnect()
    End Sub
    '/// Explicit message implement. ////////
    Private Function ImplicitMessagingOpen()

    End Function

    ''' <summary>
    ''' Every read property funnels through here. Its result is the reply payload with the
    ''' encapsulation and CIP headers stripped.
    ''' </summary>
    Private Function GetAttributeSingle(ByVal ClassID As UShort, ByVal InstanceId As UInteger, ByVal AttributeId As UShort) As Byte()
        Dim iResLength As Integer
        Dim iOffset As Integer
        Dim res As Byte()

        ' iOffset and iResLength are filled in by the call: they give where the attribute data
        ' starts in res and where the reply ends. The returned status is not checked here.
        RemoteDevice.SendUCMM_RR_Packet(EnIPPath.GetPath(ClassID, InstanceId, AttributeId, False), CIPServiceCodes.Get_Attribute_Single, Nothing, iOffset, iResLength, res)
        ' Payload length is iResLength minus iOffset. For example, an offset of 44 and a length of
        ' 48 give a four-byte array, which is exactly what the BitConverter.ToInt32 callers need.
        Dim byData(iResLength - iOffset - 1) As Byte
        Array.Copy(res, iOffset, byData, 0, iResLength - (iOffset))
        Return byData
    End Function

    ''' <summary>
    ''' Data is sent as the request body unchanged, and the reply buffer is discarded. Only the
    ''' network status decides success.
    ''' </summary>
    Private Function SetAttributeSingle(ByVal ClassID As UShort, ByVal InstanceId As UInteger, ByVal AttributeId As UShort, ByVal Data As Byte())
        Dim iResLength As Integer
        Dim iOffset As Integer
        Dim res As Byte()
        ' A request the sensor rejects or that does not reach it throws, so the calling property
        ' sets CommError.
        If RemoteDevice.SendUCMM_RR_Packet(EnIPPath.GetPath(ClassID, InstanceId, AttributeId, False), CIPServiceCodes.Set_Attribute_Single, Data, iOffset, iResLength, res) <> EnIPNetworkStatus.OnLine Then Throw New Exception("Set_Attribute_Single failed")
    End Function
    '////////////////////////////////// Factory Settings /////////////
    Public Property FactorySetting As Integer
        Get
            Try
                ' The attribute number selects the parameter. BitConverter.ToInt32 reads the first
                ' four payload bytes in the machine's byte order, and any longer payload is
                ' ignored.
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 0), 0)
            Catch ex As Exception
                ' A failed or short read lands here: the caller sees 0, so a real value of 0 can
                ' only be told apart from an error through CommError.
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                ' The value goes out as four bytes in machine byte order, mirroring how the getter
                ' decodes it.
                SetAttributeSingle(FactoryParamClass, &H1, 0, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property SerialNo As Integer
        Get
            Try
                ' Same pattern as FactorySetting, one attribute number higher. The parameters that
                ' follow use consecutive attributes 1 to 10 of this class.
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 1), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 1, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property Mask As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 2), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 2, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property ZeroGY As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 3), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 3, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property FullGY As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 4), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 4, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Read-only: this class offers no setter for attribute 5, unlike its neighbours.
    ''' </summary>
    ReadOnly Property Sampling As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 5), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property
    Public Property Span As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 6), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 6, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property OutputOffset As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 7), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 7, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property EnableLinearity As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 8), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 8, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property ZeroOutonError As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 9), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 9, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property DiffMeasurement As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, 10), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(FactoryParamClass, &H1, 10, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    ''' <summary>
    ''' As the Default property, it is reached as instance(index). Index n maps to attribute 11 + n,
    ''' just after DiffMeasurement at attribute 10.
    ''' </summary>
    Default Public Property TC(index As UInteger) As Decimal
        Get
            Try
                ' The device stores a fixed-point integer with four decimals. For example, a raw
                ' value of 12345 reads back as 1.2345.
                Return CDec(BitConverter.ToInt32(GetAttributeSingle(FactoryParamClass, &H1, &HB + index), 0)) / 10000
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Decimal)
            Try
                ' Indexes 4 and above are silently skipped on write, although the getter reads
                ' them. CInt rounds half to even, so 0.00005 becomes 0.5 and is stored as 0. A
                ' value beyond about 214748.3647 overflows and is caught as a communication error.
                If index < 4 Then SetAttributeSingle(FactoryParamClass, &H1, &HB + index, BitConverter.GetBytes(CInt(value * 10000)))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    ReadOnly Property MacAddress As Byte()
        Get
            Try
                ' Returns the raw attribute bytes of the Ethernet Link object, with no length
                ' check.
                Return GetAttributeSingle(EthernetLinkClass, &H1, 3)
            Catch ex As Exception
                CommError = True
                ' The fallback keeps callers that format six bytes working after a failure.
                Return New Byte() {&H0, &H0, &H0, &H0, &H0, &H0}
            End Try
        End Get
    End Property
    '///////////////////////// Table parameter //////////////////////////
    Public Property LinTableCommand As Integer
        Get
            Try
                ' Attribute 0 of the table class is the command word; the table entries start at
                ' attribute 1.
                Return BitConverter.ToInt32(GetAttributeSingle(TableParamClass, &H1, 0), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(TableParamClass, &H1, 0, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property LinTable(Index As Integer) As Integer
        Get
            Try
                ' The +1 shift maps Index 0 to attribute 1 and Index 199 to attribute 200,
                ' covering LIN_TABLE_SIZE entries.
                Return BitConverter.ToInt32(GetAttributeSingle(TableParamClass, &H1, Index + 1), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(TableParamClass, &H1, Index + 1, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    '////////////////////////////// Status ///////////////////////////////////////////
    ReadOnly Property RawGYValue As Integer
        Get
            Try
                ' Status values live in class 0x302. They are live readings and can differ between
                ' two consecutive reads.
                Return BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 1), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property
    ReadOnly Property PositionValue As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 2), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property
    ReadOnly Property SpeedValue As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 3), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property
    ' //////////////////  Status current ////////////////////////
    Structure Sysstatus
        ''' <summary>
        ''' Each Boolean is one bit of the status word, decoded in CurrStatus.
        ''' </summary>
        Dim MagnetError As Boolean
        Dim CommState As Boolean
        Dim FactoryCheck As Boolean
        Dim UserCheck As Boolean
        Dim TDC1Error As Boolean
        Dim TDC2Error As Boolean
        Dim DiffMeasurement As Boolean
        Dim EnableLinearity As Boolean
        Dim ZeroOutonError As Boolean
        Dim Polarity As Boolean
        Dim MagnetNum As Integer
    End Structure
    ReadOnly Property CurrStatus As Sysstatus
        Get
            Dim status As Integer
            Dim RetVal As Sysstatus
            Try
                ' On failure, status keeps its default of 0, so every flag comes back False and
                ' MagnetNum 0. Only CommError shows that the data is missing.
                status = BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 4), 0)
            Catch ex As Exception
                CommError = True
            End Try
            ' The low bits 0x1 to 0x8 are device condition flags.
            RetVal.MagnetError = (status And &H1) <> 0
            RetVal.CommState = (status And &H2) <> 0
            RetVal.FactoryCheck = (status And &H4) <> 0
            RetVal.UserCheck = (status And &H8) <> 0

            ' Bit 0x10 and bits 7 to 19 are not decoded here.
            RetVal.TDC1Error = (status And &H20) <> 0
            RetVal.TDC2Error = (status And &H40) <> 0
            ' Bits 20 to 23 echo configuration settings that have their own read/write properties
            ' elsewhere in this class.
            RetVal.DiffMeasurement = (status And &H100000) <> 0
            RetVal.EnableLinearity = (status And &H200000) <> 0
            RetVal.ZeroOutonError = (status And &H400000) <> 0
            RetVal.Polarity = (status And &H800000) <> 0
            ' The count sits in bits 24 to 27 and is shifted down, so a field of 2 gives 2.
            RetVal.MagnetNum = (status And &HF000000) >> 24
            Return RetVal
        End Get
    End Property
    Public ReadOnly Property Lin_sample As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 5), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property
    Public ReadOnly Property Temperature As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(StatusClass, &H1, 6), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
    End Property

    '//////   Appplication ///////////////////////////////////////////////
    Public WriteOnly Property SaveApp As Integer
        Set(value As Integer)
            Try
                ' Write-only: attribute 0 of the application class is written but never read back
                ' here. Note that the SaveAction values are not applied automatically.
                SetAttributeSingle(AppParamClass, &H1, 0, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property Format As Integer
        Get
            Try
                ' Attributes 1 to 5 of the application class hold Format, Resolution, Polarity,
                ' MagnetNum and vTf, the same five fields that ConfigurationSet packs as bytes.
                Return BitConverter.ToInt32(GetAttributeSingle(AppParamClass, &H1, 1), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(AppParamClass, &H1, 1, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property Resolution As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(AppParamClass, &H1, 2), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(AppParamClass, &H1, 2, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property Polarity As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(AppParamClass, &H1, 3), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(AppParamClass, &H1, 3, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property MagnetNum As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(AppParamClass, &H1, 4), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(AppParamClass, &H1, 4, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    Public Property vTf As Integer
        Get
            Try
                Return BitConverter.ToInt32(GetAttributeSingle(AppParamClass, &H1, 5), 0)
            Catch ex As Exception
                CommError = True
                Return 0
            End Try
        End Get
        Set(value As Integer)
            Try
                SetAttributeSingle(AppParamClass, &H1, 5, BitConverter.GetBytes(value))
            Catch ex As Exception
                CommError = True
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Field order matters: ConfigurationSet copies the fields in this order into bytes 0 to 4.
    ''' </summary>
    Structure Configuration
        Dim Format As Byte
        Dim Resolution As Byte
        Dim Polarity As Byte
        Dim MagnetNum As Byte
        Dim vTf As Byte
    End Structure
    Public WriteOnly Property ConfigurationSet As Configuration
        Set(value As Configuration)
            ' Dim Buff(4) gives five elements, indexes 0 to 4, one per field.
            Dim Buff(4) As Byte
            Buff(0) = value.Format
            Buff(1) = value.Resolution
            Buff(2) = value.Polarity
            Buff(3) = value.MagnetNum
            Buff(4) = value.vTf
            ' Attribute 3 of an Assembly object instance is its data. All five settings go out in
            ' one request to instance 0x66 instead of five separate writes. There is no Try here,
            ' so a failure throws to the caller instead of setting CommError.
            SetAttributeSingle(AssemblyObjectClass, &H66, 3, Buff)
            ' Runs only after the write returned without throwing, so DataFormat never reports a
            ' format that failed to reach the device.
            iDataFormat = value.Format
        End Set
    End Property

End Class
