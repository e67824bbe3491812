Imports System.Reflection
Imports System.Windows.Forms
Imports LiSPHOST

''' <summary>frmHART (start: LiSPHOST frmHART) against the stand-in HART field device on /dev/ttyUSB50.</summary>
Public Class HartTests

    Private Shared Function Ctl(Of T As Control)(ByVal F As Form, ByVal Name As String) As T
        Return CType(F.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Runs one of the form's own private handlers or routines.</summary>
    Private Shared Sub Run(ByVal F As Form, ByVal Name As String, ParamArray Args() As Object)
        F.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Args)
    End Sub

    ''' <summary>Opens the port list, picks the line's port and clicks Open, as the user does, then shows a tab.</summary>
    Private Shared Function Connect(ByVal Port As String, Optional ByVal Tab As Integer = 0) As frmHART
        Dim F As New frmHART
        F.Show()
        Run(F, "cmbCOMport_DropDown", Nothing, EventArgs.Empty)
        Ctl(Of ComboBox)(F, "cmbCOMport").SelectedItem = Port
        Ctl(Of Button)(F, "btnConnect").PerformClick()
        Ctl(Of TabControl)(F, "TabControl1").SelectedIndex = Tab
        Return F
    End Function

    ''' <summary>R1: the chosen port is opened and remembered in My.Settings.HARTCom, then closed.</summary>
    <Fact>
    Public Sub PortIsOpenedRememberedAndClosed()
        Dim Settings As Object = GetType(frmHART).Assembly.GetType("LiSPHOST.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim HARTCom As PropertyInfo = Settings.GetType().GetProperty("HARTCom")
        HARTCom.SetValue(Settings, "")
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As frmHART = Connect(Line.Port)
            Assert.Equal("接続中", Ctl(Of Label)(F, "lblConnection").Text)
            Assert.Equal(Line.Port, HARTCom.GetValue(Settings))
            Ctl(Of Button)(F, "btnConnect").PerformClick()
            Assert.Equal("未接続", Ctl(Of Label)(F, "lblConnection").Text)
            Assert.Equal("Open", Ctl(Of Button)(F, "btnConnect").Text)
        End Using
    End Sub

    ''' <summary>R2: the factory values are read on Open, and the monitor polls a moving PV.</summary>
    <Fact>
    Public Sub FactoryValuesReadAndPvMonitored()
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As frmHART = Connect(Line.Port)
            Assert.Equal(321654D, Ctl(Of NumericUpDown)(F, "nudSerial").Value)
            Assert.Equal(6180D, Ctl(Of NumericUpDown)(F, "nudFullGY").Value)
            Assert.Equal(60000D, Ctl(Of NumericUpDown)(F, "nudAnalogFull").Value)
            Assert.Equal("300mm", Ctl(Of Label)(F, "lblEstStroke").Text)
            Dim First As String = Ctl(Of Label)(F, "lblPositionValue1").Text
            Dim Until As DateTime = DateTime.Now.AddSeconds(10)   ' Timer1 polls every 3.5 s or so
            Do
                Pump(200)
            Loop While First = Ctl(Of Label)(F, "lblPositionValue1").Text AndAlso DateTime.Now < Until
            Assert.NotEqual(First, Ctl(Of Label)(F, "lblPositionValue1").Text)
            Assert.InRange(CSng(Ctl(Of Label)(F, "lblPositionValue1").Text), 49, 251)
            ' Once closed, showing the monitor tab again does not poll.
            Ctl(Of Button)(F, "btnConnect").PerformClick()
            Ctl(Of TabControl)(F, "TabControl1").SelectedIndex = 1
            Ctl(Of TabControl)(F, "TabControl1").SelectedIndex = 0
            Assert.False(F.Timer1.Enabled)
        End Using
    End Sub

    ''' <summary>R3: the sent factory values (a new device id among them) are stored and read back.</summary>
    <Fact>
    Public Sub FactoryValuesSentStoredAndReadBack()
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As frmHART = Connect(Line.Port, 1)
            Dim Values As New Dictionary(Of String, Decimal) From {{"nudSerial", 456789}, {"nudZeroGY", 1200}, {"nudFullGY", 7000},
                {"nudStroke", 350}, {"nudAnalogZero", 12345}, {"nudAnalogFull", 54321}, {"nudFilter", 2.5D}}
            For Each v In Values
                Ctl(Of NumericUpDown)(F, v.Key).Value = v.Value
            Next
            ' Channel 1's analog zero and full are asked for on channel 1.
            Dim Hart As VELNELIO.HartAPI = CType(GetType(frmHART).GetField("GYcfg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F), VELNELIO.HartAPI)
            Hart.AnalogZero(1) = 11111
            Hart.AnalogFull(1) = 22222
            Assert.Equal(11111, Hart.AnalogZero(1))
            Assert.Equal(22222, Hart.AnalogFull(1))
            Ctl(Of Button)(F, "btnSendFactory").PerformClick()
            For Each v In Values
                Ctl(Of NumericUpDown)(F, v.Key).Value = Ctl(Of NumericUpDown)(F, v.Key).Minimum
            Next
            Run(F, "ReadFactory")
            Run(F, "ReadPV")
            For Each v In Values
                Assert.Equal(v.Value, Ctl(Of NumericUpDown)(F, v.Key).Value)
            Next
            Assert.False(Ctl(Of CheckBox)(F, "chkStatusConfig").Checked)
        End Using
    End Sub

    ''' <summary>R4: forced 4 mA, 20 mA and back show in the DAC value and status; the 4 mA trim moves the analog zero.</summary>
    <Fact>
    Public Sub LoopCurrentForcedAndTrimmed()
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As frmHART = Connect(Line.Port)
            Ctl(Of RadioButton)(F, "rdbOutput20mA").Checked = True
            Run(F, "ReadPV")
            Assert.Equal("60000", Ctl(Of Label)(F, "lblDAC1").Text)
            Assert.True(Ctl(Of CheckBox)(F, "chkStatusAnalogFixed").Checked)
            Ctl(Of RadioButton)(F, "rdbOutputMagnet").Checked = True
            Run(F, "ReadPV")
            Assert.False(Ctl(Of CheckBox)(F, "chkStatusAnalogFixed").Checked)

            ' The trim asks for the meter's reading in an InputBox, then tells the result in a MsgBox.
            Ctl(Of TabControl)(F, "TabControl1").SelectedIndex = 1
            Dim Answer As New Timer With {.Interval = 300}
            AddHandler Answer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If Box Is F Then Continue For
                                            Dim Text() As Control = Box.Controls.OfType(Of TextBox).ToArray()
                                            If Text.Length > 0 Then Text(0).Text = "4.1"
                                            Box.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
            Answer.Start()
            Ctl(Of Button)(F, "btnAdjust4mA").PerformClick()
            Answer.Stop()
            Assert.Equal(11700D, Ctl(Of NumericUpDown)(F, "nudAnalogZero").Value)
            Assert.True(Ctl(Of RadioButton)(F, "rdbOutput4mA").Checked)
        End Using
    End Sub

    ''' <summary>R5: zero and full are taken at the magnet's position, and the estimated stroke follows.</summary>
    <Fact>
    Public Sub ZeroAndFullSetAtCurrentPosition()
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As frmHART = Connect(Line.Port, 1)
            Ctl(Of Button)(F, "btnZeroSet").PerformClick()
            Pump(1500)
            Ctl(Of Button)(F, "btnFullSet").PerformClick()
            Dim Zero As Decimal = Ctl(Of NumericUpDown)(F, "nudZeroGY").Value
            Dim Full As Decimal = Ctl(Of NumericUpDown)(F, "nudFullGY").Value
            Assert.InRange(Zero, 1860D, 5320D)     ' 50 to 250 mm at 48 counts per 2.78 mm from 1000
            Assert.InRange(Full, 1860D, 5320D)
            Assert.NotEqual(Zero, Full)
            Assert.Equal(Convert.ToInt32(Math.Abs(Zero - Full) / 48 * 2.78) & "mm", Ctl(Of Label)(F, "lblEstStroke").Text)
        End Using
    End Sub

    ''' <summary>R6: the public calls open the device, set zero, read the position, step the analog zero and gain, and save.</summary>
    <Fact>
    Public Sub PublicCallsDriveTheDevice()
        Using Line As New PtyLine(50, "HartStandIn.exe"), F As New frmHART
            Assert.True(F.Open(Line.Port))
            F.SetGYZero()
            Assert.InRange(F.GetDigitalOut(), -20, 20)
            F.SetGYFull()
            Ctl(Of NumericUpDown)(F, "nudAnalogZero").Value = 12000
            Ctl(Of NumericUpDown)(F, "nudAnalogFull").Value = 60000
            Assert.True(F.IncaZero(10))
            Assert.True(F.IncaGain(0, -10))
            Assert.False(F.IncaZero(60000))
            F.Save()
            Run(F, "ReadFactory")
            Assert.Equal(12010D, Ctl(Of NumericUpDown)(F, "nudAnalogZero").Value)
            Assert.Equal(59990D, Ctl(Of NumericUpDown)(F, "nudAnalogFull").Value)
        End Using
    End Sub

    ''' <summary>Open with no device answering command 0 fails without a message box (the Open button's refusal shows one).</summary>
    <Fact>
    Public Sub OpenWithNoDeviceFails()
        Using Line As New PtyLine(50), F As New frmHART
            Assert.False(F.Open(Line.Port))
        End Using
    End Sub
End Class
