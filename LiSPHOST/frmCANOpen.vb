''' <summary>
''' Configures and monitors one CANopen sensor through a shared VELNELIO.CANopenAPI object, with
''' SlaveAddress picking the node for every call. The usual flow starts with btnSearchSlave, which
''' probes a node range and lists the nodes that answer. Clicking a listed node selects it and
''' enables Open; a successful Open loads the device parameters into the controls and starts Timer1
''' polling live values. Edits go back through buttons that usually write FACTOR_PASSWD to
''' FactorySetting first, then the values, then call Save. The public methods let other code open
''' the bus, capture zero and full points, trim the DAC values and save without using the buttons.
''' </summary>
Public Class frmCANOpen

    Public ForceJapanese As Boolean = False
    Private GYcfgC As New VELNELIO.CANopenAPI
    Private BusOpen As Boolean = False
    Private sw As IO.StreamWriter
    ''' <summary>
    ''' Node used by every device call. It keeps this default until a node in ListView1 is clicked.
    ''' </summary>
    Private SlaveAddress As Byte = &H3F

    Public IsVerbose As Boolean

    Sub New()
        If ForceJapanese Then
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("ja-JP")
        End If
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click


        ' The button caption is the open/closed state: "Open" means the bus is closed, and the
        ' handler flips the caption to match.
        If btnStart.Text = "Open" Then
            'Bus Open()

            ' Bus Open Success
            If GYcfgC.Open(SlaveAddress, cmbCANbitrate.SelectedIndex) = True Then

                lblConnection.Text = "接続中"
                lblConnection.BackColor = Color.Lime
                BusOpen = True
                btnStart.Text = "Close"

                pnlMonitor.Enabled = True

                ' All SDO 
                ReadAllSDO()

                ' Timer Enable
                Timer1.Enabled = True

                btnReadAllSDO.Enabled = True

            End If
        Else
            ' Dispose
            GYcfgC.Dispose()

            lblConnection.Text = "切断中"
            lblConnection.BackColor = Color.LightCoral
            btnStart.Text = "Open"
            Timer1.Enabled = False

            btnReadAllSDO.Enabled = False
            pnlMonitor.Enabled = False
        End If
    End Sub

    ' SDO object read
    Private Sub ReadAllSDO()

        ' Assigning outside a NumericUpDown's Minimum or Maximum throws. Nothing here catches it,
        ' so a bad reading aborts the load part-way and the exception reaches btnStart_Click.
        nudSerial.Value = GYcfgC.SerialNo(SlaveAddress)

        ' The device value is halved for display, and btnSendFactory doubles it again. For
        ' example, a device value of 10 shows as 5 and is written back as 10.
        nudDefaultMask.Value = GYcfgC.Mask(SlaveAddress) / 2

        nudZeroGY.Value = GYcfgC.ZeroGY(SlaveAddress)

        nudFullGY.Value = GYcfgC.FullGY(SlaveAddress)

        cmbSampling.SelectedIndex = GYcfgC.Sampling(SlaveAddress)

        nudFullOut.Value = GYcfgC.Span(SlaveAddress) 'Analog Span ' Analog Full


        nudNode.Value = GYcfgC.Node(SlaveAddress)
        cmbUserBitrate.SelectedIndex = GYcfgC.Bitrate(SlaveAddress)

        ' Only the values 0 and 8 map to a selection (index 0 and index 1). Any other value leaves
        ' OPparameter as it was.
        If GYcfgC.OperatingParameter(SlaveAddress) = &H0 Then
            OPparameter.SelectedIndex = 0
        ElseIf GYcfgC.OperatingParameter(SlaveAddress) = &H8 Then
            OPparameter.SelectedIndex = 1
        End If

        nudPreset.Value = GYcfgC.Offset(SlaveAddress)

        Dim RestoreFlag As Integer
        RestoreFlag = GYcfgC.GeneralFlag(SlaveAddress)
        ' The DAC fields are filled only when DAC_FULL reads above zero; otherwise they are
        ' disabled. btnSendFactory checks Enabled, so DAC values are sent only in the first case.
        If GYcfgC.DAC_FULL(SlaveAddress) > 0 Then

            nudDAC_FULL.Value = GYcfgC.DAC_FULL(SlaveAddress)
            nudDAC_ZERO.Value = GYcfgC.DAC_ZERO(SlaveAddress)

        Else
            nudDAC_ZERO.Enabled = False
            nudDAC_FULL.Enabled = False
        End If


    End Sub


    ''' <summary>
    ''' Runs only while Timer1 is enabled, which happens after a successful Open and stops on Close.
    ''' It reads the four live values on every tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        lblPositionValue.Text = GYcfgC.PositionValue(SlaveAddress)
        ' Speed Value
        lblSpeedValue.Text = GYcfgC.SpeedValue(SlaveAddress)
        ' Raw GY value
        lblGYTime.Text = GYcfgC.RawGY(SlaveAddress)

        ' Temperature

        lblTemperature.Text = GYcfgC.Temperature(SlaveAddress)
    End Sub

    ''' <summary>
    ''' Handles both fields, so editing either one recomputes the estimate. The absolute difference
    ''' makes the order of zero and full irrelevant.
    ''' </summary>
    Private Sub nudFullGY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFullGY.ValueChanged, nudZeroGY.ValueChanged
        ' Worked example: zero 0 and full 131072 give 131072 × 2^-17 = 1, then 1 × 2.776 = 2.776,
        ' which CInt rounds to "3mm".
        lblEstStroke.Text = CStr(CInt(CDbl(Math.Abs(nudFullGY.Value - nudZeroGY.Value)) * 2 ^ -17 * 2.776)) & "mm"
    End Sub

    Private Sub btnZeroSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZeroSet.Click
        ' Only the field is updated here. The device receives the value when btnSendFactory is
        ' clicked.
        nudZeroGY.Value = GYcfgC.RawGY(SlaveAddress)
    End Sub

    Private Sub btnFullSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullSet.Click
        nudFullGY.Value = GYcfgC.RawGY(SlaveAddress)
    End Sub


    ''' <summary>
    ''' The password is written before any other value, and Save with All comes after all writes.
    ''' The UI thread then sleeps 100 ms before returning.
    ''' </summary>
    Private Sub btnSendFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFactory.Click
        ' Restore
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
        'Serial
        GYcfgC.SerialNo(SlaveAddress) = CInt(nudSerial.Value)
        ' MaskWidth
        GYcfgC.Mask(SlaveAddress) = CInt(nudDefaultMask.Value * 2)
        ' ZeroGY
        GYcfgC.ZeroGY(SlaveAddress) = CInt(nudZeroGY.Value)
        'FullGY
        GYcfgC.FullGY(SlaveAddress) = CInt(nudFullGY.Value)
        'Span
        GYcfgC.Span(SlaveAddress) = CInt(nudFullOut.Value)
        'DAC ZERO
        If nudDAC_ZERO.Enabled = True Then
            GYcfgC.DAC_ZERO(SlaveAddress) = nudDAC_ZERO.Value
            'DAC FULL
            GYcfgC.DAC_FULL(SlaveAddress) = nudDAC_FULL.Value
        End If

        GYcfgC.Save(SlaveAddress, VELNELIO.CANopenAPI.SaveAction.All)

        System.Threading.Thread.Sleep(100)

    End Sub

    Private Sub btnSearchSlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSlave.Click
        Dim LstView As ListViewItem

        ' The scan uses the board itself, so an open bus is closed first, as btnStart closes it.
        If btnStart.Text = "Close" Then btnStart.PerformClick()
        ListView1.Items.Clear()

        ' The range is inclusive at both ends. If the minimum is above the maximum, the loop runs
        ' zero times and the list stays empty.
        For i As Integer = CInt(nudNodeRangeMin.Value) To CInt(nudNodeRangeMax.Value)

            ' CByte throws if no bitrate is selected (index -1). frmCANOpen_Load sets index 2, so
            ' a selection normally exists.
            If GYcfgC.ScanDevice(i, CByte(cmbCANbitrate.SelectedIndex)) Then
                LstView = New ListViewItem
                LstView.Text = CStr(i)
                LstView.Tag = i
                Me.ListView1.Items.Add(LstView)
            End If
            lblSearch.Text = "Searching" & i

            ' Lets the label repaint and keeps the form responsive between probes. It also lets
            ' other event handlers run while the scan is still in progress.
            System.Windows.Forms.Application.DoEvents()
        Next
        lblSearch.Text = "Finished"
        ' The API object is disposed after the scan, so Open has to be clicked again before the
        ' device can be used.
        GYcfgC.Dispose()

    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Try
            ' The Tag holds the node number and is narrowed to Byte. With nothing selected,
            ' Item(0) throws and the empty Catch leaves both SlaveAddress and btnStart unchanged.
            SlaveAddress = CDec(Me.ListView1.SelectedItems.Item(0).Tag)

            btnStart.Enabled = True
        Catch ex As Exception

        End Try

    End Sub


    Private Sub frmCANOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbCANbitrate.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Builds one row per object: index text, a fixed name and the value from ReadSDO(node, index,
    ''' subindex). Subindex 0 is used except for 6005, 6030 and the three 650A entries.
    ''' </summary>
    Private Sub btnReadAllSDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllSDO.Click
        ListView2.Items.Clear()
        'No1 6000
        Dim Lst As ListViewItem = ListView2.Items.Add("6000")
        Lst.SubItems.Add("Operating Parameters")
        Lst.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6000, 0))
        ' Clearing the local only drops this reference. The item stays in ListView2.
        Lst = Nothing

        'No2 6002
        Dim Lst2 As ListViewItem = ListView2.Items.Add("6002")
        Lst2.SubItems.Add("Total Measurering Range")
        Lst2.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6002, 0))
        Lst2 = Nothing
        'No3 6003
        Dim Lst3 As ListViewItem = ListView2.Items.Add("6003")
        Lst3.SubItems.Add("Preset Value")
        Lst3.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6003, 0))
        Lst3 = Nothing
        'No4 6004
        Dim Lst4 As ListViewItem = ListView2.Items.Add("6004")
        Lst4.SubItems.Add("Position Value")
        Lst4.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6004, 0))
        Lst4 = Nothing
        'No5 6005
        Dim Lst5 As ListViewItem = ListView2.Items.Add("6005")
        Lst5.SubItems.Add("Measuring Step")
        Lst5.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6005, 1)) 'sub Index 1
        Lst5 = Nothing
        'No6 6030
        Dim Lst6 As ListViewItem = ListView2.Items.Add("6030")
        Lst6.SubItems.Add("Speed Value")
        Lst6.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6030, 1))
        Lst6 = Nothing
        'No7 6200
        Dim Lst7 As ListViewItem = ListView2.Items.Add("6200")
        Lst7.SubItems.Add("Cyclic Timer Value")
        Lst7.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6200, 0))
        Lst7 = Nothing
        'No8 6500
        Dim Lst8 As ListViewItem = ListView2.Items.Add("6500")
        Lst8.SubItems.Add("Operating Status")
        Lst8.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6500, 0))
        Lst8 = Nothing
        'No9 6503
        Dim Lst9 As ListViewItem = ListView2.Items.Add("6503")
        Lst9.SubItems.Add("Alarms")
        Lst9.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6503, 0))
        Lst9 = Nothing
        'No10 6504
        Dim Lst10 As ListViewItem = ListView2.Items.Add("6504")
        Lst10.SubItems.Add("Supported Alarms")
        Lst10.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6504, 0))
        Lst10 = Nothing
        'No11 6507
        Dim Lst11 As ListViewItem = ListView2.Items.Add("6507")
        Lst11.SubItems.Add("Profile and Software Version")
        Lst11.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6507, 0))
        Lst11 = Nothing
        'No12 6508
        Dim Lst12 As ListViewItem = ListView2.Items.Add("6508")
        Lst12.SubItems.Add("Operating Time")
        Lst12.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6508, 0))
        Lst12 = Nothing
        'No13 6509
        Dim Lst13 As ListViewItem = ListView2.Items.Add("6509")
        Lst13.SubItems.Add("Offset Value")
        Lst13.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H6509, 0))
        Lst13 = Nothing
        'No14 650A-1
        Dim Lst14 As ListViewItem = ListView2.Items.Add("650A-1")
        Lst14.SubItems.Add("Manufactuarer Offset")
        Lst14.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H650A, 1))
        Lst14 = Nothing
        'No15 650A-2
        Dim Lst15 As ListViewItem = ListView2.Items.Add("650A-2")
        Lst15.SubItems.Add("Manufactuarer Min. Position Value")
        Lst15.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H650A, 2))
        Lst15 = Nothing
        'No16 650A-3
        Dim Lst16 As ListViewItem = ListView2.Items.Add("650A-3")
        Lst16.SubItems.Add("Manufactuarer Max. Position Value")
        Lst16.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H650A, 3))
        Lst16 = Nothing


        Dim Lst17 As ListViewItem = ListView2.Items.Add("650B")
        Lst17.SubItems.Add("Serial Number")
        Lst17.SubItems.Add(GYcfgC.ReadSDO(SlaveAddress, &H650B, 0))
        Lst17 = Nothing

    End Sub

    ''' <summary>
    ''' Opens with the given NodeID rather than SlaveAddress. It does not update SlaveAddress, the
    ''' labels or the timer.
    ''' </summary>
    Public Function CANOpen_Start(ByVal NodeID As Integer) As Boolean
        Return GYcfgC.Open(NodeID, cmbCANbitrate.SelectedIndex)
    End Function
    ''' <summary>
    ''' Writes the current raw reading as the zero point without calling Save. Call Save afterwards
    ''' to store it.
    ''' </summary>
    Public Sub SetGYZero()
        ' Restore
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD

        GYcfgC.ZeroGY(SlaveAddress) = GYcfgC.RawGY(SlaveAddress)

    End Sub
    Public Sub SetGYFull()
        ' Restore
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD

        GYcfgC.FullGY(SlaveAddress) = GYcfgC.RawGY(SlaveAddress)

    End Sub
    ''' <summary>
    ''' Returns one read of the position value for the selected node.
    ''' </summary>
    Public Function GetDigitalOut() As Integer
        GetDigitalOut = GYcfgC.PositionValue(SlaveAddress)
    End Function

    ''' <summary>
    ''' The new value must lie strictly inside the control's range. For example, with Value 100,
    ''' Maximum 200 and Inc 100, the result 200 is not below 200, so the method returns False and
    ''' nothing is sent.
    ''' </summary>
    Public Function IncaZero(ByVal Inc As Integer) As Boolean
        If nudDAC_ZERO.Value + Inc < nudDAC_ZERO.Maximum And nudDAC_ZERO.Value + Inc > nudDAC_ZERO.Minimum Then

            nudDAC_ZERO.Value += Inc
        Else
            Return False
        End If
        ' The control is updated first because SendaZero reads the value back from it.
        SendaZero()
        Return True

    End Function
    Private Sub SendaZero()
        GYcfgC.DAC_ZERO(SlaveAddress) = CInt(nudDAC_ZERO.Value)
    End Sub

    ''' <summary>
    ''' Follows the same strict range rule as IncaZero, applied to nudDAC_FULL, and sends the result
    ''' through SendaGain.
    ''' </summary>
    Public Function IncaGain(ByVal ch As Byte, ByVal Inc As Integer) As Boolean
        If nudDAC_FULL.Value + Inc < nudDAC_FULL.Maximum And nudDAC_FULL.Value + Inc > nudDAC_FULL.Minimum Then
            nudDAC_FULL.Value += Inc
        Else
            Return False
        End If
        SendaGain()
        Return True
    End Function
    Private Sub SendaGain()
        GYcfgC.DAC_FULL(SlaveAddress) = CInt(nudDAC_FULL.Value)

    End Sub

    ''' <summary>
    ''' Unlike btnSendFactory, this writes no values before saving. It stores whatever the device
    ''' currently holds.
    ''' </summary>
    Public Sub Save()
        'Restore
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
        GYcfgC.Save(SlaveAddress, VELNELIO.CANopenAPI.SaveAction.All)
        System.Threading.Thread.Sleep(100)
    End Sub

    Private Sub UserPrasave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserPrasave.Click
        Try
            ' CByte throws for a node number above 255. The Catch below reports the error in a
            ' message box.
            GYcfgC.Node(SlaveAddress) = CByte(nudNode.Value)
            GYcfgC.Bitrate(SlaveAddress) = CByte(cmbUserBitrate.SelectedIndex)   'CANopen bitrate
            If OPparameter.SelectedIndex = 0 Then
                GYcfgC.OperatingParameter(SlaveAddress) = 0
            ElseIf OPparameter.SelectedIndex = 1 Then
                GYcfgC.OperatingParameter(SlaveAddress) = 8
            End If
            ' The CANopen save comes first, then a 30 ms pause, then the EEPROM save. The message
            ' tells the user that node ID and bitrate take effect only after the sensor restarts, or
            ' that the sensor did not store them.
            Dim Saved As Boolean = GYcfgC.Save(SlaveAddress, VELNELIO.CANopenAPI.SaveAction.Communication)
            System.Threading.Thread.Sleep(30)
            ' Both saves must return True for the success message; a failure in either one shows
            ' the failure text.
            If GYcfgC.Save(SlaveAddress, VELNELIO.CANopenAPI.SaveAction.All) And Saved Then
                MsgBox("設定を送信しました。ノードID、bitrateはセンサ再起動後から適用されます。")
            Else
                MsgBox("設定を保存できませんでした。")
            End If
        Catch ex As Exception
            MsgBox("設定を送信できませんでした。" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Writes the offset and saves all without writing FACTOR_PASSWD first, unlike the
    ''' factory-value writes.
    ''' </summary>
    Private Sub btnPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreset.Click
        ' GY offset
        GYcfgC.Offset(SlaveAddress) = CInt(nudPreset.Value)
        GYcfgC.Save(SlaveAddress, VELNELIO.CANopenAPI.SaveAction.All)
    End Sub

    ''' <summary>
    ''' After the device restores its parameters, the communication fields and the preset are read
    ''' back into the controls. The empty Catch can leave these fields only partly refreshed.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
            GYcfgC.RestoreParameters(SlaveAddress)

            nudNode.Value = GYcfgC.Node(SlaveAddress)
            cmbUserBitrate.SelectedIndex = GYcfgC.Bitrate(SlaveAddress)
            If 0 = GYcfgC.OperatingParameter(SlaveAddress) Then
                OPparameter.SelectedIndex = 0
            ElseIf 8 = GYcfgC.OperatingParameter(SlaveAddress) Then
                OPparameter.SelectedIndex = 1
            End If

            nudPreset.Value = GYcfgC.Offset(SlaveAddress)
        Catch ex As Exception

        End Try
    End Sub

    ' Numeric Entory 
    Private Sub SDOsubindex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Accepts digits, Backspace and "." only. Every other key is marked handled, which drops
        ' it.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub SDOlength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub SDOindex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Also accepts lowercase a to f for hexadecimal input. Uppercase letters are dropped, so
        ' "b" gets through but "B" does not.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar < "a"c Or e.KeyChar > "f"c) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub SDOdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar < "a"c Or e.KeyChar > "f"c) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the password, then this fixed value to DAC_ZERO, without saving.
    ''' </summary>
    Private Sub DAC_ZERO_check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
        GYcfgC.DAC_ZERO(SlaveAddress) = 65536
    End Sub
    Private Sub DAC_FULL_check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
        GYcfgC.DAC_FULL(SlaveAddress) = 65536
    End Sub

    ''' <summary>
    ''' Writes the password, then this fixed value to DAC_ZERO, without saving.
    ''' </summary>
    Private Sub DAC_Out_MAG_POS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GYcfgC.FactorySetting(SlaveAddress) = VELNELIO.CANopenAPI.FACTOR_PASSWD
        GYcfgC.DAC_ZERO(SlaveAddress) = &H20000

    End Sub

End Class
