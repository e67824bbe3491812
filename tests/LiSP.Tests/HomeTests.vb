Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports VELNELIO.LiSP
Imports VELNELIO.LiSP.Common

''' <summary>
''' The factory tool's jobs H1-H13 through frmHome as LiSPHOST's start creates it, against the
''' stand-in sensor. Modal boxes are answered from their own message loop (Answer).
''' </summary>
<Collection("Sensor")>
Public Class HomeTests
    Implements IDisposable

    Private Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "HomeTests")).FullName
    Private ReadOnly Sensor As SensorFixture
    Private ReadOnly Home As New LiSPHOST.frmHome
    Private ReadOnly GYcfg As USB
    Private ReadOnly Factory(27), User(17) As Integer
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private ReadOnly Answerer As New Timer With {.Interval = 100}
    Private Unexpected As Integer

    Public Sub New(ByVal Sensor As SensorFixture)
        Me.Sensor = Sensor
        AddHandler Answerer.Tick, AddressOf AnswerNext
        Answerer.Start()
        Home.Show()
        Dim Until As DateTime = DateTime.Now.AddSeconds(20)
        While Not Home.IsConnect AndAlso DateTime.Now < Until
            Pump(100)
        End While
        GYcfg = CType(Member("GYcfg"), USB)
        Globals().GetField("SavePath").SetValue(Nothing, Folder)
        For a As Integer = 0 To 27 : GYcfg.Param_RW(Command.FCNF_READ, a, Factory(a), 1000) : Next
        For a As Integer = 0 To 17 : GYcfg.Param_RW(Command.UCNF_READ, a, User(a), 1000) : Next
    End Sub

    ''' <summary>Quits, then gives the stand-in back the registers (and EEPROM) it had.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Home.IsDisposed Then Home.Close()
        Home.Dispose()
        Answerer.Dispose()
        Dim Link As New USB
        Link.OpenGY(Sensor.Port, USB.CommHardware.RS232c)
        For a As Integer = 0 To 27 : Link.Param_RW(Command.FCNF_WRITE, a, Factory(a), 1000) : Next
        For a As Integer = 0 To 17 : Link.Param_RW(Command.UCNF_WRITE, a, User(a), 1000) : Next
        Link.SAVE(0)
        Link.SAVE(1)
        Link.Dispose()
        Assert.Equal(0, Unexpected)
    End Sub

    ''' <summary>A control, field or module variable of LiSPHOST, most of them Friend or Private.</summary>
    Private Function Member(ByVal Name As String, Optional ByVal Owner As Object = Nothing) As Object
        Dim Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
        Dim Type As Type = If(Owner Is Nothing, GetType(LiSPHOST.frmHome), Owner.GetType())
        Dim P As PropertyInfo = Type.GetProperty(Name, Flags)
        Return If(P IsNot Nothing, P.GetValue(If(Owner, Home)), Type.GetField(Name, Flags).GetValue(If(Owner, Home)))
    End Function

    Private Function Run(ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(LiSPHOST.frmHome).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Home, Args)
    End Function

    Private Shared Function Globals() As Type
        Return GetType(LiSPHOST.frmHome).Assembly.GetType("LiSPHOST.globals")
    End Function

    ''' <summary>A click as the user gives it (CheckBox toggles, then raises Click).</summary>
    Private Sub Click(ByVal Ctrl As Object)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctrl, {EventArgs.Empty})
    End Sub

    ''' <summary>The next modal window (MsgBox, InputBox, a dialog) gets Act, by default closing with OK.</summary>
    Private Sub Answer(Optional ByVal Act As Action(Of Form) = Nothing)
        Answers.Enqueue(If(Act, Sub(f) f.DialogResult = DialogResult.OK))
    End Sub

    ''' <summary>A modal window no test expects is cancelled, failing the test rather than hanging it.</summary>
    Private Sub AnswerNext(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal AndAlso Not Answered.Contains(f) Then
                Answered.Add(f)
                If Answers.Count > 0 Then Answers.Dequeue()(f) Else Unexpected += 1 : f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>A file dialog (Mono's) gets Name in its file name box, then its Open or Save button.</summary>
    Private Shared Sub Choose(ByVal Name As String, ByVal f As Form)
        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Name
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    Private Shared Sub Reply(ByVal Text As String, ByVal f As Form)
        f.Controls.OfType(Of TextBox).First().Text = Text
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>H1: the start finds the sensor, reads all into the form and monitors it.</summary>
    <Fact>
    Public Sub StartConnectsReadsAllAndMonitors()
        Assert.True(Home.IsConnect)
        Assert.Equal("Connect", Member("stbpConnection").Text)
        Assert.Equal("12345", Member("txtSerialNo").Text)
        Assert.Equal(20000D, Member("nudZeroGY").Value)
        Assert.Equal("415", Member("lblFirmware").Text)
        Assert.InRange(CInt(Member("lblSpl1").Text), 15000, 285000)
        Member("chkOutAnalog").Checked = True
        Pump(1500)
        Assert.True(Member("lblAnalog1").Enabled)
        ' The stand-in's analog output spans the user zero (20000) to full (280000) point.
        Dim Percent As Double = (CInt(Member("lblSpl1").Text) - 20000) / 2600
        Assert.InRange(CDbl(Member("lblAnalog1").Text), Percent - 1, Percent + 1)
    End Sub

    ''' <summary>H2: Read all brings factory, then user values of the sensor into the form.</summary>
    <Fact>
    Public Sub ReadAllBringsFactoryAndUserValues()
        FactoryConfig.ZeroGY(GYcfg) = 30000
        UserConfig.Preset(GYcfg) = 777
        ' The sensor's zero check is R2, where the form had R1 checked.
        Dim R2 As General_Reg = Factory_General_Reg_Config(GYcfg)
        R2.ZerocheckH = True : R2.ZerocheckL = False
        Factory_General_Reg_Config(GYcfg) = R2
        User_General_Reg_Config(GYcfg) = R2
        Member("chkZeroR1check").Checked = True
        Member("chkUZeroR1check").Checked = True
        Member("mnuCommAllDownload").PerformClick()
        Assert.Equal(30000D, Member("nudZeroGY").Value)
        Assert.Equal(777D, Member("nudPreset").Value)
        For Each Box As String In {"chkZeroR", "chkUZeroR"}
            Assert.False(Member(Box & "1check").Checked)
            Assert.True(Member(Box & "2check").Checked)
        Next
    End Sub

    ''' <summary>H3: Update all writes, verifies, stores and saves a dated .gy file in SavePath.</summary>
    <Fact>
    Public Sub UpdateAllVerifiesStoresAndAutoSaves()
        Dim Saved As String = Path.Combine(Folder, "12345_" & Now.ToString("yyyyMMdd") & ".gy")
        File.Delete(Saved)
        Member("nudaZero1").Value = 1234
        Member("nudUaFull1").Value = 4321
        ' The user SSI box goes to the user register, the factory one to the factory register.
        Member("chkSSI").Checked = False
        Member("chkUSSI_Enable").Checked = True
        Member("mnuCommAllUpdate").PerformClick()
        Assert.Equal("Complete", Member("stbMain").Text)
        Assert.True(File.Exists(Saved))
        GYcfg.RESET()
        Assert.Equal(1234, FactoryConfig.aZero(GYcfg, 0))
        Assert.Equal(4321, UserConfig.aFull(GYcfg, 0))
        Assert.Equal(0, CInt(Factory_Standard_DO_Config(GYcfg).SSI_Enable))
        Assert.Equal(1, CInt(User_Standard_DO_Config(GYcfg).SSI_Enable))
    End Sub

    ''' <summary>A factory value the sensor gives back otherwise (a serial number with a leading 0) fails the verify: nothing factory is stored.</summary>
    <Fact>
    Public Sub FactoryUpdateThatDoesNotVerifyIsNotStored()
        Member("txtSerialNo").Text = "012345"
        Member("nudaZero1").Value = 1234
        Run("mnuCommFactoryUpdate_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Communication Error. Please retry.", Member("stbMain").Text)
        Assert.Equal(1234, FactoryConfig.aZero(GYcfg, 0))
        GYcfg.RESET()
        Assert.Equal(Factory(7), FactoryConfig.aZero(GYcfg, 0))
    End Sub

    ''' <summary>H4: Reset brings back what the sensor stored.</summary>
    <Fact>
    Public Sub ResetReloadsTheStoredValues()
        UserConfig.Preset(GYcfg) = 999
        Member("mnuCommReset").PerformClick()
        Assert.Equal(User(10), UserConfig.Preset(GYcfg))
    End Sub

    ''' <summary>H5: Save and open a .gy file through the menus' file dialogs, then Quit releases the sensor.</summary>
    <Fact>
    Public Sub SaveOpenAndQuit()
        Dim Name As String = Path.Combine(Path.GetTempPath(), "HomeTests.gy")
        ' Opened first, before any save: the user zero that firmware above 399 keeps is taken.
        File.WriteAllLines(Name, {"Version4", "UZeroGY,40000"})
        Answer(Sub(f) Choose(Name, f))
        Member("mnuFileLoad").PerformClick()
        Assert.Equal(40000D, Member("nudUZeroGY").Value)
        File.Delete(Name)
        Answer(Sub(f) Choose(Name, f))
        Member("nudaZero1").Value = 2222
        Member("mnuFileSave").PerformClick()
        Member("nudaZero1").Value = 1
        Answered.Clear()   ' Mono shows the open dialog again in the same window.
        Answer(Sub(f) Choose(Name, f))
        Member("mnuFileLoad").PerformClick()
        Assert.Equal(2222D, Member("nudaZero1").Value)
        Assert.Equal(Name, Home.Text)
        Member("mnuFileQuit").PerformClick()
        Assert.False(GYcfg.IsOpen())
    End Sub

    ''' <summary>H6: the report updates the sensor, fills DataSet1 and shows CrystalReport1 with the form's values.</summary>
    <Fact>
    Public Sub ReportShowsTheSensorsValues()
        Answer()
        Answer()
        Member("mnuReport").PerformClick()
        Dim Viewer As Object = Member("CrystalReportViewer1", Answered.Last())
        Assert.StartsWith("CrystalReport1", Viewer.Text)
        Assert.Contains("シリアル番号: 12345", Viewer.Text)
        Assert.Contains("FULL: 280000", Viewer.Text)
    End Sub

    ''' <summary>H7: the options dialog stores what LoadConfig reads at the next start.</summary>
    <Fact>
    Public Sub OptionsAreStoredThroughSaveConfig()
        Dim Settings As Configuration.ApplicationSettingsBase = GetType(LiSPHOST.frmHome).Assembly.GetType("LiSPHOST.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim Keep As New Dictionary(Of String, Object)
        For Each p As Configuration.SettingsProperty In Settings.Properties
            Keep(p.Name) = Settings(p.Name)
        Next
        Answer(Sub(f)
                   f.Controls.Find("txtSavePath", True)(0).Text = Folder
                   CType(f.Controls.Find("chkAutoSave", True)(0), CheckBox).Checked = False
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub)
        Member("mnuSetting").PerformClick()
        Settings.Reload()
        Globals().GetMethod("LoadConfig").Invoke(Nothing, Nothing)
        Assert.Equal(Folder, Globals().GetField("SavePath").GetValue(Nothing))
        Assert.False(Globals().GetField("AutoSave").GetValue(Nothing))
        For Each k As KeyValuePair(Of String, Object) In Keep
            Settings(k.Key) = k.Value
        Next
        Settings.Save()
    End Sub

    ''' <summary>H8: the Test menu's repeated save stores, its repeated load reloads, its comm test runs the updates.</summary>
    <Fact>
    Public Sub TestMenuSavesLoadsAndRunsTheCommTest()
        FactoryConfig.Pitch(GYcfg) = 11
        Answer(Sub(f) Reply("2", f))
        Member("mnuTestSaveData").PerformClick()
        FactoryConfig.Pitch(GYcfg) = 22
        Answer(Sub(f) Reply("1", f))
        Member("mnuTestLoadData").PerformClick()
        Assert.Equal(11, FactoryConfig.Pitch(GYcfg))
        Member("nudaGain2").Value = 3333
        Member("mnuTestCommTest").PerformClick()
        GYcfg.RESET()
        Assert.Equal(3333, FactoryConfig.aFull(GYcfg, 1))
    End Sub

    ''' <summary>A try count that is not a number stops the repeated save before it stores anything.</summary>
    <Fact>
    Public Sub TryCountNotANumberStoresNothing()
        FactoryConfig.Pitch(GYcfg) = 33
        Answer(Sub(f) Reply("abc", f))
        Member("mnuTestSaveData").PerformClick()
        Assert.Equal(33, FactoryConfig.Pitch(GYcfg))
        GYcfg.RESET()
        Assert.Equal(Factory(25), FactoryConfig.Pitch(GYcfg))
    End Sub

    ''' <summary>H9: the linearisation table is read into a file in TEMP and written from a file.</summary>
    <Fact>
    Public Sub LinearisationTableReadToFileAndWrittenFromFile()
        Lin_tab.LIN_BASE(GYcfg, 5) = 505
        Lin_tab.LIN_COMP(GYcfg, 5) = 55
        Answer()
        Member("LinRead").PerformClick()
        Dim Name As String = Environ("TEMP") & "\12345_" & CStr(CDate(Today.ToString)).Replace("/", "_") & "_Lin.gy"
        Assert.Contains("5,505,55", File.ReadAllLines(Name))
        ' A heading and a blank line are skipped.
        File.WriteAllText(Name, "Index,Base,Comp" & vbCrLf & vbCrLf & "7,707,77" & vbCrLf)
        Answer(Sub(f) Choose(Name, f))
        Answer()
        Member("LinWrite").PerformClick()
        Assert.Equal(707, Lin_tab.LIN_BASE_READ(GYcfg, 7))
        Assert.Equal(77, Lin_tab.LIN_COMP_READ(GYcfg, 7))
        Assert.True(Member("tmSync").Enabled)
    End Sub

    ''' <summary>H10: the customer .gy file on the desktop holds what the user tool reads.</summary>
    <Fact>
    Public Sub CustomerFileOnTheDesktop()
        Member("nudUZeroGY").Value = 21000
        Answer()
        Answer()
        Click(Member("UGYfile"))
        Dim Name As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\客先用GYファイル\" & CStr(CDate(Today.ToString)).Replace("/", "_") & "_12345.gy"
        Dim Lines() As String = File.ReadAllLines(Name)
        File.Delete(Name)
        Assert.Contains("UZeroGY,21000", Lines)
        Assert.Contains("UMaxError,False", Lines)
        Assert.Equal(21000, UserConfig.ZeroGY(GYcfg))
    End Sub

    ''' <summary>H11: zero and full point from the live sample of magnet 1.</summary>
    <Fact>
    Public Sub SetZeroAndFullFromTheSample()
        Click(Member("btnSetZero"))
        Click(Member("btnSetFull"))
        Assert.InRange(CInt(Member("nudZeroGY").Value), 15000, 285000)
        Assert.Equal(CInt(Member("nudZeroGY").Value), FactoryConfig.ZeroGY(GYcfg))
        Assert.Equal(CInt(Member("nudFullGY").Value), UserConfig.FullGY(GYcfg))
    End Sub

    ''' <summary>H12: copy factory to user; the output boxes enable their monitors; the exclusive boxes clear each other.</summary>
    <Fact>
    Public Sub CopyFactoryToUserAndTheBoxes()
        FactoryConfig.aZero(GYcfg, 0) = 1500
        Click(Member("btnCopyF2U"))
        Assert.Equal(1500D, Member("nudUaZero1").Value)
        Assert.Equal(1500, UserConfig.aZero(GYcfg, 0))

        Member("chkOutDigital").Checked = False
        Member("chkOutUART").Checked = True
        Assert.True(Member("lblMoni1").Enabled)
        Assert.False(Member("gpbUDigital").Enabled)
        Click(Member("chkZeroR1check"))
        Click(Member("chkZeroR5check"))
        Assert.False(Member("chkZeroR1check").Checked)
        Click(Member("chkMaxError"))
        Click(Member("chkZeroOnError"))
        Assert.False(Member("chkMaxError").Checked)
        Pump(2500)
        Assert.Equal(7, Member("cmbResolution").SelectedIndex)
        Assert.False(Member("cmbResolution").Enabled)
    End Sub

    ''' <summary>H13: frmHome's public calls.</summary>
    <Fact>
    Public Sub PublicCalls()
        Assert.True(Home.IncaZero(0, 100))
        Assert.Equal(Factory(7) + 100, FactoryConfig.aZero(GYcfg, 0))
        Assert.Equal(Factory(7) + 100, UserConfig.aZero(GYcfg, 0))
        Assert.False(Home.IncaGain(1, 400000000))
        Assert.True(Home.IncaGain(1, -50))
        Assert.Equal(Factory(10) - 50, FactoryConfig.aFull(GYcfg, 1))
        Member("cmbFunction1").SelectedIndex = 3
        Member("cmbAnalogAVG2").SelectedIndex = 4
        Member("nudFullOut").Value = 250000
        Home.SetFunction()
        Home.SetAverage()
        Home.SetStroke()
        Home.SetVelocity(1, 5000)
        Assert.Equal(3, Home.GetOutputFunction())
        Assert.Equal(4, FactoryConfig.AnalogAVG(GYcfg, 1))
        Assert.Equal(250000, FactoryConfig.FullOut(GYcfg))
        Assert.Equal(5000, UserConfig.Velocity(GYcfg, 1))
        Assert.InRange(Home.GetDigitalOut(), 300, 230000)
        Home.Save()
        GYcfg.RESET()
        Assert.Equal(5000, FactoryConfig.Velocity(GYcfg, 1))
    End Sub

    ''' <summary>A lost link shows Disconnect; when the sensor answers again all is read anew.</summary>
    <Fact>
    Public Sub LostLinkShowsDisconnectAndReconnectReadsAll()
        GYcfg.Dispose()
        Pump(1500)
        Assert.Equal("Disconnect", Member("stbpConnection").Text)
        Assert.False(Home.IsConnect)
        GYcfg.OpenGY(Sensor.Port, USB.CommHardware.RS232c)
        FactoryConfig.FullGY(GYcfg) = 290000
        Pump(1500)
        Assert.True(Home.IsConnect)
        Assert.Equal(290000D, Member("nudFullGY").Value)
    End Sub
End Class
