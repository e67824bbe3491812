Imports System.IO
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports VELNELIO.LiSP
Imports LiSPHOST

''' <summary>The user tool's window, frmUserView, as GYConfig's start creates it, against the stand-in sensor.</summary>
<Collection("Sensor")>
Public Class UserViewTests
    Private ReadOnly Sensor As SensorFixture

    Public Sub New(ByVal Sensor As SensorFixture)
        Me.Sensor = Sensor
    End Sub

    ''' <summary>
    ''' Shows a new form and pumps its message loop in 100 ms steps until the monitor group turns
    ''' enabled, which these tests treat as connected, giving up after 15 seconds. The assert then
    ''' fails the test instead of letting it go on with an unconnected form. The caller owns the
    ''' returned form and must dispose it.
    ''' </summary>
    Private Shared Function OpenConnected() As frmUserView
        Dim f As New frmUserView
        f.Show()
        Dim Until As DateTime = DateTime.Now.AddSeconds(15)
        Do
            Pump(100)
        Loop Until f.gpbMonitor.Enabled OrElse DateTime.Now > Until
        Assert.True(f.gpbMonitor.Enabled)
        Return f
    End Function

    ''' <summary>The form's own link to the sensor.</summary>
    Private Shared Function Link(ByVal f As frmUserView) As USB
        ' Reads the form's private GYcfg field, so the asserts read and write through the same USB
        ' object the form uses. If the field is renamed, GetField returns Nothing and this line
        ' throws.
        Return CType(GetType(frmUserView).GetField("GYcfg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), USB)
    End Function

    Private Shared Function Nud(ByVal f As Form, ByVal Name As String) As NumericUpDown
        ' Find with True searches nested containers, so fields inside group boxes and tab pages
        ' are found. The first match is used, and a name that is not found throws on the index.
        Return CType(f.Controls.Find(Name, True)(0), NumericUpDown)
    End Function

    Private Shared Sub Raise(ByVal c As Control, ByVal OnEvent As String)
        ' Invokes a protected On... method of Control by its name, for example OnValidated, to
        ' raise that event the way leaving the field would. Setting Value alone does not raise
        ' Validated.
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub U1_WindowTakesTheStoredLanguage()
        ' The thread's UI culture and the stored language are both put back in Finally, so a
        ' failed assert does not leave later forms in Japanese.
        Dim UI As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            ' Language 2 gives the Japanese texts asserted below. It is stored before the form is
            ' built.
            LiSPHOST.My.MySettings.Default.language = 2 : LiSPHOST.My.MySettings.Default.Save()
            Using f As New frmUserView
                Assert.Equal("EEPROMに保存", f.btnSave.Text)
                Assert.Equal("記録", f.GroupBox2.Text)
            End Using
        Finally
            LiSPHOST.My.MySettings.Default.language = 0 : LiSPHOST.My.MySettings.Default.Save()
            Thread.CurrentThread.CurrentUICulture = UI
        End Try
    End Sub

    <Fact>
    Public Sub U2_U3_ConnectsReadsParametersAndMonitors()
        Using f As frmUserView = OpenConnected()
            Assert.Equal(LiSPHOST.My.Resources.lblConnect, f.stbpConnection.Text)
            Assert.Equal("12345", f.txtSerialNo.Text)
            ' The first analog full value shown on screen must equal the one read through the
            ' form's own link.
            Assert.Equal(Common.UserConfig.aFull(Link(f), 0), CInt(Nud(f, "nudUaFull1").Value))
            Assert.True(f.chkOutAnalog.Checked And f.chkOutDigital.Checked)
            Dim First As String = f.lblDigital.Text
            ' Two and a half seconds of polling must change the digital reading. The analog
            ' reading must parse as a number between -1 and 101.
            Pump(2500)
            Assert.NotEqual(First, f.lblDigital.Text)
            Assert.InRange(CDbl(f.lblAnalog1.Text), -1.0, 101.0)
        End Using
    End Sub

    <Fact>
    Public Sub U4_EditsAreWrittenToTheSensor()
        Using f As frmUserView = OpenConnected()
            Dim usb As USB = Link(f)
            Nud(f, "nudUaZero1").Value = 20000
            ' The value is written to the sensor only once Validated is raised, as the next assert
            ' checks.
            Raise(Nud(f, "nudUaZero1"), "OnValidated")
            Assert.Equal(20000, Common.UserConfig.aZero(usb, 0))
            ' A combo box selection is written at once, with no validate step.
            CType(f.Controls.Find("cmbUResolution", True)(0), ComboBox).SelectedIndex = 3
            Assert.Equal(3, Common.User_Standard_DO_Config(usb).Resolution)
            ' Toggling first makes the assignment to True on the next line a change even when the
            ' box was already checked.
            f.chkUErrorBit.Checked = Not f.chkUErrorBit.Checked
            f.chkUErrorBit.Checked = True
            ' The error bit is bit 19 alone: nothing above it is set.
            Assert.Equal(&H80000, Common.UserConfig.STD_DO_REG(usb) And Not &H7FFFF)
        End Using
    End Sub

    <Fact>
    Public Sub U5_TeachesAtTheMagnetAndRefusesOnMagnetError()
        Using f As frmUserView = OpenConnected(), Answers As New Dialogs
            Dim usb As USB = Link(f)
            ' A known zero is set first, so the NotEqual below proves the teach wrote a new value.
            Common.UserConfig.aZero(usb, 0) = 13107
            f.TabControl1.SelectedTab = f.tbAnalog
            ' The magnet leaves the factory zero to full points near each end of its swing: teach without that error.
            Dim Until As DateTime = DateTime.Now.AddSeconds(5)
            ' If the magnet error never clears within five seconds, the teach runs anyway and the
            ' asserts decide.
            While f.chkErrorMagnet.Checked AndAlso DateTime.Now < Until
                Pump(100)
            End While
            ' Teaching channel 1's zero must leave the field and the sensor equal, with no message
            ' box.
            f.btnUAZ1.PerformClick()
            Assert.Equal(CInt(Nud(f, "nudUaZero1").Value), Common.UserConfig.aZero(usb, 0))
            Assert.NotEqual(13107, Common.UserConfig.aZero(usb, 0))
            Assert.Empty(Answers.Shown)

            ' Equal user coefficients: each teach and offset computation divides by zero, says so, and polling goes on.
            For ch As Integer = 0 To 1
                ' Both channels get equal zero and full values, so each of the eight buttons below
                ' meets the same case.
                Common.UserConfig.aFull(usb, ch) = Common.UserConfig.aZero(usb, ch)
            Next
            For Each b As Button In {f.btnUAZ1, f.btnUAF1, f.btnUAZ2, f.btnUAF2, f.btnOffsetFromFull1, f.btnOffsetFromZero1, f.btnOffsetFromFull2, f.btnOffsetFromZero2}
                b.PerformClick()
                ' Polling must still run after each button, and each button must show exactly one
                ' message, which gives eight in all.
                Assert.True(f.tmSync.Enabled)
            Next
            Assert.Equal(8, Answers.Shown.Count)
            Dim Digital As String = f.lblDigital.Text
            Pump(1500)
            Assert.NotEqual(Digital, f.lblDigital.Text)
            usb.LOAD()
            ' Cleared so that the Single below counts only the digital teach's message.
            Answers.Shown.Clear()

            ' With the magnet error box forced on, the digital zero teach must show one refusal
            ' and leave ZeroOut as it was.
            f.chkErrorMagnet.Checked = True
            f.TabControl1.SelectedTab = f.tbDigital
            Dim Zero As Integer = Common.UserConfig.ZeroOut(usb)
            f.btnUDZ.PerformClick()
            Assert.Single(Answers.Shown)
            Assert.Equal(Zero, Common.UserConfig.ZeroOut(usb))
        End Using
    End Sub

    <Fact>
    Public Sub U6_CopiesFactoryValuesToUser()
        Using f As frmUserView = OpenConnected()
            Dim usb As USB = Link(f)
            ' Channel 2 (index 1) gets a user full value of 1234, so the copy has a value to
            ' replace.
            Common.UserConfig.aFull(usb, 1) = 1234
            f.DD_Func.SelectedIndex = 1
            ' The DD function and SSI bit choice are set before the copy, so the asserts can show
            ' the copy kept them.
            CType(f.Controls.Find("cmbssibit", True)(0), ComboBox).SelectedIndex = 2
            f.btnCopyF2U.PerformClick()
            Assert.Equal(Common.FactoryConfig.aFull(usb, 1), Common.UserConfig.aFull(usb, 1))
            Assert.Equal(Common.FactoryConfig.aFull(usb, 1), CInt(Nud(f, "nudUaFull2").Value))
            ' The user's DD function and SSI bit choice stay in the register.
            Dim DO_reg As Common.Std_DO_Config = Common.User_Standard_DO_Config(usb)
            ' DO_reg was read before LOAD, so the asserts check the register as it stood right
            ' after the copy.
            usb.LOAD()
            Assert.Equal(1, CInt(DO_reg.DD_Func))
            Assert.Equal(2, CInt(DO_reg.SSIBitSel))
        End Using
    End Sub

    <Fact>
    Public Sub U7_SavesToTheSensorEEPROM()
        Using f As frmUserView = OpenConnected(), Answers As New Dialogs
            Dim usb As USB = Link(f)
            Nud(f, "nudUaFull2").Value = 40000
            Raise(Nud(f, "nudUaFull2"), "OnValidated")
            f.btnSave.PerformClick()
            ' Saving shows one message, which Dialogs answers with OK.
            Assert.Single(Answers.Shown)
            ' Writing 1 after the save and getting 40000 back after LOAD shows that LOAD returns
            ' the saved value and not the last one written.
            Common.UserConfig.aFull(usb, 1) = 1
            usb.LOAD()
            Assert.Equal(40000, Common.UserConfig.aFull(usb, 1))
        End Using
    End Sub

    <Fact>
    Public Sub U8_U9_SavesAndLoadsAParameterFile()
        Dim Snapshot As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "VELNELIO", "12345_Factory.gy")
        Dim GyFile As String = Path.Combine(Path.GetTempPath(), "U8.gy")
        Using f As frmUserView = OpenConnected(), Answers As New Dialogs
            Assert.True(File.Exists(Snapshot))
            Nud(f, "nudUaZero2").Value = 2222
            f.SaveFile(GyFile)
            ' SaveFile writes one "name,value" line per field.
            Assert.Contains("UaZero2,2222", File.ReadAllLines(GyFile))
            Nud(f, "nudUaZero2").Value = 3333
            ' The field is set to 3333 and written to the sensor, so only loading the file can
            ' bring 2222 back.
            Raise(Nud(f, "nudUaZero2"), "OnValidated")
            ' The polling ticks under the box that says the file was loaded leave its values.
            Answers.Hold = 2500
            f.LoadFile(GyFile)
            Assert.Equal(2222D, Nud(f, "nudUaZero2").Value)
        End Using
    End Sub

    <Fact>
    Public Sub U10_RecordsMonitorRows()
        Using f As frmUserView = OpenConnected()
            f.cmbRecordInterval.SelectedIndex = 0
            ' Before lies one second in the past, so a file written in the same second still
            ' counts as new.
            Dim Before As Date = DateTime.Now.AddSeconds(-1)
            f.btnRecord.Checked = True
            Pump(3500)
            f.btnRecord.Checked = False
            ' Single requires exactly one record file newer than Before. Its second row must be
            ' the header, and at least two more rows must follow.
            Dim Record As String = Directory.GetFiles(globals.RecordFilePath, "LiSP_Record*.csv").Where(Function(p) File.GetLastWriteTime(p) > Before).Single()
            Dim Rows() As String = File.ReadAllLines(Record)
            Assert.Equal("Time,Analog1,Analog2,Digital", Rows(1))
            Assert.True(Rows.Length >= 4)
        End Using
    End Sub

    <Fact>
    Public Sub U11_LanguageMenuStoresEnglishForTheNextStart()
        Dim UI As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            Using f As frmUserView = OpenConnected(), Answers As New Dialogs
                ' The menu item shows one message. The next form, built fresh, must show English
                ' texts, which proves the choice was stored.
                f.MenuItem4.PerformClick()
                Assert.Single(Answers.Shown)
            End Using
            Using f As New frmUserView
                Assert.Equal("Save to EEPROM", f.btnSave.Text)
                Assert.Equal("Recording", f.GroupBox2.Text)
            End Using
        Finally
            ' Resets the stored language and UI culture for the tests that follow.
            LiSPHOST.My.MySettings.Default.language = 0 : LiSPHOST.My.MySettings.Default.Save()
            Thread.CurrentThread.CurrentUICulture = UI
        End Try
    End Sub

    <Fact>
    Public Sub U12_AnalogCalibrationAppliesToTheUserAnalogValues()
        Using f As frmUserView = OpenConnected(), Answers As New Dialogs
            Dim Cal As AnalogCal = Nothing
            ' Dialogs calls this for the AnalogCal dialog. It picks channel 0, sets the user
            ' stroke to half the factory stroke, computes, then applies.
            Answers.OnDialog = Sub(d)
                                   Cal = CType(d, AnalogCal)
                                   Cal.comChannel.SelectedIndex = 0
                                   Cal.numUStrokeFull.Value = Cal.numFStrokeFull.Value / 2
                                   Cal.btnAnalogCal.PerformClick()
                                   Cal.btnApply.PerformClick()
                               End Sub
            f.TabControl1.SelectedTab = f.tbAnalog
            f.Button1.PerformClick()
            Assert.NotNull(Cal)
            ' The computed analog full value must reach both the sensor and the form's field.
            Assert.Equal(CInt(Cal.numAnalogFull.Value), Common.UserConfig.aFull(Link(f), 0))
            Assert.Equal(Cal.numAnalogFull.Value, Nud(f, "nudUaFull1").Value)

            ' A user full stroke of 0 is refused with a message, and Apply stays off.
            Using Zero As New AnalogCal With {.FaZero1 = 13107, .FaGain1 = 52428, .UfullGY = 280000, .Udfull = 20000}
                ' Shown without ShowDialog, this dialog is not modal, so Dialogs answers only the
                ' message it raises. Together with the first AnalogCal, that makes two entries.
                Zero.Show()
                Zero.numUStrokeFull.Value = 0
                Zero.btnAnalogCal.PerformClick()
                Assert.False(Zero.btnApply.Enabled)
            End Using
            Assert.Equal(2, Answers.Shown.Count)
        End Using
    End Sub

    <Fact>
    Public Sub U13_QuitReleasesTheSensor()
        ' Not wrapped in Using, because Quit must dispose the form itself, and the link must be
        ' closed afterwards.
        Dim f As frmUserView = OpenConnected()
        Dim usb As USB = Link(f)
        f.MenuItem1.PerformClick()
        Pump(200)
        Assert.True(f.IsDisposed)
        Assert.False(usb.IsOpen())
    End Sub
End Class

''' <summary>frmUserView on a line of its own: no sensor at all, and a sensor that goes away and comes back.</summary>
Public Class UserViewLineTests

    <Fact>
    Public Sub SaysNoSensorWasFoundAndCloses()
        Using Answers As New Dialogs
            Dim f As New frmUserView
            ' Load disposes the form; Mono's Show then fails on the disposed window.
            Record.Exception(Sub() f.Show())
            Assert.Single(Answers.Shown)
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    ''' <summary>A controller reporting a firmware version below zero is refused: the form says so once, closes and stops polling.</summary>
    <Fact>
    Public Sub ClosesOnAControllerItDoesNotSupport()
        Using Line As New PtyLine(48, "SensorStandIn.exe", "--firmware -1"), Answers As New Dialogs
            Dim f As New frmUserView
            f.Show()
            Pump(3000)
            Assert.Single(Answers.Shown)
            Assert.True(f.IsDisposed)
            Assert.False(f.tmSync.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ReconnectsAfterTheSensorWasLost()
        Using Line As New PtyLine(48)
            Dim StandIn As String = String.Format("""{0}"" {1}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SensorStandIn.exe"), Line.DevicePort)
            Dim Sensor As Process = Process.Start("mono", StandIn)
            Thread.Sleep(1500)
            Using f As New frmUserView
                f.Show()
                Pump(4000)
                Assert.True(f.gpbMonitor.Enabled)
                Sensor.Kill() : Sensor.WaitForExit()
                Pump(3000)
                Assert.False(f.gpbMonitor.Enabled)
                Assert.Equal(LiSPHOST.My.Resources.lblDisconnect, f.stbpConnection.Text)
                Sensor = Process.Start("mono", StandIn)
                Pump(4000)
                Assert.True(f.gpbMonitor.Enabled)
                Assert.Equal(LiSPHOST.My.Resources.lblConnect, f.stbpConnection.Text)
            End Using
            Sensor.Kill()
        End Using
    End Sub
End Class
