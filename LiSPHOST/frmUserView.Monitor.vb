' Runs the main window's device session: on load it finds and opens a serial link, then a timer
' polls the unit, reloads factory and user parameters on each new connection, refreshes the analog
' and digital readings and can log them to a file. The shared UpdateParam flag makes the poll and
' the download handlers step aside while parameters are written, and tmSync is switched off around
' each such write and back on after it. FirmVersion, read while polling, decides which zero-check,
' error and parity controls take part. Buttons copy factory settings into the user settings and
' recompute the channel 0 user analog zero and full from the live sample.
Option Explicit On

Imports System.IO
Imports System.Linq
Imports VELNELIO.LiSP
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.ComponentModel

''' <summary>
''' 動作成立するために必要なコントロールを検査（Validationを含む）
''' NOTE: 言語が書き換わったときに, Controlのテキストは書き換わるため
'''       Clear -> Addで再代入している
''' </summary>
''' <remarks></remarks>
Partial Public Class frmUserView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds VerifyControls from scratch on each call, so a repeated call never holds
    ''' duplicates; the version gates use the same 412 and 414 thresholds as tmSync_Tick and
    ''' btnCopyF2U_Click.
    ''' </summary>
    Private Sub InitVerifyControls()
        VerifyControls.Clear()
        VerifyControls.Add(nudStartMASK)
        VerifyControls.Add(chkOutAnalog)
        VerifyControls.Add(chkOutDigital)
        VerifyControls.Add(chkOutUART)
        VerifyControls.Add(cmbSamplingRate)
        VerifyControls.Add(chkUserAlarmPol)
        VerifyControls.Add(nudUZeroGY)
        VerifyControls.Add(nudUFullGY)
        VerifyControls.Add(nudUaZero1)
        VerifyControls.Add(nudUaZero2)
        VerifyControls.Add(nudUaFull1)
        VerifyControls.Add(nudUaFull2)
        VerifyControls.Add(nudaZero1)
        VerifyControls.Add(nudaGain1)
        VerifyControls.Add(nudaZero2)
        VerifyControls.Add(nudaGain2)
        VerifyControls.Add(nudZeroOffset1)
        VerifyControls.Add(nudZeroOffset2)
        VerifyControls.Add(nudFullOffset1)
        VerifyControls.Add(nudFullOffset2)
        VerifyControls.Add(nudUZeroOUT)
        VerifyControls.Add(nudUFullOUT)
        VerifyControls.Add(nudZeroOut)
        VerifyControls.Add(nudFullOut)
        VerifyControls.Add(cmbUResolution)
        VerifyControls.Add(cmbUDD_Coding)
        VerifyControls.Add(cmbULogicPolarity)
        VerifyControls.Add(cmbUSync)
        VerifyControls.Add(cmbUQuadFreq)
        ' Only firmware above 412 has the three zero-check boxes, and only firmware above 414 has
        ' the max-error, parity and error-bit controls, so older units are checked against a
        ' shorter list.
        If FirmVersion > 412 Then
            VerifyControls.Add(chkUZeroR1check)
            VerifyControls.Add(chkUZeroR2check)
            VerifyControls.Add(chkUZeroR5check)
        End If
        VerifyControls.Add(chkUZeroOnError)
        If FirmVersion > 414 Then
            VerifyControls.Add(chkUMaxError)
            VerifyControls.Add(cmbUExaParity)
            VerifyControls.Add(chkUErrorBit)
        End If

    End Sub

    ''' <summary>
    ''' Sets up the form and tries to reach the unit; polling starts only if the link opens, so an
    ''' open failure leaves the form showing without any timer activity.
    ''' </summary>
    Private Sub frmUserView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim assemName As System.Reflection.AssemblyName = assem.GetName
        Dim theVersion As System.Version = assemName.Version
        lblver.Text = String.Format("ver. {0}", theVersion.ToString())

        ' LoadConfig runs before InitVerifyControls, and the count of the list is stored right
        ' after it is built.
        LoadConfig()
        InitVerifyControls()
        VerifyControls_count = VerifyControls.Count

        ' startup is True in normal running; it is cleared only while parameters are reloaded or
        ' copied in code.
        startup = True
        CommCableType = VELNELIO.LiSP.USB.CommHardware.RS232c
        gpbMonitor.Enabled = False
        pnlAnalog.Enabled = False
        pnlDigital.Enabled = False
        chkHasConnection.Checked = False


        ' The search is done over the RS-232C cable type set just above; Nothing means no line was
        ' found.
        Serial = GYcfg.DeviceSearch(CommCableType)
        If Serial Is Nothing Then
            MsgBox(My.Resources.msgLineNotFound)
            ' Disposing the form raises frmUserView_Disposed, which resets and releases GYcfg, so
            ' Exit Sub must follow at once.
            Me.Dispose()
            Exit Sub
        End If

        If Not GYcfg.OpenGY(Serial, CommCableType) Then
            MsgBox(My.Resources.msgDisconnect)
        Else
            ' With tmSync off after a failed open, no later tick can mark the link as connected.
            tmSync.Enabled = True
        End If

        'Language----------------------------------------
        If My.Settings.language = 0 Then
            MenuItem3.Checked = True
        ElseIf My.Settings.language = 1 Then
            MenuItem4.Checked = True
        ElseIf My.Settings.language = 2 Then
            MenuItem5.Checked = True
        End If

    End Sub

    'Monitor------------------------------------------------
    Private Sub tmSync_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmSync.Tick

        Dim Config As VELNELIO.LiSP.Common.Std_DO_Config = VELNELIO.LiSP.Common.Factory_Standard_DO_Config(GYcfg)
        Dim General As VELNELIO.LiSP.Common.General_Reg = VELNELIO.LiSP.Common.Factory_General_Reg_Config(GYcfg)


        Dim FolderName As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\VELNELIO"


        ' While a download or copy is in progress UpdateParam is True and the whole connection
        ' block is skipped, so the link is not polled in the middle of a write.
        If UpdateParam = False Then

            ' The ping result is kept in the check box, and the rest of the tick reads it back
            ' from there.
            chkHasConnection.Checked = GYcfg.PING(10)

            If chkHasConnection.Checked = True Then
                LispVersion = GYcfg.VERSION
                Disconnect_Delay = 0
                ' FirmVersion is only refreshed when the reported version is above 20; otherwise
                ' it keeps its earlier value.
                If LispVersion > 20 Then
                    FirmVersion = GYcfg.FirmWareVersion
                End If

                ' A negative firmware version stops polling and closes the form, so no later code
                ' in the tick runs for that unit.
                If FirmVersion < 0 Then

                    tmSync.Stop()

                    MsgBox("ご使用のコントローラは このGPMに対応していません" & Chr(13) & "旧型対応のGPMをご使用ください")
                    Me.Close()
                    Exit Sub

                End If

                ' Enabled is reset on every connected tick from FirmVersion, so a firmware change
                ' takes effect without reopening the form.
                chkUZeroR1check.Enabled = (FirmVersion > 412)
                chkUZeroR2check.Enabled = (FirmVersion > 412)
                chkUZeroR5check.Enabled = (FirmVersion > 412)

                ' IsConnect False means the first connection or a reconnect. Factory and
                ' then user parameters are reloaded before the panels are enabled. UpdateParam is
                ' False here, so neither download handler exits early. Each one re-enables tmSync
                ' when it finishes.
                If Not IsConnect Then
                    'if GPM is Disconnect then Update factory parameter.
                    startup = False
                    mnuCommFactoryDownload_Click(sender, e)
                    mnuCommUserDownload_Click(sender, e)
                    startup = True

                End If
                ' The panels are enabled only after any reload above has finished.
                gpbMonitor.Enabled = True

                pnlAnalog.Enabled = True
                pnlDigital.Enabled = True
                btnSave.Enabled = True
                btnCopyF2U.Enabled = True

                stbpConnection.Text = My.Resources.lblConnect
                ' UpdateMonitor runs before the optional recording below, so RecordData writes
                ' this tick's readings.
                UpdateMonitor()
                ' The timer is stopped while the factory file is written and started again after
                ' it, which also restarts its countdown.
                tmSync.Stop()
                ' conec gates a single factory save: it is cleared after the file is written, so
                ' later ticks skip this block until it is set again.
                If IO.Directory.Exists(FolderName) And conec Then
                    SaveFile_Fac("")
                    conec = False
                ElseIf Not IO.Directory.Exists(FolderName) And conec Then
                    IO.Directory.CreateDirectory(FolderName)
                    SaveFile_Fac("")
                    conec = False
                End If
                tmSync.Start()

                ' Skip counts recorded ticks and wraps from 1799 to 0. Since 10, 60, 300, 600 and
                ' 1800 all divide 1800, the wrap keeps each cadence even: with index 1, lines are
                ' written at Skip 0, 10, 20 … 1790 and again at 0.
                If btnRecord.Checked Then
                    Select Case cmbRecordInterval.SelectedIndex
                        Case 0
                            RecordData()
                        Case 1
                            If Skip Mod 10 = 0 Then
                                RecordData()
                            End If
                        Case 2
                            If Skip Mod 60 = 0 Then
                                RecordData()
                            End If
                        Case 3
                            If Skip Mod 300 = 0 Then
                                RecordData()
                            End If
                        Case 4
                            If Skip Mod 600 = 0 Then
                                RecordData()
                            End If
                        Case 5
                            If Skip Mod 1800 = 0 Then
                                RecordData()
                            End If

                    End Select
                    If Skip = 1799 Then
                        Skip = 0
                    Else
                        Skip = Skip + 1
                    End If

                End If
                ' Marking the link as connected here means the next tick skips the parameter
                ' reload.
                IsConnect = True
                ' While connected the poll runs at SmpRate; while disconnected it falls back to
                ' 100 ms.
                tmSync.Interval = SmpRate

                ' These settings are reapplied on every connected tick, so they override any
                ' Enabled state set by the check-box handlers below, for example cmbUSync and
                ' cmbUQuadFreq.
                If GYcfg.PRODUCT = eUNIT.GYCB Then
                    chkUserAlarmPol.AutoCheck = False
                    cmbUSync.Enabled = False
                    cmbUQuadFreq.Enabled = False
                    cmbUDD_Coding.Enabled = False
                    txtUDD_Coding.Visible = True
                    cmbULogicPolarity.Enabled = False
                    txtULogicPolarity.Visible = True
                    lblULogicPolarity.Text = My.Resources.lblDirection
                    lblAttention1.Visible = False
                    lblAttention2.Visible = False
                    gpbAnalog1.Enabled = False
                    lblAnalog1.Enabled = False
                    lblMoniA1.Enabled = False
                    gpbAnalog2.Enabled = False
                    lblAnalog2.Enabled = False
                    lblMoniA2.Enabled = False


                Else
                    chkUserAlarmPol.AutoCheck = True
                    cmbUSync.Enabled = True
                    cmbUQuadFreq.Enabled = True
                    cmbUDD_Coding.Enabled = True
                    txtUDD_Coding.Visible = False
                    cmbULogicPolarity.Enabled = True
                    txtULogicPolarity.Visible = False
                    lblULogicPolarity.Text = My.Resources.lblPolarity
                    lblAttention1.Visible = True
                    lblAttention2.Visible = True
                    gpbAnalog1.Enabled = True
                    lblAnalog1.Enabled = True
                    lblMoniA1.Enabled = True
                    gpbAnalog2.Enabled = True
                    lblAnalog2.Enabled = True
                    lblMoniA2.Enabled = True

                End If
                ' This product only disables parity; nothing in this tick enables it again.
                If GYcfg.PRODUCT = eUNIT.GYRD2 Then
                    cmbUExaParity.Enabled = False
                End If
            Else
                ' IsConnect False makes the next good ping take the reload path.
                tmSync.Interval = 100
                IsConnect = False
                'if GPM is Disconnect then Update monitor.
                gpbMonitor.Enabled = False
                pnlAnalog.Enabled = False
                pnlDigital.Enabled = False
                btnSave.Enabled = False
                btnCopyF2U.Enabled = False
                stbpConnection.Text = My.Resources.lblDisconnect
            End If

        End If

        ' Runs on every tick, even during a download. With any zero-check box set, the resolution
        ' combo is locked to index 7 and shows "disable"; otherwise it is enabled and shows its
        ' selected item, which overrides chkOutDigital_CheckedChanged.
        If chkUZeroR1check.Checked Or chkUZeroR2check.Checked Or chkUZeroR5check.Checked Then
            cmbUResolution.Enabled = False
            cmbUResolution.Text = "disable"
            cmbUResolution.SelectedIndex = 7
        Else
            cmbUResolution.Enabled = True
            cmbUResolution.Text = cmbUResolution.SelectedItem

        End If

    End Sub

    ''' <summary>
    ''' Thin wrapper that reads one channel's sample through the shared GYcfg session.
    ''' </summary>
    Public Function GetGYSample(ByVal ch As Byte) As Long
        Return VELNELIO.LiSP.Common.Status.sample(GYcfg, ch)
    End Function

    ''' <summary>
    ''' Reads both analog outputs with their factory zero and full, and the digital output, then
    ''' turns them into the display strings that RecordData later writes.
    ''' </summary>
    Private Sub UpdateMonitor()

        Dim AnOut As Long()
        Dim AOFull As Long()
        Dim AOZero As Long()
        Dim DigOut As Long
        Dim Resolution As Byte
        Dim last_state As VELNELIO.LiSP.Common.SysErrorBit

        ' Resolution indexes this table, so it must be in 0 to 7.
        Dim DOAlertBand As Integer() = New Integer() {100, 50, 20, 10, 6, 5, 2, 1} 'ごとの表示仕様による掛け算。
        ' The user resolution index selects the DOAlertBand multiplier.
        Resolution = VELNELIO.LiSP.Common.User_Standard_DO_Config(GYcfg).Resolution

        ReDim AnOut(1)
        ReDim AOZero(1)
        ReDim AOFull(1)

        ' Channels 0 and 1 are read in the same order as lblAnalog1 and lblAnalog2.
        For i As Integer = 0 To 1
            AnOut(i) = VELNELIO.LiSP.Common.Status.AnalogOut(GYcfg, i)
            AOZero(i) = VELNELIO.LiSP.Common.FactoryConfig.aZero(GYcfg, i)
            AOFull(i) = VELNELIO.LiSP.Common.FactoryConfig.aFull(GYcfg, i)
        Next

        DigOut = VELNELIO.LiSP.Common.Status.DigitalOut(GYcfg)

        If IsNumeric(AnOut(0)) And chkOutAnalog.Checked = True Then
            ' Percent of span. Example: zero 1000, full 9000, output 5000 gives (4000 / 8000) *
            ' 100 = 50.000. If full is below zero, 100 minus the same ratio is shown: zero 9000,
            ' full 1000, output 3000 gives 100 - 75 = 25.000.
            If AOFull(0) > AOZero(0) Then
                lblAnalog1.Text = Format(((AnOut(0) - AOZero(0)) / (AOFull(0) - AOZero(0))) * 100, "0.000") '書式指定して文字列に変換
            Else
                lblAnalog1.Text = Format(100 - ((AnOut(0) - AOZero(0)) / (AOFull(0) - AOZero(0))) * 100, "0.000") '書式指定して文字列に変換
            End If
        End If

        If IsNumeric(AnOut(1)) And chkOutAnalog.Checked = True Then
            If AOFull(1) > AOZero(1) Then
                lblAnalog2.Text = Format(((AnOut(1) - AOZero(1)) / (AOFull(1) - AOZero(1))) * 100, "0.000") '書式指定して文字列に変換
            Else
                lblAnalog2.Text = Format(100 - ((AnOut(1) - AOZero(1)) / (AOFull(1) - AOZero(1))) * 100, "0.000") '書式指定して文字列に変換
            End If
        End If

        ' Each zero-check box sets its own divisor: 10000, 5000 or 2000. Otherwise the resolution
        ' multiplier is used: with Resolution 2 the multiplier is 20, so an output of 1234 shows
        ' 1234 * 20 / 1000 = 24.680.
        If IsNumeric(DigOut) And chkOutDigital.Checked = True Then
            If chkUZeroR1check.Checked Then
                lblDigital.Text = Format(DigOut / 10000.0, "0.0000") '書式指定して文字列に変換
            ElseIf chkUZeroR2check.Checked Then
                lblDigital.Text = Format(DigOut / 5000.0, "0.0000") '書式指定して文字列に変換
            ElseIf chkUZeroR5check.Checked Then
                lblDigital.Text = Format(DigOut / 2000.0, "0.0000") '書式指定して文字列に変換
            Else
                lblDigital.Text = Format(((DigOut * DOAlertBand(Resolution)) / 1000), "0.000") '書式指定して文字列に変換
            End If
        End If

        ' The error flags are read on every refresh; chkErrorMagnet then blocks the analog
        ' calibration buttons.
        last_state = VELNELIO.LiSP.Common.SysError2(GYcfg)
        chkErrorChecksum.Checked = last_state.ChecksumError
        chkWireFault.Checked = last_state.WireError
        chkErrorMagnet.Checked = last_state.MagnetError


    End Sub

    ''' <summary>
    ''' Writes one CSV line: the time without zero padding, for example 9:5:3, then both analog
    ''' texts and the digital text as last shown. sw must be an open writer whenever btnRecord is
    ''' checked.
    ''' </summary>
    Private Sub RecordData()
        Dim dateAndTime As Date
        dateAndTime = Now()
        sw.WriteLine(Hour(dateAndTime) & ":" & Minute(dateAndTime) & ":" & Second(dateAndTime) & "," & lblAnalog1.Text & "," & lblAnalog2.Text & "," & lblDigital.Text)

    End Sub
    ''' <summary>
    ''' On close, an open session is reset and then disposed; the Disposed handler below also runs
    ''' RESET and Dispose for this session.
    ''' </summary>
    Private Sub frmUserView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If GYcfg.IsOpen() Then
            GYcfg.RESET()
            GYcfg.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' A failing RESET is swallowed so that Dispose in Finally still runs.
    ''' </summary>
    Private Sub frmUserView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If GYcfg.IsOpen() Then
                GYcfg.RESET()

            End If
        Catch ex As Exception

        Finally
            'アプリケーション終了時、TCPクライアントを終了する。
            GYcfg.Dispose()

        End Try
    End Sub

#Region "Menu"
#Region "File"
    Private Sub mnuFileQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Exit the program.
        Me.Close()

    End Sub

#End Region

#Region "Communication"


    'User updatevalue to GPM --------------------------------------------------------------------------------

    'User updatevalue to GPM --------------------------------------------------------------------------------
    Private Sub mnuCommFactoryDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The flag guard makes a second call during a download return at once, so downloads never
        ' overlap.
        If UpdateParam = True Then Exit Sub

        'Disable the monitoring timer.
        tmSync.Enabled = False

        Dim ret As Boolean
        'Dwonload data to GPM.
        UpdateParam = True
        ' Finally clears UpdateParam even when the download throws; a thrown download leaves ret
        ' at False, so it is reported like a failed one.
        Try
            ret = FactoryDownload()

        Catch ex As Exception
        Finally
            UpdateParam = False

        End Try
        ' Either way the timer is re-enabled, so polling resumes after a failed download.
        If ret = False Then stbMain.Text = "Communication fault."

        'Start the monitoring timer.
        tmSync.Enabled = True

    End Sub

    Private Sub mnuCommUserDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The user download follows the same rule as the factory one: the flag is set and the
        ' timer held off until the transfer ends.
        If UpdateParam = True Then Exit Sub

        'Dwonload data to GPM.
        UpdateParam = True

        'Disable the monitoring timer.
        tmSync.Enabled = False

        Dim ret As Boolean

        Try
            ret = UserDownload()

        Catch ex As Exception
        Finally
            UpdateParam = False

        End Try

        If ret = False Then stbMain.Text = "Communication fault."

        'Start the monitoring timer.
        tmSync.Enabled = True

    End Sub

    Private Sub mnuCommAllDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Download all data to GPM.
        mnuCommUserDownload_Click(sender, e)

    End Sub

    Private Sub mnuCommReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GYcfg.RESET()

    End Sub

#End Region

#Region "View"

    ''' <summary>
    ''' Values 0, 1 and 2 map to MenuItem3, 4 and 5. frmUserView_Load uses the same mapping to
    ''' restore the check mark.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Only one language item is checked at a time. The choice is saved at once and only a
        ' message is shown; no control text is changed here.
        MenuItem3.Checked = True
        MenuItem4.Checked = False
        MenuItem5.Checked = False
        My.Settings.language = 0
        My.Settings.Save()
        MsgBox(My.Resources.msgLanguageChange)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        MenuItem3.Checked = False
        MenuItem4.Checked = True
        MenuItem5.Checked = False
        My.Settings.language = 1
        My.Settings.Save()
        MsgBox(My.Resources.msgLanguageChange)

    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        MenuItem3.Checked = False
        MenuItem4.Checked = False
        MenuItem5.Checked = True
        My.Settings.language = 2
        My.Settings.Save()
        MsgBox(My.Resources.msgLanguageChange)

    End Sub

#End Region

#Region "TEST (SaveData and Loaddata)"

    ''' <summary>
    ''' Runs SAVE(1) as many times as entered, then one LOAD. An empty or non-numeric entry makes
    ''' CInt throw, and a count below 1 skips every SAVE but still runs the LOAD.
    ''' </summary>
    Private Sub mnuTestSaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cnt As Integer = 1
        Dim j As Integer

        cnt = CInt(InputBox("Enter Try Count."))
        For j = 1 To cnt
            GYcfg.SAVE(1)
        Next
        GYcfg.LOAD()

    End Sub

    ''' <summary>
    ''' Runs LOAD as many times as entered; the input follows the same CInt rules as the save test.
    ''' </summary>
    Private Sub mnuTestLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cnt As Integer = 1
        Dim j As Integer

        cnt = CInt(InputBox("Enter Try Count."))
        For j = 1 To cnt
            GYcfg.LOAD()
        Next
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Copies the factory settings into the user controls with polling held off and UpdateParam
    ''' set, calls UserUpdate, then restores the flags and restarts the timer.
    ''' </summary>
    Private Sub btnCopyF2U_Click(sender As Object, e As EventArgs) Handles btnCopyF2U.Click
        startup = False
        tmSync.Enabled = False
        UpdateParam = True
        nudUZeroGY.Value = VELNELIO.LiSP.Common.FactoryConfig.ZeroGY(GYcfg)
        nudUFullGY.Value = VELNELIO.LiSP.Common.FactoryConfig.FullGY(GYcfg)
        ' The labels show the copied gauge limits as plain numbers.
        labZeroGY.Text = CStr(nudUZeroGY.Value)
        labFullGY.Text = CStr(nudUFullGY.Value)

        nudUaZero1.Value = VELNELIO.LiSP.Common.FactoryConfig.aZero(GYcfg, 0)
        nudUaZero2.Value = VELNELIO.LiSP.Common.FactoryConfig.aZero(GYcfg, 1)
        nudUaFull1.Value = VELNELIO.LiSP.Common.FactoryConfig.aFull(GYcfg, 0)
        nudUaFull2.Value = VELNELIO.LiSP.Common.FactoryConfig.aFull(GYcfg, 1)

        nudUZeroOUT.Value = VELNELIO.LiSP.Common.FactoryConfig.ZeroOut(GYcfg)
        nudUFullOUT.Value = VELNELIO.LiSP.Common.FactoryConfig.FullOut(GYcfg)

        Dim Config As VELNELIO.LiSP.Common.Std_DO_Config = VELNELIO.LiSP.Common.Factory_Standard_DO_Config(GYcfg)
        Dim General As VELNELIO.LiSP.Common.General_Reg = VELNELIO.LiSP.Common.Factory_General_Reg_Config(GYcfg)


        NoiseCancel.Checked = General.NC_Disable
        IgnoreAC.Checked = General.IgnoreAutoCal
        VelretiaCheck.Checked = General.VelretiaCheck
        Linearity.Checked = General.EnableLinearity
        cmbUDD_Coding.SelectedIndex = Config.DD_Code
        cmbULogicPolarity.SelectedIndex = Config.DD_Polarity
        cmbUResolution.SelectedIndex = Config.Resolution
        cmbUSync.SelectedIndex = Config.SSI_Sync
        ' Any non-zero InitAbsOut or Error_Bit value counts as checked.
        InitAbs.Checked = (Config.InitAbsOut <> &H0)
        ' Maps the factory quad frequency to a combo index: Quad_Freq 2 gives index 0 with LowFreq
        ' and index 4 without; Quad_Freq 0 gives 2 in both cases.
        If Config.Low_Freq = eLowFreq.LowFreq Then
            cmbUQuadFreq.SelectedIndex = (Config.Quad_Freq + 2) Mod 4
        Else
            cmbUQuadFreq.SelectedIndex = Config.Quad_Freq + 2
        End If

        chkUserAlarmPol.Checked = (Config.Alarm = eAlarmPolarity.Reverse)
        chkUZeroOnError.Checked = General.ZeroOnError

        ' All three zero-check boxes are cleared first, so at most one ends up set: L only gives
        ' R1, H only gives R2, both give R5, neither gives none.
        If FirmVersion > 412 Then
            chkUZeroR1check.Checked = False
            chkUZeroR2check.Checked = False
            chkUZeroR5check.Checked = False
            If General.ZerocheckH = False And General.ZerocheckL = True Then
                chkUZeroR1check.Checked = True
            ElseIf General.ZerocheckH = True And General.ZerocheckL = False Then
                chkUZeroR2check.Checked = True
            ElseIf General.ZerocheckH = True And General.ZerocheckL = True Then
                chkUZeroR5check.Checked = True
            ElseIf General.ZerocheckH = False And General.ZerocheckL = False Then
                chkUZeroR1check.Checked = False
                chkUZeroR2check.Checked = False
                chkUZeroR5check.Checked = False
            End If

            chkIc_mcb.Checked = General.IC_MCB_chk

        End If

        If FirmVersion > 414 Then
            chkUMaxError.Checked = General.MaxError
            cmbUExaParity.SelectedIndex = Config.Exa_Parity
            chkUErrorBit.Checked = (Config.Error_Bit) <> &H0
            TipMask_Disable.Checked = General.TipMask

        End If


        ' UserUpdate runs while UpdateParam is still True and the timer is still off.
        UserUpdate()

        UpdateParam = False
        tmSync.Enabled = True
        startup = True
    End Sub
    ''' <summary>
    ''' Enables or disables the digital readout and its settings to match the check box; the next
    ''' connected tick may change cmbUResolution again.
    ''' </summary>
    Private Sub chkOutDigital_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutDigital.CheckedChanged
        lblDigital.Enabled = chkOutDigital.Checked
        lblMoniU1.Enabled = chkOutDigital.Checked
        nudUZeroOUT.Enabled = chkOutDigital.Checked
        nudUFullOUT.Enabled = chkOutDigital.Checked
        cmbUResolution.Enabled = chkOutDigital.Checked
        cmbUDD_Coding.Enabled = chkOutDigital.Checked
        cmbULogicPolarity.Enabled = chkOutDigital.Checked
        btnUDZ.Enabled = chkOutDigital.Checked
        btnUDF.Enabled = chkOutDigital.Checked


    End Sub


    ''' <summary>
    ''' Enables or disables both analog readouts and their zero and full inputs and buttons
    ''' together.
    ''' </summary>
    Private Sub chkOutAnalog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutAnalog.CheckedChanged
        lblAnalog1.Enabled = chkOutAnalog.Checked
        lblAnalog2.Enabled = chkOutAnalog.Checked
        lblMoniA1.Enabled = chkOutAnalog.Checked
        lblMoniA2.Enabled = chkOutAnalog.Checked

        nudUaZero1.Enabled = chkOutAnalog.Checked
        nudUaZero2.Enabled = chkOutAnalog.Checked
        nudUaFull1.Enabled = chkOutAnalog.Checked
        nudUaFull2.Enabled = chkOutAnalog.Checked
        btnUAZ1.Enabled = chkOutAnalog.Checked
        btnUAF1.Enabled = chkOutAnalog.Checked
        btnUAZ2.Enabled = chkOutAnalog.Checked
        btnUAF2.Enabled = chkOutAnalog.Checked

    End Sub

    ''' <summary>
    ''' The sync combo is enabled only when both SSI and digital output are checked.
    ''' </summary>
    Private Sub chkSSI_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSSI_Enable.CheckedChanged
        cmbUSync.Enabled = chkSSI_Enable.Checked And chkOutDigital.Checked

    End Sub

    Private Sub chkQuad_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQuad_Enable.CheckedChanged
        cmbUQuadFreq.Enabled = chkQuad_Enable.Checked And chkOutDigital.Checked

    End Sub

    ''' <summary>
    ''' Refused while a magnet error is shown. The new line maps the current sample, shifted by
    ''' nudZeroOffset1 in output units, to factory zero DCZ. NFG, the gauge value where the current
    ''' user line reached factory full DCF, stays mapped to DCF. aZero and aFull are then that line
    ''' evaluated at AOZ and AOF. User FullOut must differ from ZeroOut, and NFG from PAnOut, or the
    ''' Decimal division throws: a message tells it and polling resumes. Example: AOZ 0, AOF 10000, DCZ 0, DCF 10000, NAZ 0, NAF 10000,
    ''' offset 0, sample 500. NFG = 10000, aZero = 10000/9500 * -500 = -526, and aFull stays 10000.
    ''' </summary>
    Private Sub btnUAZ1_Click(sender As Object, e As EventArgs) Handles btnUAZ1.Click
        If chkErrorMagnet.Checked Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        tmSync.Enabled = False
        UpdateParam = True
        Try
            Dim AOZ As Decimal, AOF As Decimal, NAZ As Decimal, NAF As Decimal, DCZ As Decimal, DCF As Decimal

            AOZ = VELNELIO.LiSP.Common.UserConfig.ZeroGY(GYcfg)
            AOF = VELNELIO.LiSP.Common.UserConfig.FullGY(GYcfg)

            DCZ = VELNELIO.LiSP.Common.FactoryConfig.aZero(GYcfg, 0)
            DCF = VELNELIO.LiSP.Common.FactoryConfig.aFull(GYcfg, 0)
            NAZ = VELNELIO.LiSP.Common.UserConfig.aZero(GYcfg, 0)
            NAF = VELNELIO.LiSP.Common.UserConfig.aFull(GYcfg, 0)

            Dim Denom As Decimal = (VELNELIO.LiSP.Common.UserConfig.FullOut(GYcfg) - VELNELIO.LiSP.Common.UserConfig.ZeroOut(GYcfg))

            ' The offset is turned into gauge units: offset 0.5, FullOut - ZeroOut 10000 and AOF -
            ' AOZ 10000 add 0.5 * 1000 / 10000 * 10000 = 500 to the sample.
            Dim PAnOut As Decimal = VELNELIO.LiSP.Common.Status.sample(GYcfg, 0) + ((nudZeroOffset1.Value * 1000 / Denom) * (AOF - AOZ))

            'NFG(New User Full Gage):aFull

            Dim NFG As Decimal = ((DCF - NAZ) / (NAF - NAZ)) * (AOF - AOZ) + AOZ

            'NZG(New User Zero Gage):aZero
            Dim NZG As Decimal = ((DCF - DCZ) / (NFG - PAnOut)) * (AOZ - PAnOut) + DCZ

            Dim newNAF As Decimal = ((DCF - DCZ) / (NFG - PAnOut)) * (AOF - PAnOut) + DCZ

            ' A result outside a control's Minimum and Maximum throws; the Catch shows the message
            ' and no value is written to the unit.
            nudUaZero1.Value = NZG
            nudUaFull1.Value = newNAF

            ' The device gets the control values rounded to Int32, so the stored numbers match
            ' what the controls show.
            VELNELIO.LiSP.Common.UserConfig.aZero(GYcfg, 0) = Convert.ToInt32(nudUaZero1.Value)
            VELNELIO.LiSP.Common.UserConfig.aFull(GYcfg, 0) = Convert.ToInt32(nudUaFull1.Value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The flag and timer are restored after the Catch, so polling resumes after a failure too.
        UpdateParam = False
        tmSync.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirror of btnUAZ1 for full: NFG is where the current user line meets factory zero DCZ, and
    ''' the new line runs through (NFG, DCZ) and (PAnOut, DCF). Example: AOZ 0, AOF 10000, DCZ 0,
    ''' DCF 10000, NAZ 0, NAF 10000, offset 0, sample 9500 gives NFG 0, aZero 0 and aFull 10000 *
    ''' 10000 / 9500, written as 10526.
    ''' </summary>
    Private Sub btnUAF1_Click(sender As Object, e As EventArgs) Handles btnUAF1.Click
        If chkErrorMagnet.Checked Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        tmSync.Enabled = False
        UpdateParam = True
        Try
            Dim AOZ As Decimal, AOF As Decimal, NAZ As Decimal, NAF As Decimal, DCZ As Decimal, DCF As Decimal

            AOZ = VELNELIO.LiSP.Common.UserConfig.ZeroGY(GYcfg)
            AOF = VELNELIO.LiSP.Common.UserConfig.FullGY(GYcfg)
            DCZ = VELNELIO.LiSP.Common.FactoryConfig.aZero(GYcfg, 0)
            DCF = VELNELIO.LiSP.Common.FactoryConfig.aFull(GYcfg, 0)
            NAZ = VELNELIO.LiSP.Common.UserConfig.aZero(GYcfg, 0)
            NAF = VELNELIO.LiSP.Common.UserConfig.aFull(GYcfg, 0)

            Dim Denom As Decimal = (VELNELIO.LiSP.Common.UserConfig.FullOut(GYcfg) - VELNELIO.LiSP.Common.UserConfig.ZeroOut(GYcfg))
            ' Uses nudFullOffset1 in the same way the zero button uses nudZeroOffset1; a zero
            ' Denom, or PAnOut equal to NFG, throws in the Decimal division and is reported by the
            ' Catch.
            Dim PAnOut As Decimal = VELNELIO.LiSP.Common.Status.sample(GYcfg, 0) + ((nudFullOffset1.Value * 1000 / Denom) * (AOF - AOZ))

            Dim NFG As Decimal = ((DCZ - NAZ) / (NAF - NAZ)) * (AOF - AOZ) + AOZ

            Dim NZG As Decimal = ((DCF - DCZ) / (PAnOut - NFG)) * (AOZ - NFG) + DCZ
            Dim newNAF As Decimal = ((DCF - DCZ) / (PAnOut - NFG)) * (AOF - NFG) + DCZ

            nudUaZero1.Value = NZG
            nudUaFull1.Value = newNAF

            VELNELIO.LiSP.Common.UserConfig.aZero(GYcfg, 0) = Convert.ToInt32(nudUaZero1.Value)
            VELNELIO.LiSP.Common.UserConfig.aFull(GYcfg, 0) = Convert.ToInt32(nudUaFull1.Value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateParam = False
        tmSync.Enabled = True
    End Sub


End Class
