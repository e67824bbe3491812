Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LiSPHOST

''' <summary>The stand-in EtherNet/IP adapter (stubs/EtherNetIPAdapter) on 127.0.0.1:44818 while it lives.</summary>
Public Class Adapter
    Implements IDisposable
    Private ReadOnly Proc As Process

    Public Sub New()
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EtherNetIPAdapter.exe") & """")
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Proc = Process.Start(Start)
        Proc.BeginOutputReadLine()
        Dim Until As DateTime = DateTime.Now.AddSeconds(10)
        Do
            Try
                Using Probe As New TcpClient("127.0.0.1", 44818)
                End Using
                Exit Do
            Catch ex As SocketException When DateTime.Now < Until
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proc.HasExited Then Proc.Kill()
        Proc.WaitForExit()
    End Sub
End Class

''' <summary>frmEtherNetIP2 as `LiSPHOST frmEtherNetIP2` creates it, driven through its controls against the stand-in adapter.</summary>
Public Class EtherNetIPTests

    ''' <summary>The named control, its tab page brought to the front as a user would.</summary>
    Private Shared Function Ctl(Of T As Control)(ByVal Form As Form, ByVal Name As String) As T
        Dim Found As Control = Form.Controls.Find(Name, True)(0)
        Dim Page As Control = Found
        While Page IsNot Nothing
            If TypeOf Page Is TabPage Then CType(Page.Parent, TabControl).SelectedTab = CType(Page, TabPage)
            Page = Page.Parent
        End While
        Return CType(Found, T)
    End Function

    ''' <summary>Clicks the named buttons in turn.</summary>
    Private Shared Sub Click(ByVal Form As Form, ByVal ParamArray Names() As String)
        For Each Name As String In Names
            Ctl(Of Button)(Form, Name).PerformClick()
        Next
    End Sub

    ''' <summary>The Open/Close caption and the connection label.</summary>
    Private Shared Sub AssertShown(ByVal Form As Form, ByVal Caption As String, ByVal State As String)
        Assert.Equal(New String() {Caption, State}, New String() {Ctl(Of Button)(Form, "btnStart").Text, Ctl(Of Label)(Form, "lblConnection").Text})
    End Sub

    ''' <summary>Shows the form; search, click the adapter in the list, Open.</summary>
    Private Shared Sub Connect(ByVal Form As Form)
        Form.Show()
        Ctl(Of Button)(Form, "btnSearchSlave").PerformClick()
        Dim List As ListView = Ctl(Of ListView)(Form, "ListView1")
        Assert.Equal("127.0.0.1", List.Items(0).Text)
        List.Items(0).Selected = True
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(List, New Object() {EventArgs.Empty})
        Ctl(Of Button)(Form, "btnStart").PerformClick()
    End Sub

    ''' <summary>E1</summary>
    <Fact>
    Public Sub SearchPickOpenAndClose()
        Using Sensor As New Adapter, Form As New frmEtherNetIP2
            Connect(Form)
            AssertShown(Form, "Close", "接続中")
            Click(Form, "btnStart")
            AssertShown(Form, "Open", "切断中")
        End Using
    End Sub

    ''' <summary>E2: parameters and MAC address on Open, then a moving monitor and log rows.</summary>
    <Fact>
    Public Sub OpenReadsParametersThenMonitorsAndLogs()
        Using Sensor As New Adapter, Form As New frmEtherNetIP2
            Connect(Form)
            Assert.Equal("02:00:00:00:02:3F", Ctl(Of Label)(Form, "lblMACAddress").Text)
            Assert.Equal(12345D, Ctl(Of NumericUpDown)(Form, "nudSerial").Value)
            Ctl(Of NumericUpDown)(Form, "nudCycle").Value = 1
            Ctl(Of CheckBox)(Form, "chkEnableLog").Checked = True
            Pump(1200)
            Dim Raw As String = Ctl(Of Label)(Form, "lblGYTime").Text
            Pump(1200)
            Assert.NotEqual(Raw, Ctl(Of Label)(Form, "lblGYTime").Text)
            Assert.True(Ctl(Of CheckBox)(Form, "chkXCommState").Checked)
            Assert.InRange(Ctl(Of DataGridView)(Form, "DataGridView2").Rows.Count, 2, 4)
        End Using
    End Sub

    ''' <summary>E2: with two magnets set, the status object's magnet count reads 2.</summary>
    <Fact>
    Public Sub StatusCountsTwoMagnets()
        Using Sensor As New Adapter
            Dim Api As New VELNELIO.EIP_API
            Api.ScanDevice(1000)
            Assert.True(Api.Open("127.0.0.1"))
            Api.MagnetNum = 2
            Assert.Equal(2, Api.CurrStatus.MagnetNum)
            Api.Close()
        End Using
    End Sub

    ''' <summary>E3: zero/full from the live sample, factory and application values sent; a new Open reads them back.</summary>
    <Fact>
    Public Sub ZeroFullFactoryAndApplicationValuesReachTheSensor()
        Using Sensor As New Adapter, Form As New frmEtherNetIP2
            Connect(Form)
            Click(Form, "btnZeroSet", "btnFullSet")
            Dim Zero As Decimal = Ctl(Of NumericUpDown)(Form, "nudZeroGY").Value
            Assert.InRange(Zero, 50000D, 250000D)
            Ctl(Of NumericUpDown)(Form, "nudSerial").Value = 777
            Click(Form, "btnSendFactory")
            Ctl(Of ComboBox)(Form, "cmbDataFormat").SelectedIndex = 2
            Click(Form, "btnSendApp", "btnStart", "btnStart")
            Assert.Equal(Zero, Ctl(Of NumericUpDown)(Form, "nudZeroGY").Value)
            Assert.Equal(777D, Ctl(Of NumericUpDown)(Form, "nudSerial").Value)
            Assert.Equal(2, Ctl(Of ComboBox)(Form, "cmbDataFormat").SelectedIndex)
        End Using
    End Sub

    ''' <summary>E4: a made table written, read back from the sensor and saved.</summary>
    <Fact>
    Public Sub LinearisationTableMadeWrittenReadAndSaved()
        Using Sensor As New Adapter, Form As New frmEtherNetIP2
            Connect(Form)
            Click(Form, "btnMakeLinTable", "btnWriteLinTable", "btnReadLinTable")
            Dim Rows As DataGridViewRowCollection = Ctl(Of DataGridView)(Form, "DataGridView1").Rows
            Assert.Equal(200, Rows.Count)
            Assert.Equal(New Object() {"199", "1", "6"}, New Object() {Rows(199).Cells(0).Value, Rows(199).Cells(1).Value, Rows(199).Cells(2).Value})
            Click(Form, "btnSaveLinTable")
            Dim Check As New VELNELIO.EIP_API
            Check.ScanDevice(1000)
            Assert.True(Check.Open("127.0.0.1"))
            Assert.Equal(VELNELIO.EIP_API.SAVE_PASSWD, Check.LinTableCommand)
            Check.Close()
        End Using
    End Sub

    ''' <summary>E5: the public calls other windows make.</summary>
    <Fact>
    Public Sub PublicCallsDriveTheSensor()
        Using Sensor As New Adapter, Form As New frmEtherNetIP2
            Assert.True(Form.EtherNetIP_Start())
            Form.SendTable(7, 4321)
            Assert.Equal(4321, Form.GetTable(7))
            Assert.InRange(Form.GetTDC(), 50000, 250000)
            Assert.InRange(Form.GetLinTDC(), 50000, 250000)
            Form.SetGYZero()
            ' at the zero point the output is the offset, 50000
            Assert.InRange(Form.GetDigitalOut(), 25000, 75000)
            Form.SetGYFull()
            Form.Save()
            Form.Save_LinTable()
            Form.EtherNetIP_Stop()
        End Using
    End Sub

    ''' <summary>A search with the adapter stopped lists nothing and leaves Open disabled.</summary>
    <Fact>
    Public Sub SearchWithAdapterStoppedFindsNothing()
        Using Form As New frmEtherNetIP2
            Form.Show()
            Ctl(Of Button)(Form, "btnSearchSlave").PerformClick()
            Assert.Empty(Ctl(Of ListView)(Form, "ListView1").Items)
            Assert.False(Ctl(Of Button)(Form, "btnStart").Enabled)
        End Using
    End Sub

    ''' <summary>When the sensor goes away while open, the monitor's tick closes the connection.</summary>
    <Fact>
    Public Sub LostSensorClosesTheConnection()
        Using Form As New frmEtherNetIP2
            Using Sensor As New Adapter
                Connect(Form)
            End Using
            Pump(1000)
            AssertShown(Form, "Open", "切断中")
        End Using
    End Sub
End Class
