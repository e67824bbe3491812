' Menu handlers of the main form that push the form's settings into GYcfg, read them back, and
' build a printable order report. Each update handler saves the form to a temp file and writes the
' controls into GYcfg through FactoryUpdate or UserUpdate. It then runs the matching download to
' refill the controls, saves that to a second temp file, reloads the first and compares the two
' before calling GYcfg.SAVE. While the shared UpdateParam flag is set, every update and download
' handler returns at once, and each download clears it in a Finally block. The tmSync timer is off
' during an update and is turned back on at both exits after the write attempt. The report handler
' runs both updates first, then fills three tables of dtSet with one row each for a Crystal
' report.
Imports System.Threading
Imports VELNELIO.LiSP
Imports VELNELIO.LiSP.Common

Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the order report from the form's current state. Nothing is written or printed unless
    ''' a connection is shown and the user confirms. Choosing Cancel reaches the abort message
    ''' further down.
    ''' </summary>
    Private Sub mnuReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReport.Click
        Dim g1 As DataRow
        Dim g2 As DataRow
        Dim gm As DataRow
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Dim MDT As DataTable

        If Me.chkHasConnection.Checked Then

            If MsgBox("現在の設定を保存してもいいですか？", MsgBoxStyle.OkCancel, "Confirimation") = MsgBoxResult.Ok Then

                Dim frmOrderApp As New OrderApp

                Dim CR1 As New CrystalReport1
                Dim CR2 As New CrystalReportS1

                dt1 = dtSet.Tables("DataTableF")
                dt2 = dtSet.Tables("DataTableU")
                MDT = dtSet.Tables("Model")

                Me.Cursor = Cursors.WaitCursor

                ' Both updates run before the rows are built, so the device settings are written
                ' even if the report later fails. Each update reports its own success or failure
                ' in the status bar or a message box.
                mnuCommFactoryUpdate_Click(sender, e)
                mnuCommUserUpdate_Click(sender, e)

                ' Emptying all three tables first means the report always sees exactly one row per
                ' table, built from the current controls.
                dt1.Clear()
                dt2.Clear()
                MDT.Clear()

                g1 = dt1.NewRow()

                g1("シリアル番号") = txtSerialNo.Text
                g1("コード") = cmbDD_Coding.Text

                ' The three zero-check boxes take priority in the order R1, R2, R5, and the
                ' resolution combo is used only when none is checked. For example, with R2 and R5
                ' both checked, the column gets "0.0002".
                If chkZeroR1check.Checked = True Then
                    g1("分解能") = "0.0001"
                ElseIf chkZeroR2check.Checked = True Then
                    g1("分解能") = "0.0002"
                ElseIf chkZeroR5check.Checked = True Then
                    g1("分解能") = "0.0005"
                Else
                    g1("分解能") = cmbResolution.Text
                End If


                g1("出力論理") = cmbLogicPolarity.Text
                g1("マスク幅") = nudStartMASK.Value
                g1("移動平均回数1CH") = cmbAnalogAVG1.Text
                g1("移動平均回数2CH") = cmbAnalogAVG2.Text
                If Me.chkQuadEncoder.Checked = True Then
                    g1("インクリパルス周波数") = cmbQuadFreq.Text
                Else
                    g1("インクリパルス周波数") = ""
                End If
                If Me.chkSSI.Checked = True Then
                    g1("SSI出力") = "追加(5A or 5S)"
                    g1("SSI設定") = cmbSync.Text
                    g1("SSIビット") = cmbUssibit.Text
                Else
                    g1("SSI出力") = "SSIなし"
                    g1("SSI設定") = ""
                    g1("SSIビット") = ""
                End If

                ' The auto-calibration mark is written only when both the factory and the user
                ' ignore boxes are clear. Otherwise the column is left unset in the new row.
                If Not Me.chkIgnoreAC.Checked And Not Me.chkUIgnoreAC.Checked Then
                    g1("オートキャリブ設定") = "✓"
                End If
                g1("ZERO") = nudZeroGY.Value
                g1("FULL") = nudFullGY.Value

                g1("アナログ1CH") = cmbFunction1.Text
                g1("アナログ2CH") = cmbFunction2.Text

                ' Only indices 0 and 1 of cmbDD_Func fill the digital column, copying the matching
                ' analog function text. Any other index leaves it unset.
                If cmbDD_Func.SelectedIndex = 0 Then
                    g1("デジタル") = cmbFunction1.Text
                ElseIf cmbDD_Func.SelectedIndex = 1 Then
                    g1("デジタル") = cmbFunction2.Text
                End If

                g1("出力方向") = txtLogicPolarity.Text

                If Me.chkQuadEncoder.Checked = True Then
                    g1("インクリ出力") = "追加(052)"

                    ' chkInitAbsOut is a Boolean, so one of these two branches always runs.
                    If Me.chkInitAbsOut.Checked = True Then
                        g1("起動時インクリ出力") = "なし(標準)"
                    ElseIf Me.chkInitAbsOut.Checked = False Then
                        g1("起動時インクリ出力") = "あり【特殊】型式なし"
                    End If
                Else
                    g1("インクリ出力") = "インクリなし"
                    g1("起動時インクリ出力") = ""
                End If

                If Me.chkToggleAlarm.Checked = True Then
                    g1("トグル警報") = "設定あり(KY1)"
                Else
                    g1("トグル警報") = "なし"
                End If

                dt1.Rows.Add(g1)

                g2 = dt2.NewRow()

                g2("コードU") = cmbUDD_Coding.Text

                ' Uses the same priority as the factory row, but with the user-side checkboxes and
                ' resolution combo.
                If chkUZeroR1check.Checked = True Then
                    g2("分解能U") = "0.0001"
                ElseIf chkUZeroR2check.Checked = True Then
                    g2("分解能U") = "0.0002"
                ElseIf chkUZeroR5check.Checked = True Then
                    g2("分解能U") = "0.0005"
                Else
                    g2("分解能U") = cmbUResolution.Text
                End If
                g2("出力論理U") = cmbULogicPolarity.Text
                g2("周波数") = cmbUSampling.Text
                g2("出力方向U") = txtULogicPolarity.Text

                dt2.Rows.Add(g2)

                gm = MDT.NewRow()

                ' Unlike the factory row, this looks only at the factory ignore box, so a checked
                ' user ignore box still gives "C" here.
                If Me.chkIgnoreAC.Checked = False Then
                    gm("オートキャリブ") = "C"

                End If

                '********************************************************************************************************'
                If Me.chkToggleAlarm.Checked = True Then
                    gm("インクリ有無") = "1"
                    gm("インクリ周波数") = "K"
                    gm("SSI出力") = "Y"
                    gm("SSI種類") = "1"


                Else

                    ' SSI wins over the quad encoder for the two SSI columns. When neither is
                    ' checked, both columns stay unset.
                    If Me.chkSSI.Checked = True Then
                        gm("SSI出力") = "5"
                        If cmbSync.SelectedIndex = 1 Then
                            gm("SSI種類") = "S"
                        Else
                            gm("SSI種類") = "A"
                        End If
                    ElseIf Me.chkQuadEncoder.Checked = True Then
                        gm("SSI出力") = "0"
                        gm("SSI種類") = "0"

                    End If

                    ' The presence column is "2" with a quad encoder, "0" with SSI alone, and "1"
                    ' with neither.
                    If Me.chkQuadEncoder.Checked = True Then
                        gm("インクリ有無") = "2"

                        ' The frequency code counts down as the index rises: index i gives 8 − i,
                        ' so index 3 gives "5". An index outside 0–7, such as −1 with nothing
                        ' selected, leaves the column unset.
                        Select Case Me.cmbQuadFreq.SelectedIndex

                            Case Is = 0

                                gm("インクリ周波数") = "8"

                            Case Is = 1

                                gm("インクリ周波数") = "7"

                            Case Is = 2

                                gm("インクリ周波数") = "6"

                            Case Is = 3

                                gm("インクリ周波数") = "5"

                            Case Is = 4

                                gm("インクリ周波数") = "4"

                            Case Is = 5

                                gm("インクリ周波数") = "3"

                            Case Is = 6

                                gm("インクリ周波数") = "2"

                            Case Is = 7

                                gm("インクリ周波数") = "1"

                        End Select

                    Else

                        If chkSSI.Checked = True Then
                            gm("インクリ有無") = "0"
                        Else
                            gm("インクリ有無") = "1"

                        End If


                    End If

                End If

                '********************************************************************************************************'
                Select Case cmbResolution.SelectedIndex

                    ' Indices 2 and 4 map to an empty code, and indices outside 0–7 leave the
                    ' column unset. For example, index 5 gives "5" and index 6 gives "7".
                    Case Is = 0

                        gm("分解能M") = "2"

                    Case Is = 1

                        gm("分解能M") = "3"

                    Case Is = 2

                        gm("分解能M") = ""

                    Case Is = 3

                        gm("分解能M") = "4"

                    Case Is = 4

                        gm("分解能M") = ""

                    Case Is = 5

                        gm("分解能M") = "5"

                    Case Is = 6

                        gm("分解能M") = "7"

                    Case Is = 7

                        gm("分解能M") = "8"

                End Select

                MDT.Rows.Add(gm)
                '*********************************************************************************************************'

                Try

                    ' The GYDCS1 uses the CrystalReportS1 layout. Every other product uses
                    ' CrystalReport1.
                    If GYcfg.PRODUCT = ProductType.GYDCS1 Then

                        ' The whole dtSet is bound, so the report reads all three tables filled
                        ' above.
                        CR2.SetDataSource(dtSet)

                        frmOrderApp.CrystalReportViewer1.ReportSource = CR2

                    Else

                        CR1.SetDataSource(dtSet)

                        frmOrderApp.CrystalReportViewer1.ReportSource = CR1

                    End If
                    frmOrderApp.CrystalReportViewer1.Refresh()

                Catch ex As Exception

                    ' A failure here only shows a message. The viewer dialog below still opens,
                    ' with whatever source it had.
                    MsgBox("印刷データ取得失敗")

                End Try

                Me.Cursor = Cursors.Default

                ' ShowDialog blocks until the viewer is closed, so Dispose runs only after the
                ' user is done with the report.
                frmOrderApp.ShowDialog()
                frmOrderApp.Dispose()
            Else

                MsgBox("レポート発行を中止しました")

            End If

        Else

            MsgBox("GPMが繋がっていません")

        End If


    End Sub
    ''' <summary>
    ''' Writes the factory parameters, then reads them back to check them. If UpdateParam is already
    ''' set, it returns before any temp file is written.
    ''' </summary>
    Private Sub mnuCommFactoryUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tempPath As String
        Dim D As Boolean
        tempPath = Environ("TEMP") & "\"
        If UpdateParam Then Exit Sub
        SaveFile(tempPath & "LastSendFile.gy")
        D = False
        ' The sync timer is held off while parameters move, and it is turned back on at both exits
        ' that follow.
        tmSync.Enabled = False
        Try
            ' Any exception from the write is swallowed and leaves D False, so it is handled the
            ' same way as a False return.
            D = FactoryUpdate()
        Catch
            'nothing
        Finally
        End Try
        If D = False Then
            stbMain.Text = "Communication Fault."
            tmSync.Enabled = True
            Exit Sub
        End If
        ' The download refills the controls and clears UpdateParam in its Finally block.
        mnuCommFactoryDownload_Click(sender, e)
        SaveFile(tempPath & "LastReceiveFile.gy")
        ' After the read-back state has been saved, the file that was sent is loaded back into the
        ' form, and then the two files are compared. FileDiff returning True is taken as success
        ' and leads to the save into slot 1.
        LoadFile(tempPath & "LastSendFile.gy")
        If FileDiff(tempPath & "LastSendFile.gy", tempPath & "LastReceiveFile.gy") Then
            GYcfg.SAVE(1)
            System.Threading.Thread.Sleep(100)
            If GUI Then stbMain.Text = msgCommComplete.Text
        Else
            If GUI Then stbMain.Text = msgCommError.Text
        End If
        ' The date suffix is zero-padded (yyyyMMdd), so no two days give the same name.
        If GUI And AutoSave Then SaveFile(SavePath & "\" & txtSerialNo.Text & "_" & Now.ToString("yyyyMMdd") & ".gy")
        tmSync.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads the factory parameters into the controls. Exceptions are swallowed, and UpdateParam is
    ''' always cleared, even when the call fails.
    ''' </summary>
    Private Sub mnuCommFactoryDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim D As Boolean
        If UpdateParam Then Exit Sub

        Try
            D = FactoryDownload()

        Catch
            'nothing
        Finally
            UpdateParam = False
        End Try
        If D = False Then stbMain.Text = "Communication Fault."

    End Sub
    ''' <summary>
    ''' Same write, read-back and compare sequence as the factory update, but for user parameters.
    ''' On a mismatch it shows a message box instead of status text, and it does no auto-save.
    ''' </summary>
    Private Sub mnuCommUserUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tempPath As String
        Dim D As Boolean = False
        If UpdateParam Then Exit Sub
        tempPath = Environ("TEMP") & "\"
        SaveFile(tempPath & "LastSendFile.gy")
        tmSync.Enabled = False
        Try
            D = UserUpdate()

        Catch
            'nothing
        Finally

        End Try
        If D = False Then
            stbMain.Text = "Communication Fault."
            tmSync.Enabled = True
            Exit Sub
        End If
        mnuCommUserDownload_Click(sender, e)
        SaveFile(tempPath & "LastReceiveFile.gy")
        LoadFile(tempPath & "LastSendFile.gy")
        If FileDiff(tempPath & "LastSendFile.gy", tempPath & "LastReceiveFile.gy") Then
            ' Slot 0 holds the user parameters, and slot 1 holds the factory parameters used in
            ' the factory update.
            GYcfg.SAVE(0) ' User Parameter
            System.Threading.Thread.Sleep(100)
            ' ZeroMoni runs only after a matching read-back, and after the short pause that
            ' follows the save.
            ZeroMoni()
            If GUI Then stbMain.Text = msgCommComplete.Text
        Else
            If GUI Then MsgBox("更新失敗")


        End If
        tmSync.Enabled = True
    End Sub
    Private Sub mnuCommUserDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim D As Boolean
        If UpdateParam Then Exit Sub

        Try
            D = UserDownload()

        Catch
            'nothing
        Finally
            UpdateParam = False
        End Try
        If D = False Then
            stbMain.Text = "Communication fault."
        End If

    End Sub
    ''' <summary>
    ''' Factory runs before user. The second update still runs if the first fails, because each one
    ''' handles its own failure.
    ''' </summary>
    Private Sub mnuCommAllUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCommAllUpdate.Click
        mnuCommFactoryUpdate_Click(sender, e)
        mnuCommUserUpdate_Click(sender, e)
        lispver()
    End Sub
    Private Sub mnuCommAllDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCommAllDownload.Click
        mnuCommFactoryDownload_Click(sender, e)
        mnuCommUserDownload_Click(sender, e)
    End Sub
    Private Sub mnuCommReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCommReset.Click
        GYcfg.RESET()
    End Sub
    Private Sub mnuSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetting.Click
        Dim S As New frmSetting
        S.ShowDialog()
    End Sub
    ''' <summary>
    ''' Without a checksum error, the loop makes eleven full passes, with Count going from 0 up to
    ''' 11. A checked chkErrorChecksum stops it after the current pass.
    ''' </summary>
    Private Sub mnuTestCommTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestCommTest.Click
        Dim Count As Integer
        Do
            mnuCommFactoryUpdate_Click(sender, e)
            mnuCommUserUpdate_Click(sender, e)
            GYcfg.LOAD()
            ' Pending window messages are handled between passes, so the form repaints and a click
            ' on the checksum box can take effect.
            Application.DoEvents()
            If chkErrorChecksum.Checked Then Exit Do
            Count += 1
        Loop While (Count <= 10)
    End Sub
    Private Sub mnuTestSaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestSaveData.Click
        Dim Try_Count As Integer

        Try_Count = 1
        If Not Integer.TryParse(InputBox("Enter Try Count."), Try_Count) Then Exit Sub
        ' Cancel or a non-number does nothing. A count of 0 or less skips the saves, and one LOAD
        ' still follows.
        For Count As Integer = 1 To Try_Count
            GYcfg.SAVE(1)
        Next
        GYcfg.LOAD()
    End Sub
    Private Sub mnuTestLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestLoadData.Click
        Dim Try_Count As Integer

        Try_Count = 1
        ' As in the save test, a failed parse exits at once, and a count of 0 or less performs no
        ' load.
        If Not Integer.TryParse(InputBox("Enter Try Count."), Try_Count) Then Exit Sub
        For Count As Integer = 1 To Try_Count
            GYcfg.LOAD()
        Next
    End Sub

    ''' <summary>
    ''' Copies the controls into GYcfg through the FactoryConfig accessors and register structures.
    ''' It returns False only when no connection is shown, and True otherwise. Values in the GUI
    ''' blocks are written only when GUI is set. The calibration, pitch and general register values
    ''' are written in either case.
    ''' </summary>
    Private Function FactoryUpdate() As Boolean
        Dim genReg As General_Reg
        Dim outSpecVal As Str_OutSpec
        Dim DDF As Std_DO_Config
        If Me.chkHasConnection.Checked = False Then
            If GUI Then MsgBox(msgSlaveNotFound.Text)

            Return False
        End If

        If GUI Then
            FactoryConfig.SerialNo(GYcfg) = txtSerialNo.Text
            FactoryConfig.MagnetNum(GYcfg) = cmbMagnet.SelectedIndex + 1
            FactoryConfig.OutputFunction(GYcfg, 0) = cmbFunction1.SelectedIndex
            FactoryConfig.OutputFunction(GYcfg, 1) = cmbFunction2.SelectedIndex

            ' The stored sampling value is offset by −2 from the combo index, so index 0 stores
            ' −2. FactoryDownload adds the 2 back.
            FactoryConfig.Sampling(GYcfg) = cmbSamplingRate.SelectedIndex - 2
            ' The mask is stored doubled. The download halves it with integer division, so an odd
            ' stored value such as 7 comes back as 3.
            FactoryConfig.Mask(GYcfg) = nudStartMASK.Value * 2

        End If
        FactoryConfig.ZeroGY(GYcfg) = nudZeroGY.Value
        FactoryConfig.FullGY(GYcfg) = nudFullGY.Value


        FactoryConfig.Pitch(GYcfg) = CInt(uPitch)
        FactoryConfig.addPitch(GYcfg) = CInt(uaddPitch)
        FactoryConfig.addsto(GYcfg) = CInt(uaddsto)

        '****************************'
        genReg.NC_Disable = chkNoiseCancel.Checked = False
        genReg.ZeroOnError = chkZeroOnError.Checked
        genReg.AlarmPolarity = chkFactoryAlarmPol.Checked
        genReg.IgnoreAutoCal = chkIgnoreAC.Checked
        genReg.EnableLinearity = chkEnableLinearity.Checked
        genReg.VelretiaCheck = chkVelretiaCheck.Checked
        'added 2019/08/02
        genReg.IC_MCB_chk = IC_MCB.Checked
        'end added 2019/08/02
        genReg.MaxError = chkMaxError.Checked


        genReg.TipMask = chkFTipMask.Checked

        ' Encodes the zero-check choice into two bits, in the same priority order as the report:
        ' R1 gives H=0 L=1, R2 gives H=1 L=0, R5 gives both set, and none gives both clear.
        ' FactoryDownload decodes the same four patterns.
        If chkZeroR1check.Checked = True Then
            genReg.ZerocheckH = False
            genReg.ZerocheckL = True
        ElseIf chkZeroR2check.Checked = True Then
            genReg.ZerocheckH = True
            genReg.ZerocheckL = False
        ElseIf chkZeroR5check.Checked = True Then
            genReg.ZerocheckH = True
            genReg.ZerocheckL = True
        Else
            genReg.ZerocheckH = False
            genReg.ZerocheckL = False
        End If

        Factory_General_Reg_Config(GYcfg) = genReg
        If GUI Then
            outSpecVal.Analog = chkOutAnalog.Checked
            outSpecVal.Digital = chkOutDigital.Checked
            outSpecVal.UART = chkOutUART.Checked
            OutSpec(GYcfg) = outSpecVal
        End If
        If GUI Then
            FactoryConfig.AnalogAVG(GYcfg, 0) = cmbAnalogAVG1.SelectedIndex
            FactoryConfig.AnalogAVG(GYcfg, 1) = cmbAnalogAVG2.SelectedIndex
        End If
        FactoryConfig.aZero(GYcfg, 0) = nudaZero1.Value
        FactoryConfig.aZero(GYcfg, 1) = nudaZero2.Value
        FactoryConfig.aFull(GYcfg, 0) = nudaGain1.Value
        FactoryConfig.aFull(GYcfg, 1) = nudaGain2.Value
        FactoryConfig.Velocity(GYcfg, 0) = nudVel1.Value
        FactoryConfig.Velocity(GYcfg, 1) = nudVel2.Value
        If GUI Then
            FactoryConfig.ZeroOut(GYcfg) = nudZeroOut.Value
            FactoryConfig.FullOut(GYcfg) = nudFullOut.Value
            With DDF
                .DD_Code = cmbDD_Coding.SelectedIndex
                .ENC_Enable = IIf(chkQuadEncoder.Checked, 1, 0)
                .SSI_Enable = IIf(chkSSI.Checked, 1, 0)
                .DD_Polarity = IIf(cmbLogicPolarity.SelectedIndex = 1, 1, 0)
                .SSI_Sync = IIf(cmbSync.SelectedIndex = 1, 1, 0)
                ' The eight frequency entries are split into a two-bit code and a low-frequency
                ' flag. For example, index 6 gives Quad_Freq 2 with Low_Freq 0, and index 1 gives
                ' Quad_Freq 1 with Low_Freq 1.
                .Quad_Freq = cmbQuadFreq.SelectedIndex Mod 4
                .Low_Freq = IIf(cmbQuadFreq.SelectedIndex < 4, 1, 0)
                .DD_Func = cmbDD_Func.SelectedIndex
                .Resolution = cmbResolution.SelectedIndex
                .Exa_Parity = cmbExaParity.SelectedIndex
                .Alarm = IIf(chkFactoryAlarmPol.Checked, 1, 0)
                .ToggleAlarm = IIf(chkToggleAlarm.Checked, 1, 0)
                .InitAbsOut = IIf(chkInitAbsOut.Checked, 1, 0)
                ' Mod 4 keeps the stored selection in the range 0–3.
                .SSIBitSel = cmbssibit.SelectedIndex Mod 4
            End With
            ' This is set outside the With block, but it goes into the same structure before the
            ' structure is stored on the next line.
            DDF.Error_Bit = IIf(chkErrorBit.Checked, 1, 0)

            Factory_Standard_DO_Config(GYcfg) = DDF
        End If
        Return True
    End Function
    '*　仕様：工場用parameter更新
    Private Function FactoryDownload() As Boolean
        Dim genReg As General_Reg
        Dim outSpecVal As Str_OutSpec
        Dim DDF As Std_DO_Config

        If Me.chkHasConnection.Checked = False Then
            If GUI Then MsgBox(msgSlaveNotFound.Text)

            Return False
        End If
        ' Unlike the update, this fills every control whether or not GUI is set. Each value undoes
        ' the offsets used when writing: MagnetNum − 1, Mask \ 2, and Sampling + 2.
        txtSerialNo.Text = FactoryConfig.SerialNo(GYcfg)
        cmbMagnet.SelectedIndex = FactoryConfig.MagnetNum(GYcfg) - 1
        cmbFunction1.SelectedIndex = FactoryConfig.OutputFunction(GYcfg, 0)
        cmbFunction2.SelectedIndex = FactoryConfig.OutputFunction(GYcfg, 1)
        nudStartMASK.Value = FactoryConfig.Mask(GYcfg) \ 2

        nudZeroGY.Value = FactoryConfig.ZeroGY(GYcfg)
        nudFullGY.Value = FactoryConfig.FullGY(GYcfg)

        uPitch = FactoryConfig.Pitch(GYcfg)
        uaddPitch = FactoryConfig.addPitch(GYcfg)
        uaddsto = FactoryConfig.addsto(GYcfg)
        '**************************'

        cmbSamplingRate.SelectedIndex = FactoryConfig.Sampling(GYcfg) + 2

        genReg = Factory_General_Reg_Config(GYcfg)
        ' The stored flag means disabled, so it is negated back to the checkbox meaning.
        chkNoiseCancel.Checked = Not genReg.NC_Disable
        chkZeroOnError.Checked = genReg.ZeroOnError
        chkFactoryAlarmPol.Checked = genReg.AlarmPolarity
        chkIgnoreAC.Checked = genReg.IgnoreAutoCal
        chkEnableLinearity.Checked = genReg.EnableLinearity
        chkVelretiaCheck.Checked = genReg.VelretiaCheck
        'added 2019/05/28
        ' All three are cleared first, so at most one ends up checked.
        chkZeroR1check.Checked = False
        chkZeroR2check.Checked = False
        chkZeroR5check.Checked = False
        If genReg.ZerocheckH = False And genReg.ZerocheckL = True Then
            chkZeroR1check.Checked = True
        ElseIf genReg.ZerocheckH = True And genReg.ZerocheckL = False Then
            chkZeroR2check.Checked = True
        ElseIf genReg.ZerocheckH = True And genReg.ZerocheckL = True Then
            chkZeroR5check.Checked = True
        ElseIf genReg.ZerocheckH = False And genReg.ZerocheckL = False Then
            chkZeroR1check.Checked = False
            chkZeroR2check.Checked = False
            chkZeroR5check.Checked = False
        End If
        'end added 2019/05/28


        'added 2019/08/02
        IC_MCB.Checked = genReg.IC_MCB_chk
        'end added 2019/08/02
        chkMaxError.Checked = genReg.MaxError
        chkFTipMask.Checked = genReg.TipMask

        outSpecVal = OutSpec(GYcfg)
        chkOutAnalog.Checked = outSpecVal.Analog
        chkOutDigital.Checked = outSpecVal.Digital
        chkOutUART.Checked = outSpecVal.UART


        nudaZero1.Value = FactoryConfig.aZero(GYcfg, 0)
        nudaZero2.Value = FactoryConfig.aZero(GYcfg, 1)
        nudaGain1.Value = FactoryConfig.aFull(GYcfg, 0)
        nudaGain2.Value = FactoryConfig.aFull(GYcfg, 1)
        nudVel1.Value = FactoryConfig.Velocity(GYcfg, 0)
        nudVel2.Value = FactoryConfig.Velocity(GYcfg, 1)
        cmbAnalogAVG1.SelectedIndex = FactoryConfig.AnalogAVG(GYcfg, 0)
        cmbAnalogAVG2.SelectedIndex = FactoryConfig.AnalogAVG(GYcfg, 1)
        DDF = Factory_Standard_DO_Config(GYcfg)
        nudZeroOut.Value = FactoryConfig.ZeroOut(GYcfg)
        nudFullOut.Value = FactoryConfig.FullOut(GYcfg)

        cmbDD_Coding.SelectedIndex = DDF.DD_Code
        chkQuadEncoder.Checked = DDF.ENC_Enable = 1
        chkInitAbsOut.Checked = DDF.InitAbsOut = 1
        chkSSI.Checked = DDF.SSI_Enable = 1
        cmbLogicPolarity.SelectedIndex = DDF.DD_Polarity
        cmbSync.SelectedIndex = DDF.SSI_Sync
        cmbssibit.SelectedIndex = DDF.SSIBitSel
        ' Rebuilds the combo index from the split fields: the low-frequency branch keeps the code
        ' at 0–3, and the other branch moves it up by 4. For example, a Quad_Freq of 2 becomes
        ' index 2 or 6.
        If DDF.Low_Freq = eLowFreq.LowFreq Then
            cmbQuadFreq.SelectedIndex = DDF.Quad_Freq Mod 4
        Else
            cmbQuadFreq.SelectedIndex = DDF.Quad_Freq + 4
        End If
        cmbDD_Func.SelectedIndex = DDF.DD_Func

        ' The text box mirrors the coding just selected, so it must come after the combo is set.
        txtDD_Coding.Text = cmbDD_Coding.SelectedItem

        ' The polarity text comes from resources and follows the combo index: 1 gives the positive
        ' label, and any other index gives the negative one.
        If cmbLogicPolarity.SelectedIndex = 1 Then
            txtLogicPolarity.Text = My.Resources.itmPositive
        Else

            txtLogicPolarity.Text = My.Resources.itmNegative
        End If
        chkToggleAlarm.Checked = DDF.ToggleAlarm = 1
        chkErrorBit.Checked = DDF.Error_Bit <> 0
        cmbExaParity.SelectedIndex = DDF.Exa_Parity
        cmbResolution.SelectedIndex = DDF.Resolution
        Return True
    End Function

End Class
