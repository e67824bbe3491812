Imports System.IO
Imports System.Threading
Imports VELNELIO.LiSP

<Collection("Sensor")>
Public Class UsbTests
    Private ReadOnly Sensor As SensorFixture

    Public Sub New(ByVal Sensor As SensorFixture)
        Me.Sensor = Sensor
    End Sub

    <Fact>
    Public Sub UserRegisterWrittenThroughCommonReadsBack()
        Dim GYcfg As New USB
        Assert.Equal(Sensor.Port, GYcfg.DeviceSearch(USB.CommHardware.RS232c))
        Assert.True(GYcfg.OpenGY(Sensor.Port, USB.CommHardware.RS232c))
        Common.UserConfig.Pitch(GYcfg) = 4321
        Assert.Equal(4321, Common.UserConfig.Pitch(GYcfg))
        Assert.Equal(21, GYcfg.VERSION)
        Assert.True(GYcfg.SAVE(0))
        ' The last output function of the list is written and read back as it is.
        Common.FactoryConfig.OutputFunction(GYcfg, 0) = Common.OutputFunctionList.MultiMagnet
        Dim Func As Integer = Common.FactoryConfig.OutputFunction(GYcfg, 0)
        GYcfg.LOAD()
        Assert.Equal(Common.OutputFunctionList.MultiMagnet, CType(Func, Common.OutputFunctionList))
        GYcfg.Dispose()
    End Sub

    ''' <summary>A reply with a wrong checksum, and no reply at all, both fail and leave the data as it was.</summary>
    <Fact>
    Public Sub CorruptOrMissingReplyFails()
        Using Line As New PtyLine(44)
            Dim GYcfg As New USB
            GYcfg.OpenGY(Line.Port, USB.CommHardware.RS232c)
            Dim Data As Integer = 7
            Assert.False(GYcfg.Param_RW(Common.Command.UCNF_READ, 3, Data, 200))
            Assert.Equal(7, Data)

            Using Device As New FileStream(Line.DevicePort, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                Dim Answer As New Thread(Sub()
                                             Dim Rx(7) As Byte
                                             Dim n As Integer = 0
                                             While n < 8
                                                 n += Device.Read(Rx, n, 8 - n)
                                             End While
                                             Rx(0) = CByte((Rx(0) + 1) And &HFF)
                                             Device.Write(Rx, 0, 8)
                                         End Sub)
                Answer.Start()
                Assert.False(GYcfg.Param_RW(Common.Command.UCNF_READ, 3, Data, 1000))
                Answer.Join()
            End Using
            Assert.Equal(7, Data)
            GYcfg.Dispose()
        End Using
    End Sub

    ''' <summary>T1: the Test form finds the sensor on its ISO9141 line, sends a command and shows the reply.</summary>
    <Fact>
    Public Sub TestFormSendsCommandAndShowsReply()
        Using Line As New PtyLine(46, "SensorStandIn.exe", "--echo")
            Using Form As New VELNELIO.Test
                Form.Show()
                Pump(300)
                Form.cmbTxCommand.SelectedItem = Common.Command.UCNF_WRITE
                Form.nudTxAddress.Value = 16
                Form.txtTxData.Text = "555"
                Form.btnSend.PerformClick()
                Form.txtRxData.Text = ""
                Form.cmbTxCommand.SelectedItem = Common.Command.UCNF_READ
                Form.txtTxData.Text = "0"
                Form.btnSend.PerformClick()
                Assert.Equal("555", Form.txtRxData.Text)
                ' Data that is not a number is refused with a message, and nothing is sent.
                Using Answers As New Dialogs
                    Form.txtTxData.Text = "abc"
                    Form.btnSend.PerformClick()
                    Assert.Single(Answers.Shown)
                End Using
            End Using
        End Using
    End Sub
End Class
