Imports System.Linq
Imports System.Windows.Forms
Imports AB937J_CommLibrary
Imports LiSPHOST

''' <summary>
''' A1-A5: frmUserView_AB937J, created as LiSPHOST's start creates it (the port after the window's
''' name), against the stand-in AB937J unit on /dev/ttyUSB52 (its end /dev/standin53). The controls
''' are reached by name.
''' </summary>
Public Class AB937JTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run in declaration order, so Line exists before Window's initializer
    ''' reads Line.Port.
    ''' </summary>
    Private ReadOnly Line As New PtyLine(52, "AB937JStandIn.exe")
    Private ReadOnly Window As New frmUserView_AB937J With {.CommPortName = Line.Port}

    Public Sub New()
        Window.Show()
        Pump(100)
    End Sub

    ''' <summary>
    ''' The window is disposed before the line that its port name came from.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
        Line.Dispose()
    End Sub

    Private Function Ctl(Of T As Control)(ByVal Name As String) As T
        ' Find searches nested controls too. Indexing the empty result throws
        ' IndexOutOfRangeException, so a renamed control fails the test at once instead of
        ' yielding Nothing.
        Return CType(Window.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Communication menu: 0 read, 1 write user, 2 write factory, 3 quit.</summary>
    Private Sub Menu(ByVal Index As Integer)
        ' PerformClick runs the menu item's Click handler on this thread and returns when it
        ' finishes.
        Window.Menu.MenuItems(0).MenuItems(Index).PerformClick()
    End Sub

    ''' <summary>The password InputBox is modal: a timer of its message loop types the answer and clicks OK, after a polling tick.</summary>
    Private Sub WriteFactory(ByVal Password As String)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the modal box's
        ' own message loop while Menu(2) is blocked.
        Dim T As New Timer With {.Interval = 1200}
        AddHandler T.Tick, Sub()
                               ' Any open form other than Window is taken as the password box;
                               ' until one appears the tick just returns and waits for the next.
                               Dim Box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Window)
                               If Box Is Nothing Then Return
                               ' Disposing stops the timer, so the answer is typed and OK clicked
                               ' once only.
                               T.Dispose()
                               Box.Controls.OfType(Of TextBox).First().Text = Password
                               Box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                           End Sub
        T.Start()
        ' This call returns only after the box is closed and the factory write has run.
        Menu(2)
    End Sub

    <Fact>
    Public Sub A1_PollingMonitorsBothChannels()
        ' CheckBox1 switches polling on; the 1500 ms pump gives the first exchanges time to
        ' connect and fill the labels.
        Ctl(Of CheckBox)("CheckBox1").Checked = True
        Pump(1500)
        Assert.Equal("AB937J Manager (Connected)", Window.Text)
        Dim First As String = Ctl(Of Label)("lblSensorBin1").Text
        Pump(1000)
        Assert.NotEqual(First, Ctl(Of Label)("lblSensorBin1").Text)
        ' The digital label is the raw bin count divided by 1000 to three places, e.g. "123456"
        ' gives "123.456".
        Assert.Equal(Format(CInt(Ctl(Of Label)("lblSensorBin2").Text) / 1000, "0.000"), Ctl(Of Label)("lblDigital2").Text)
        Assert.True(Ctl(Of CheckBox)("chkChEnable1").Checked AndAlso Ctl(Of CheckBox)("chkDirection2").Checked)
        Assert.False(Ctl(Of CheckBox)("chkErrorMagnet1").Checked)
        Ctl(Of CheckBox)("CheckBox1").Checked = False
        ' Captured after polling is switched off, so an unchanged value a second later shows no
        ' further updates.
        Dim Last As String = Ctl(Of Label)("lblSensorBin1").Text
        Pump(1000)
        Assert.Equal(Last, Ctl(Of Label)("lblSensorBin1").Text)
    End Sub

    <Fact>
    Public Sub A2_ReadParametersFillsForm()
        Menu(0)
        Assert.Equal(1000000D, Ctl(Of NumericUpDown)("nudUCZero1").Value)
        Assert.Equal(80000D, Ctl(Of NumericUpDown)("nudUdFull2").Value)
        Assert.Equal(7, Ctl(Of ComboBox)("cmbUResolution1").SelectedIndex)
        Assert.Equal(1002D, Ctl(Of NumericUpDown)("nudUSerialNo2").Value)
        Assert.Equal(9500000D, Ctl(Of NumericUpDown)("nudFCFull1").Value)
        Assert.Equal(15D, Ctl(Of NumericUpDown)("nudFMask2").Value)
        Assert.Equal(12345D, Ctl(Of NumericUpDown)("nudSerialNo").Value)
        ' A value the form cannot show stops the reading with a message, and polling still runs after it.
        Ctl(Of AB937J_Lib)("AB937J_Lib1").Mask(0) = 9000000
        Using Answers As New Dialogs
            Menu(0)
            Ctl(Of CheckBox)("CheckBox1").Checked = True
            Pump(1500)
            Assert.Equal(2, Answers.Shown.Count)
        End Using
        Assert.Equal("AB937J Manager (Connected)", Window.Text)
    End Sub

    <Fact>
    Public Sub A3_WriteUserParametersAndStore()
        Menu(0)
        Ctl(Of NumericUpDown)("nudUCZero1").Value = 2000000
        Ctl(Of NumericUpDown)("nudUdFull2").Value = 50000
        Ctl(Of ComboBox)("cmbUResolution2").SelectedIndex = 3
        Menu(1)
        ' IsCommSuccess reflects the last exchange, here the user write.
        Assert.True(Ctl(Of AB937J_Lib)("AB937J_Lib1").IsCommSuccess)
        ' Reading again from the unit shows the edits reached it and were not merely kept in the
        ' form.
        Menu(0)
        Assert.Equal(2000000D, Ctl(Of NumericUpDown)("nudUCZero1").Value)
        Assert.Equal(50000D, Ctl(Of NumericUpDown)("nudUdFull2").Value)
        Assert.Equal(3, Ctl(Of ComboBox)("cmbUResolution2").SelectedIndex)
    End Sub

    <Fact>
    Public Sub A4_WriteFactoryParametersAfterPassword()
        ' Polling is running during the factory write, so the write must work alongside it.
        Ctl(Of CheckBox)("CheckBox1").Checked = True
        Pump(1500)
        Ctl(Of NumericUpDown)("nudFCZero2").Value = 600000
        Ctl(Of NumericUpDown)("nudFMask1").Value = 9
        Ctl(Of NumericUpDown)("nudSerialNo").Value = 777
        ' "1234" is the password accepted here; the wrong-password test uses "0000".
        WriteFactory("1234")
        Assert.True(Ctl(Of AB937J_Lib)("AB937J_Lib1").IsCommSuccess)
        Menu(0)
        Assert.Equal(600000D, Ctl(Of NumericUpDown)("nudFCZero2").Value)
        Assert.Equal(9D, Ctl(Of NumericUpDown)("nudFMask1").Value)
        Assert.Equal(777D, Ctl(Of NumericUpDown)("nudSerialNo").Value)
    End Sub

    <Fact>
    Public Sub A5_PingExtendedPingAndQuit()
        Dim Lib1 As AB937J_Lib = Ctl(Of AB937J_Lib)("AB937J_Lib1")
        ' Cleared first, so only Button1's ping can set it back to True.
        Lib1.IsCommSuccess = False
        Ctl(Of Button)("Button1").PerformClick()
        Assert.True(Lib1.IsCommSuccess)
        ' Button2 drops EPING's answer, so the library call it makes is checked here.
        Ctl(Of Button)("Button2").PerformClick()
        Assert.True(Lib1.EPING())
        Menu(3)
        Assert.True(Window.IsDisposed)
    End Sub

    ''' <summary>A wrong password writes nothing: the unit keeps its factory values.</summary>
    <Fact>
    Public Sub FactoryWriteWithWrongPasswordWritesNothing()
        Menu(0)
        Ctl(Of NumericUpDown)("nudFCZero1").Value = 600000
        WriteFactory("0000")
        Menu(0)
        ' 500000 is the value read before the edit, so the unit kept it.
        Assert.Equal(500000D, Ctl(Of NumericUpDown)("nudFCZero1").Value)
    End Sub
End Class
