' A Windows Forms front end for a device reached through EIP_API, where the operator scans for
' devices, picks an address, opens the connection, and then monitors and edits the device's
' settings. Opening loads every setting into the controls through ReadSettings and starts Timer1.
' Each tick then polls position, speed, raw value, temperature and status bits, and can add log
' rows. A lost connection or a failed settings read re-clicks btnStart, which takes the close
' branch. All device access goes through the single GYcfg instance, and factory and linearity
' writes are framed by password values written to FactorySetting or LinTableCommand.
Imports System.IO.File
Imports VELNELIO
Imports System.Globalization
Public Class frmEtherNetIP2
    Inherits System.Windows.Forms.Form
    Public IsVerbose As Boolean
    ''' <summary>
    ''' Shared, so it must be set before the form is constructed to take effect.
    ''' </summary>
    Public Shared ForceJapanese As Boolean = False

    Private GYcfg As New EIP_API


    Private BusOpen As Boolean = False
    Dim sw As System.IO.StreamWriter
    Dim LogSkip As Integer
    Dim Class1Start As Boolean = False
    Dim UserCnf As EIP_API.Configuration
    ''' <summary>
    ''' Used by the Open branch of btnStart_Click and replaced by the address picked in ListView1.
    ''' </summary>
    Dim IPAddress As String = "192.168.1.180"


    Public Sub New()
        ' The culture is set before InitializeComponent so the designer resources load in
        ' Japanese.
        If ForceJapanese Then
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
        End If

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The button caption doubles as the connection state: "Open" means disconnected, and any
        ' other caption runs the close branch.
        If btnStart.Text = "Open" Then
            If GYcfg.Open(IPAddress) Then
                lblConnection.Text = "接続中"
                lblConnection.BackColor = System.Drawing.Color.Lime
                BusOpen = True
                btnStart.Text = "Close"

                pnlMonitor.Enabled = True
                ' Settings are loaded before the timer starts, so the first tick sees filled
                ' controls. A failed read closes the connection again.
                If Not ReadSettings() Then
                    btnStart.PerformClick()
                    Exit Sub
                End If
                pnlLinearity.Enabled = True
                pnlFactory.Enabled = True
                pnlLog.Enabled = True
                DataSet1.Tables(1).Clear()
                LogSkip = 0

                Timer1.Enabled = True
            Else
                GYcfg.Close()
            End If
        Else
            GYcfg.Dispose()
            lblConnection.Text = "切断中"
            lblConnection.BackColor = System.Drawing.Color.LightCoral
            btnStart.Text = "Open"
            Timer1.Enabled = False
            pnlMonitor.Enabled = False
            pnlLinearity.Enabled = False
            pnlFactory.Enabled = False
            pnlLog.Enabled = False

        End If
    End Sub

    Private Function ReadSettings() As Boolean
        Dim bTimeout As Boolean
        ' CommError is cleared once, and bTimeout is overwritten after each read. The result
        ' therefore reflects the flag as sampled after the last read, vTf.
        GYcfg.CommError = False
        nudSerial.Value = GYcfg.SerialNo
        bTimeout = GYcfg.CommError
        ' The device value is shown halved and doubled again on write, so a device Mask of 10
        ' appears as 5.
        nudDefaultMask.Value = Convert.ToDecimal(GYcfg.Mask / 2)
        bTimeout = GYcfg.CommError


        nudZeroGY.Value = GYcfg.ZeroGY
        bTimeout = GYcfg.CommError
        nudFullGY.Value = GYcfg.FullGY
        bTimeout = GYcfg.CommError
        cmbSampling.SelectedIndex = GYcfg.Sampling
        bTimeout = GYcfg.CommError
        nudFullOut.Value = GYcfg.Span
        bTimeout = GYcfg.CommError
        nudZeroOut.Value = GYcfg.OutputOffset
        bTimeout = GYcfg.CommError

        ' Only a device value of exactly 1 checks a box; 0 or any other value leaves it unchecked.
        chkEnableLinearity.Checked = IIf(GYcfg.EnableLinearity = 1, True, False)
        bTimeout = GYcfg.CommError
        chkZeroOutonError.Checked = IIf(GYcfg.ZeroOutonError = 1, True, False)
        bTimeout = GYcfg.CommError
        chkDiffMeasurement.Checked = IIf(GYcfg.DiffMeasurement = 1, True, False)
        bTimeout = GYcfg.CommError

        nudTC3.Value = GYcfg.TC(3)
        bTimeout = GYcfg.CommError
        nudTC2.Value = GYcfg.TC(2)
        bTimeout = GYcfg.CommError
        nudTC1.Value = GYcfg.TC(1)
        bTimeout = GYcfg.CommError
        nudTC0.Value = GYcfg.TC(0)
        bTimeout = GYcfg.CommError
        Dim Value() As Byte
        Dim cnt As Integer
        lblMACAddress.Text = ""
        Value = GYcfg.MacAddress()
        bTimeout = GYcfg.CommError

        ' Expects at least six bytes, formatted as two-digit hex joined by colons, for example
        ' "00:1A:2B:3C:4D:5E".
        For cnt = 0 To 5
            lblMACAddress.Text &= Value(cnt).ToString("X2")
            If cnt <> 5 Then lblMACAddress.Text &= ":"
        Next

        cmbDataFormat.SelectedIndex = GYcfg.Format
        nudResolution.Value = GYcfg.Resolution
        cmbPolarity.SelectedIndex = GYcfg.Polarity
        nudMagnetNum.Value = GYcfg.MagnetNum
        nudvTf.Value = GYcfg.vTf
        bTimeout = GYcfg.CommError
        Return Not bTimeout
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim cstat As EIP_API.Sysstatus

        ' Position is read before the connection check. When Isconnected returns False,
        ' PerformClick runs the close branch, because the caption is "Close" while the timer runs.
        lblPositionValue.Text = GYcfg.PositionValue
        If GYcfg.Isconnected() = False Then
            btnStart.PerformClick()
            Exit Sub
        End If
        lblSpeedValue.Text = GYcfg.SpeedValue
        lblGYTime.Text = GYcfg.RawGYValue
        ' The raw temperature is in tenths, so a reading of 253 displays as "25.3".
        lblTemperature.Text = (CDec(GYcfg.Temperature) / 10).ToString

        cstat = GYcfg.CurrStatus
        chkXMagnetError.Checked = cstat.MagnetError
        chkXCommState.Checked = cstat.CommState
        chkXFactory.Checked = cstat.FactoryCheck
        chkXTDC1.Checked = cstat.TDC1Error
        chkXTDC2.Checked = cstat.TDC2Error

        If chkEnableLog.Checked Then
            ' Logs every (1000·nudCycle/Interval)-th tick. With nudCycle 1 and Interval 100 the
            ' divisor is 10, so rows are added at LogSkip 0, 10, 20 with a first column of 0, 10,
            ' 20.
            If 0 = (LogSkip) Mod ((1000 * nudCycle.Value) / Timer1.Interval) Then
                Dim rows As DataRow
                rows = DataSet1.Tables(1).NewRow()
                rows(0) = LogSkip * nudCycle.Value
                rows(1) = lblTemperature.Text
                rows(2) = lblPositionValue.Text
                rows(3) = lblGYTime.Text
                DataSet1.Tables(1).Rows.Add(rows)
            End If
            ' LogSkip only advances while logging is on, and it is reset to 0 each time the
            ' connection opens.
            LogSkip += 1
        End If
    End Sub
    Private Sub nudFullGY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFullGY.ValueChanged, nudZeroGY.ValueChanged
        Dim estStroke As Integer
        ' The span between the two raw values is scaled by 2^-17 and 2.765513, then rounded. A
        ' difference of 131072 gives 2.765513, shown as "3mm".
        estStroke = CInt((Math.Abs(nudFullGY.Value - nudZeroGY.Value) * 2 ^ -17 * 2.765513))
        lblEstStroke.Text = (estStroke).ToString & "mm"
    End Sub

    Private Sub btnZeroSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZeroSet.Click
        ' The live raw value fills the control, and SetGYZero then writes a fresh raw reading to
        ' the device inside the password pair.
        nudZeroGY.Value = GYcfg.RawGYValue()
        SetGYZero()
    End Sub

    Private Sub btnFullSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullSet.Click

        nudFullGY.Value = GYcfg.RawGYValue()
        SetGYFull()
    End Sub


    Private Sub btnSendFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFactory.Click
        ' Factory writes sit between a first write of WRITE_PASSWD and a final write of SAVE_PASSWD,
        ' the same pair used by SetGYZero and SetGYFull. Keep new factory fields inside that pair.
        GYcfg.FactorySetting = EIP_API.WRITE_PASSWD

        GYcfg.SerialNo = Convert.ToInt32(nudSerial.Value)
        ' Reverses the halving done in ReadSettings, so a displayed 5 is written as 10.
        GYcfg.Mask = Convert.ToInt32(nudDefaultMask.Value * 2)


        GYcfg.ZeroGY = Convert.ToInt32(nudZeroGY.Value)
        GYcfg.FullGY = Convert.ToInt32(nudFullGY.Value)
        GYcfg.Span = Convert.ToInt32(nudFullOut.Value)
        GYcfg.OutputOffset = Convert.ToInt32(nudZeroOut.Value)

        GYcfg.EnableLinearity = IIf(chkEnableLinearity.Checked, 1, 0)
        GYcfg.ZeroOutonError = IIf(chkZeroOutonError.Checked, 1, 0)
        GYcfg.DiffMeasurement = IIf(chkDiffMeasurement.Checked, 1, 0)

        ' TC indices are written 0 to 3 here but read 3 down to 0 in ReadSettings.
        GYcfg.TC(0) = nudTC0.Value
        GYcfg.TC(1) = nudTC1.Value
        GYcfg.TC(2) = nudTC2.Value
        GYcfg.TC(3) = nudTC3.Value
        GYcfg.FactorySetting = EIP_API.SAVE_PASSWD
        Threading.Thread.Sleep(100)

    End Sub

    Private Sub btnSendApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendApp.Click
        GYcfg.Format = cmbDataFormat.SelectedIndex
        GYcfg.Resolution = Convert.ToInt32(nudResolution.Value)
        GYcfg.Polarity = cmbPolarity.SelectedIndex
        GYcfg.MagnetNum = Convert.ToInt32(nudMagnetNum.Value)
        GYcfg.vTf = Convert.ToInt32(nudvTf.Value)

        ' Application fields are stored by writing 1 to SaveApp, with no password pair as the
        ' factory writes use.
        GYcfg.SaveApp = 1
    End Sub

    Private Sub btnSearchSlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSlave.Click
        Dim Ipaddr() As String
        Dim i As Integer

        ListView1.Items.Clear()

        ' ScanDevice is given 1000 and returns the found addresses as strings, which become the
        ' list items.
        Ipaddr = GYcfg.ScanDevice(1000)

        For i = 0 To Ipaddr.Length - 1
            ListView1.Items.Add(Ipaddr(i))
        Next i
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Try
            ' With nothing selected, SelectedItems(0) throws, and the empty Catch leaves IPAddress
            ' and btnStart unchanged. btnStart is enabled only for text that parses as an IP
            ' address.
            IPAddress = (ListView1.SelectedItems(0).Text)
            Dim myAddress As System.Net.IPAddress
            If System.Net.IPAddress.TryParse(IPAddress, myAddress) Then
                btnStart.Enabled = True
            Else
                btnStart.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnReadLinTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadLinTable.Click
        Dim rows As DataRow
        Dim i, j As Integer

        DataSet1.Tables(0).Rows.Clear()
        ' Each of the 200 rows holds two consecutive table entries plus its row number, so row 3
        ' reads LinTable(6) and LinTable(7).
        For i = 0 To 200 - 1

            rows = DataSet1.Tables(0).NewRow()
            For j = 0 To 2 - 1
                rows(j) = GYcfg.LinTable(i * 2 + j)
            Next

            rows(2) = i
            DataSet1.Tables(0).Rows.Add(rows)
        Next
    End Sub

    Private Sub btnWriteLinTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteLinTable.Click
        Dim i, j As Integer
        Dim rows As DataRow

        ' Rows are written between LinTableCommand WRITE_PASSWD and 0. The write count follows the
        ' grid's row count, so 200 rows write indices 0 to 399.
        GYcfg.LinTableCommand = EIP_API.WRITE_PASSWD
        ' Writes go to the device during this loop, and the final write of 0 to LinTableCommand
        ' ends the session. Persisting the table is a separate step in btnSaveLinTable_Click or
        ' Save_LinTable.
        For i = 0 To DataSet1.Tables(0).Rows.Count - 1
            rows = DataSet1.Tables(0).Rows(i)
            For j = 0 To 2 - 1
                GYcfg.LinTable(2 * i + j) = rows(j)

            Next
        Next
        GYcfg.LinTableCommand = 0
    End Sub

    Private Sub btnSaveLinTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLinTable.Click

        GYcfg.LinTableCommand = EIP_API.SAVE_PASSWD
        System.Threading.Thread.Sleep(100)
    End Sub

    Private Sub btnMakeLinTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeLinTable.Click
        Dim rows As DataRow
        Dim i As Integer

        DataSet1.Tables(0).Rows.Clear()
        For i = 0 To 200 - 1

            rows = DataSet1.Tables(0).NewRow()

            ' Fills a descending test table, where row 0 is (200, 205) and row 199 is (1, 6).
            ' Column 2, the row number, is left unset.
            rows(0) = 200 - i
            rows(1) = 200 - i + 5
            DataSet1.Tables(0).Rows.Add(rows)
        Next

    End Sub
    ''' <summary>
    ''' The parameter shadows the IPAddress field. A valid address opens directly. Otherwise the
    ''' first scanned device is opened, and an empty scan leaves through Exit Function, returning
    ''' the default False.
    ''' </summary>
    Function EtherNetIP_Start(Optional ByVal IPAddress As String = "") As Boolean
        Dim myAddress As System.Net.IPAddress
        If System.Net.IPAddress.TryParse(IPAddress, myAddress) Then
            Return GYcfg.Open(IPAddress)
        Else
            Dim Ipaddress1() As String
            Ipaddress1 = GYcfg.ScanDevice(1000)

            If Ipaddress1.Length <= 0 Then Exit Function
            Return GYcfg.Open(Ipaddress1(0))
        End If

    End Function
    Sub EtherNetIP_Stop()
        GYcfg.Close()
    End Sub

    ''' <summary>
    ''' Stores the current raw reading as ZeroGY, bracketed by WRITE_PASSWD and SAVE_PASSWD in the
    ''' same way btnSendFactory_Click frames its writes.
    ''' </summary>
    Public Sub SetGYZero()
        GYcfg.FactorySetting = EIP_API.WRITE_PASSWD
        GYcfg.ZeroGY = GYcfg.RawGYValue()
        GYcfg.FactorySetting = EIP_API.SAVE_PASSWD
    End Sub

    Public Sub SetGYFull()
        GYcfg.FactorySetting = EIP_API.WRITE_PASSWD
        GYcfg.FullGY = GYcfg.RawGYValue()
        GYcfg.FactorySetting = EIP_API.SAVE_PASSWD
    End Sub

    ''' <summary>
    ''' デジタル出力を読む
    ''' </summary>
    ''' <returns>デジタル出力値を返す</returns>
    Public Function GetDigitalOut() As Integer
        Return GYcfg.PositionValue
    End Function

    Public Function GetTDC() As Integer
        Return GYcfg.RawGYValue
    End Function

    Public Function GetLinTDC() As Integer
        ' Returns Lin_sample from the device; the other getters return PositionValue and
        ' RawGYValue.
        Return GYcfg.Lin_sample
    End Function

    ''' <summary>
    ''' 設定内容をEEPROMに保存する
    ''' </summary>
    Public Sub Save()
        ' Sends only SAVE_PASSWD, with no WRITE_PASSWD first, and then pauses 100 ms before
        ' returning.
        GYcfg.FactorySetting = EIP_API.SAVE_PASSWD
        Threading.Thread.Sleep(100)
    End Sub

    Public Sub SendTable(ByVal Index As Integer, ByVal Data As Integer)
        ' Index addresses the flat table, where grid row r, column c maps to 2·r + c.
        GYcfg.LinTable(Index) = Data

    End Sub

    ''' <summary>
    ''' 任意の位置のリニアリティテーブルのオフセット値を返す
    ''' </summary>
    ''' <param name="Index">目的のインデックス</param>
    ''' <returns>オフセット値</returns>
    Public Function GetTable(ByVal Index As Integer) As Integer
        Return GYcfg.LinTable(Index)
    End Function

    Public Function Save_LinTable() As Boolean
        ' CommError is cleared first, so the result is True only when the save command and the 100
        ' ms pause end with no communication error flagged.
        GYcfg.CommError = False
        GYcfg.LinTableCommand = EIP_API.SAVE_PASSWD
        System.Threading.Thread.Sleep(100)
        Return Not GYcfg.CommError
    End Function

End Class
