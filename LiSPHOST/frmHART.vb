''' <summary>
''' Windows Forms front end for a device reached through a HART modem on a serial port, with every
''' device read and write going through the single GYcfg HartAPI instance. Opening a port saves its
''' name to settings, loads the factory values into the numeric controls through ReadFactory, then
''' reads the process value once. While connected and on the first tab, Timer1 keeps calling ReadPV.
''' The Send button writes the controls back in a fixed order and then calls Save. Public members
''' such as Open, IncaZero, IncaGain and Save let other code drive the same connection without
''' clicking, and the connection is closed when the form closes.
''' </summary>
Public Class frmHART
    Dim GYcfg As New VELNELIO.HartAPI

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If btnConnect.Text = "Open" Then
            If cmbCOMport.SelectedIndex = -1 Then
                MessageBox.Show("COMポートを選択してください", "設定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' On success the port name is saved to settings so that cmbCOMport_DropDown can
            ' reselect it the next time the list opens.
            If GYcfg.Open(cmbCOMport.Text) Then
                My.Settings.HARTCom = cmbCOMport.Text
                My.Settings.Save()

                Cursor = Cursors.WaitCursor
                ' ReadFactory enters factory mode and fills the setting controls before the first
                ' PV read, all on the UI thread under the wait cursor.
                ReadFactory()
                ReadPV()
                lblConnection.Text = "接続中"
                lblConnection.BackColor = Color.Lime
                btnConnect.Text = "Close"
                pnlMonitor.Enabled = True
                ' The timer starts here only when tab 0 is showing; otherwise
                ' TabControl1_SelectedIndexChanged starts it when that tab is chosen.
                If TabControl1.SelectedIndex = 0 Then
                    Timer1.Start()
                End If
            Else
                MessageBox.Show("COMポートを開けません。HARTモデムをチェックしてください。", "設定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GYcfg.Close()
            End If
        Else
            ' Stopping the timer and disabling the monitor panel keep ticks and panel controls
            ' from reaching a closed port.
            GYcfg.Close()
            lblConnection.Text = "未接続"
            lblConnection.BackColor = Color.LightCoral
            btnConnect.Text = "Open"
            Timer1.Stop()
            pnlMonitor.Enabled = False
        End If
        ' Both branches reach this line; the early Exit Sub for no selected port leaves before the
        ' cursor was ever changed.
        Cursor = Cursors.Default
    End Sub

    Private Sub frmHART_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GYcfg.Close()
    End Sub

    Private Sub frmHART_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Stest As New Stopwatch
        Stest.Restart()
        ReadPV()
        Stest.Stop()
        ' The next tick waits for the time this read took plus one second, so a 250 ms read gives
        ' a 1250 ms interval and polls never run back to back.
        Timer1.Interval = Stest.ElapsedMilliseconds + 1000
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Polling runs only while the device is connected.
        If TabControl1.SelectedIndex = 0 And btnConnect.Text = "Close" Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub ReadPV()
        Dim Position As Single = GYcfg.PV
        ' A reading of exactly -100000000 leaves the label showing its previous value; any other
        ' reading is shown rounded to two decimals.
        If Position <> -1 * 10 ^ 8 Then
            lblPositionValue1.Text = Math.Round(Position, 2)
        End If

        ' Each status flag is fetched from the device on every poll and copied into its check box.
        lblDAC1.Text = GYcfg.DACvalue(0)
        chkStatusMalf.Checked = GYcfg.DeviceStatus.DeviceMalfunction
        chkStatusConfig.Checked = GYcfg.DeviceStatus.ConfigurationChanged
        chkStatusCold.Checked = GYcfg.DeviceStatus.ColdStart
        chkStatusMoreStatus.Checked = GYcfg.DeviceStatus.MoreStatusAvailable
        chkStatusAnalogFixed.Checked = GYcfg.DeviceStatus.OutputCurrentFixed
        chkStatusAnalogSaturated.Checked = GYcfg.DeviceStatus.AnalogOutputSaturated
        chkStatusNonPri.Checked = GYcfg.DeviceStatus.NonPrimaryVariableOutOfLimit
        chkStatusPri.Checked = GYcfg.DeviceStatus.PVoutOfLimit
    End Sub

    Private Sub ReadFactory()
        'Read factory values
        pgbComm.Maximum = 10
        pgbComm.Value = 0
        pgbComm.Visible = True
        pgbComm.Value = 1
        ' If the first call returns False, it is called once more and that result is ignored, so
        ' reading goes on either way.
        If GYcfg.ToggleFactoryMode = False Then
            'retry
            GYcfg.ToggleFactoryMode()
        End If
        pgbComm.Value = 2
        Dim serial As Integer = GYcfg.SerialNo
        pgbComm.Value = 3
        Dim dev As Integer = GYcfg.DeviceId
        pgbComm.Value = 4
        ' Mod binds tighter than +, so the display is serial times 1000 plus the last three digits
        ' of the device id: serial 123 with id 4567 gives 123567.
        nudSerial.Value = serial * 1000 + dev Mod 1000
        pgbComm.Value = 5
        nudZeroGY.Value = GYcfg.ZeroGY
        pgbComm.Value = 6
        nudFullGY.Value = GYcfg.FullGY
        pgbComm.Value = 7
        nudStroke.Value = GYcfg.Stroke(VELNELIO.HartAPI.Length_Unit.MILL_UNIT)
        pgbComm.Value = 8
        nudAnalogZero.Value = GYcfg.AnalogZero(0)
        pgbComm.Value = 9
        nudAnalogFull.Value = GYcfg.AnalogFull(0)
        pgbComm.Value = 10
        nudFilter.Value = GYcfg.Damping
        pgbComm.Visible = False
        ' Estimated stroke from the two GY values: zero 1000 and full 1480 give 480 / 48 * 2.78 =
        ' 27.8, shown as 28mm.
        lblEstStroke.Text = Convert.ToInt32((Math.Abs(nudZeroGY.Value - nudFullGY.Value) / 48) * 2.78) & "mm"
    End Sub

    Private Sub btnSendFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFactory.Click
        pgbComm.Maximum = 9
        pgbComm.Value = 0
        pgbComm.Visible = True
        ' The serial is the displayed number divided by 1000 with the fraction dropped, so 123567
        ' gives 123; the device id is the displayed number Mod 1000000, which for 123567 is
        ' 123567.
        Dim serial As Integer = Convert.ToInt32(Decimal.Truncate(nudSerial.Value / 1000))
        Dim dev As Integer = nudSerial.Value Mod 1000000
        pgbComm.Value = 1
        GYcfg.SerialNo = serial
        pgbComm.Value = 2
        GYcfg.DeviceId = dev
        pgbComm.Value = 3
        GYcfg.ZeroGY = nudZeroGY.Value
        pgbComm.Value = 4
        GYcfg.FullGY = nudFullGY.Value
        pgbComm.Value = 5
        GYcfg.Stroke(VELNELIO.HartAPI.Length_Unit.MILL_UNIT) = nudStroke.Value
        pgbComm.Value = 6
        GYcfg.AnalogZero(0) = nudAnalogZero.Value
        pgbComm.Value = 7
        GYcfg.AnalogFull(0) = nudAnalogFull.Value
        pgbComm.Value = 8
        GYcfg.Damping = nudFilter.Value
        pgbComm.Value = 9
        ' Save is called only after all eight values have been written.
        GYcfg.Save()
        pgbComm.Visible = False
    End Sub
#Region "out treatment"
    ''' <summary>
    ''' CheckedChanged fires both for the radio button losing the check and for the one gaining it,
    ''' so each handler acts only when its own button becomes checked.
    ''' </summary>
    Private Sub rdbOutputMagnet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOutputMagnet.CheckedChanged
        If rdbOutputMagnet.Checked Then
            GYcfg.ForceOutput(0, False)
        End If
    End Sub

    Private Sub rdbOutput4mA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOutput4mA.CheckedChanged
        If rdbOutput4mA.Checked Then
            GYcfg.ForceOutput(4, True)
        End If
    End Sub

    Private Sub rdbOutput20mA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOutput20mA.CheckedChanged
        If rdbOutput20mA.Checked Then
            GYcfg.ForceOutput(20, True)
        End If
    End Sub

#End Region

    Private Sub btnAdjust4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjust4mA.Click
        GYcfg.Adjust4mA_Command45()
        ' Checking the radio button forces 4 mA through rdbOutput4mA_CheckedChanged only if it was
        ' not already checked; the adjusted zero is then read back from the device.
        rdbOutput4mA.Checked = True
        nudAnalogZero.Value = GYcfg.AnalogZero(0)
    End Sub

    Private Sub btnAdjust20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjust20mA.Click
        GYcfg.Adjust20mA_Command46()
        rdbOutput20mA.Checked = True
        nudAnalogFull.Value = GYcfg.AnalogFull(0)
    End Sub

    Private Sub btnZeroSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZeroSet.Click
        ' The value returned by SetGYZero becomes the displayed zero, and the stroke estimate is
        ' recomputed with the same formula as ReadFactory.
        nudZeroGY.Value = GYcfg.SetGYZero
        lblEstStroke.Text = Convert.ToInt32((Math.Abs(nudZeroGY.Value - nudFullGY.Value) / 48) * 2.78) & "mm"
    End Sub

    Private Sub btnFullSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullSet.Click
        nudFullGY.Value = GYcfg.SetGYFull
        lblEstStroke.Text = Convert.ToInt32((Math.Abs(nudZeroGY.Value - nudFullGY.Value) / 48) * 2.78) & "mm"
    End Sub

    Private Sub cmbCOMport_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCOMport.DropDown
        ' The list is rebuilt every time the drop-down opens. The saved port is reselected if it
        ' is still present, otherwise the first port is; an empty list leaves nothing selected.
        Dim Last As String = ""

        Dim PortList() As String = System.IO.Ports.SerialPort.GetPortNames()
        cmbCOMport.Items.Clear()
        For Each Port As String In PortList
            cmbCOMport.Items.Add(Port)
            If Port = My.Settings.HARTCom Then
                Last = Port
            End If
        Next

        If Last <> "" Then
            cmbCOMport.Text = Last
        ElseIf cmbCOMport.Items.Count > 0 Then
            cmbCOMport.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Opens the port and enters factory mode with the same single retry as ReadFactory. Unlike
    ''' btnConnect_Click, it neither saves the port name nor reads values or updates the connection
    ''' display.
    ''' </summary>
    Public Function Open(ByVal ComPort As String) As Boolean
        Dim OpenOK As Boolean = GYcfg.Open(ComPort)
        If OpenOK Then
            If GYcfg.ToggleFactoryMode = False Then
                'retry
                GYcfg.ToggleFactoryMode()
            End If
        End If
        Return OpenOK
    End Function

    ''' <summary>
    ''' Runs the device zero command without updating nudZeroGY or the stroke estimate, unlike
    ''' btnZeroSet_Click.
    ''' </summary>
    Public Sub SetGYZero()
        GYcfg.SetGYZero()
    End Sub

    Public Sub SetGYFull()
        GYcfg.SetGYFull()
    End Sub

    Public Function GetDigitalOut() As Integer
        ' Returning the Single PV as an Integer rounds to the nearest integer, ties to even.
        Return GYcfg.PV
    End Function

    Public Function IncaZero(ByVal Inc As Integer) As Boolean
        ' Both limits are strict. With Maximum 100 and value 99, an Inc of 1 gives 100, which is
        ' rejected: the method returns False and nothing is sent. On success the new value goes to
        ' channel 0 at once.
        If (nudAnalogZero.Value + Inc) < nudAnalogZero.Maximum And (nudAnalogZero.Value + Inc) > nudAnalogZero.Minimum Then
            nudAnalogZero.Value = nudAnalogZero.Value + Inc
        Else
            Return False
        End If
        SendaZero()
        Return True
    End Function

    Private Sub SendaZero()
        GYcfg.AnalogZero(0) = nudAnalogZero.Value
    End Sub

    Public Function IncaGain(ByVal ch As Byte, ByVal Inc As Integer) As Boolean
        ' Uses the same strict bounds as IncaZero on nudAnalogFull, and the new value is written
        ' to channel 0 whatever ch holds.
        If (nudAnalogFull.Value + Inc) < nudAnalogFull.Maximum And (nudAnalogFull.Value + Inc) > nudAnalogFull.Minimum Then
            nudAnalogFull.Value = nudAnalogFull.Value + Inc
        Else
            Return False
        End If
        SendaGain()
        Return True
    End Function

    Private Sub SendaGain()
        GYcfg.AnalogFull(0) = nudAnalogFull.Value
    End Sub

    Public Sub Save()
        GYcfg.Save()
        ' Blocks the calling thread for 200 ms after Save returns.
        Threading.Thread.Sleep(200)
    End Sub
End Class
