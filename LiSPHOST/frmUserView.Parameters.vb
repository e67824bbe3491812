' Moves user and factory calibration settings between the form's controls, the UserConfig and
' FactoryConfig tables indexed by GYcfg, the per-GYcfg register entries and comma-separated .gy
' text files. UserDownload fills the controls from stored values and register fields. UserUpdate
' and User_Save write control values back. SaveFile runs User_Save and GYcfg.SAVE before writing
' the VerifyControls key,value lines that LoadFile reads back. The four offset buttons recompute a
' user aZero/aFull pair from factory points and a typed offset, leaving the output span in the
' shared FS field that nudVelocity1_Validated later divides by the typed velocity.
Imports VELNELIO
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports VELNELIO.LiSP.Common

Partial Public Class frmUserView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the edited user calibration and output-register choices from the controls into
    ''' UserConfig and the two register entries for GYcfg; returns False without writing anything
    ''' when chkHasConnection is unchecked.
    ''' </summary>
    Private Function UserUpdate() As Boolean
        If chkHasConnection.Checked = False Then
            MsgBox(My.Resources.msgDisconnect)
            Return False
        End If

        UserConfig.aZero(GYcfg, 0) = nudUaZero1.Value
        UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
        UserConfig.aFull(GYcfg, 0) = nudUaFull1.Value
        UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value
        UserConfig.ZeroOut(GYcfg) = nudUZeroOUT.Value
        UserConfig.FullOut(GYcfg) = nudUFullOUT.Value

        Dim DO_reg As New Std_DO_Config 'DO_reg with user configuration

        ' Each check box becomes 1 or 0, and combo boxes store their SelectedIndex directly, so
        ' item order in each list must match the field encoding that UserDownload reads back as an
        ' index.
        DO_reg.ToggleAlarm = IIf(ToggleAlarm.Checked = True, 1, 0)
        DO_reg.SSI_Enable = IIf(chkSSI_Enable.Checked = True, 1, 0)
        DO_reg.ENC_Enable = IIf(chkQuad_Enable.Checked = True, 1, 0)
        DO_reg.DD_Code = cmbUDD_Coding.SelectedIndex
        ' Only index 1 maps to 1; any other index, including -1 for no selection, gives 0.
        DO_reg.DD_Polarity = IIf(cmbULogicPolarity.SelectedIndex = 1, 1, 0)
        DO_reg.Resolution = cmbUResolution.SelectedIndex
        DO_reg.SSI_Sync = IIf(cmbUSync.SelectedIndex = 1, 1, 0)
        ' Indexes 0..3 map to Quad_Freq 2,3,0,1, with Low_Freq 1 for indexes 0 and 1. For example,
        ' index 2 gives (2+2) Mod 4 = 0 and Low_Freq 0. UserDownload reverses this mapping.
        DO_reg.Quad_Freq = (cmbUQuadFreq.SelectedIndex Mod 4 + 2) Mod 4
        DO_reg.Low_Freq = IIf(cmbUQuadFreq.SelectedIndex < 2, 1, 0)
        ' The same check box drives both DO_reg.Alarm and gControl.AlarmPolarity, so the two
        ' registers agree.
        DO_reg.Alarm = IIf(chkUserAlarmPol.Checked = True, 1, 0)
        DO_reg.InitAbsOut = IIf(InitAbs.Checked = True, 1, 0)
        DO_reg.DD_Func = DD_Func.SelectedIndex
        DO_reg.SSIBitSel = cmbssibit.SelectedIndex

        Dim gControl As New General_Reg

        gControl.AlarmPolarity = IIf(chkUserAlarmPol.Checked = True, 1, 0)
        gControl.EnableLinearity = IIf(Linearity.Checked = True, 1, 0)
        gControl.IgnoreAutoCal = IIf(IgnoreAC.Checked = True, 1, 0)
        gControl.NC_Disable = IIf(NoiseCancel.Checked = True, 1, 0)
        gControl.VelretiaCheck = IIf(VelretiaCheck.Checked = True, 1, 0)
        gControl.ZeroOnError = IIf(chkUZeroOnError.Checked = True, 1, 0)

        ' Zero-check bits are set only above firmware 412. If several boxes are ticked, R1 wins
        ' over R2 and R2 over R5: R1 sets only L, R2 only H, R5 both, none neither. Older firmware
        ' gets both bits and IC_MCB_chk cleared.
        If FirmVersion > 412 Then
            gControl.IC_MCB_chk = chkIc_mcb.Checked
            If chkUZeroR1check.Checked = True Then
                gControl.ZerocheckH = False
                gControl.ZerocheckL = True
            ElseIf chkUZeroR2check.Checked = True Then
                gControl.ZerocheckH = True
                gControl.ZerocheckL = False
            ElseIf chkUZeroR5check.Checked = True Then
                gControl.ZerocheckH = True
                gControl.ZerocheckL = True
            Else
                gControl.ZerocheckH = False
                gControl.ZerocheckL = False
            End If

        Else
            gControl.ZerocheckH = False
            gControl.ZerocheckL = False
            gControl.IC_MCB_chk = False
        End If

        ' Above firmware 414 these fields are filled; otherwise they keep the values a freshly
        ' created DO_reg and gControl start with.
        If FirmVersion > 414 Then
            gControl.MaxError = IIf(chkUMaxError.Checked = True, 1, 0)
            DO_reg.Error_Bit = IIf(chkUErrorBit.Checked = True, 1, 0)
            DO_reg.Exa_Parity = cmbUExaParity.SelectedIndex
            gControl.TipMask = TipMask_Disable.Checked
        End If
        User_Standard_DO_Config(GYcfg) = DO_reg
        User_General_Reg_Config(GYcfg) = gControl
        Return True
    End Function

    ''' <summary>
    ''' Fills the controls from UserConfig, FactoryConfig and the stored register entries for GYcfg,
    ''' decoding fields in the reverse of UserUpdate; returns False without touching the controls
    ''' when disconnected.
    ''' </summary>
    Private Function UserDownload() As Boolean
        If chkHasConnection.Checked = False Then
            MsgBox(My.Resources.msgDisconnect)
            Return False
        End If
        nudUZeroGY.Value = UserConfig.ZeroGY(GYcfg)
        nudUFullGY.Value = UserConfig.FullGY(GYcfg)
        nudPreset.Value = UserConfig.Preset(GYcfg)
        ' Stored sampling is the combo index minus 2 (see User_Save), so a stored 0 selects index
        ' 2.
        cmbSamplingRate.SelectedIndex = FactoryConfig.Sampling(GYcfg) + 2
        ' Mask is stored doubled; integer division halves it, so a stored 7 shows 3.
        nudStartMASK.Value = FactoryConfig.Mask(GYcfg) \ 2
        labZeroGY.Text = nudUZeroGY.Value
        labFullGY.Text = nudUFullGY.Value
        nudUZeroOUT.Value = UserConfig.ZeroOut(GYcfg)
        nudUFullOUT.Value = UserConfig.FullOut(GYcfg)

        nudUaZero1.Value = UserConfig.aZero(GYcfg, 0)
        nudUaZero2.Value = UserConfig.aZero(GYcfg, 1)
        nudUaFull1.Value = UserConfig.aFull(GYcfg, 0)
        nudUaFull2.Value = UserConfig.aFull(GYcfg, 1)
        ' The four offset inputs are reset to zero on every download; the offset buttons read them
        ' later.
        nudZeroOffset1.Value = 0
        nudZeroOffset2.Value = 0
        nudFullOffset1.Value = 0
        nudFullOffset2.Value = 0

        Dim DO_reg As Std_DO_Config 'DO_reg with user configuration
        DO_reg = User_Standard_DO_Config(GYcfg)

        chkSSI_Enable.Checked = CBool(DO_reg.SSI_Enable)
        chkQuad_Enable.Checked = CBool(DO_reg.ENC_Enable)
        DD_Func.SelectedIndex = CInt(DO_reg.DD_Func)
        ToggleAlarm.Checked = CBool(DO_reg.ToggleAlarm)
        cmbUDD_Coding.SelectedIndex = CInt(DO_reg.DD_Code)
        cmbULogicPolarity.SelectedIndex = CInt(DO_reg.DD_Polarity)
        cmbUResolution.SelectedIndex = CInt(DO_reg.Resolution)
        cmbUSync.SelectedIndex = CInt(DO_reg.SSI_Sync)
        InitAbs.Checked = CBool(DO_reg.InitAbsOut)
        cmbssibit.SelectedIndex = CInt(DO_reg.SSIBitSel)
        ' Reverses UserUpdate's mapping. In the LowFreq case, Quad_Freq 2 gives index 0 and 3
        ' gives 1; otherwise Quad_Freq 0 or 1 gives index 2 or 3.
        If DO_reg.Low_Freq = LiSP.eLowFreq.LowFreq Then
            cmbUQuadFreq.SelectedIndex = (DO_reg.Quad_Freq + 2) Mod 4
        Else
            cmbUQuadFreq.SelectedIndex = DO_reg.Quad_Freq + 2
        End If

        ' This value is overwritten by GControl.AlarmPolarity when FirmVersion is above 399.
        chkUserAlarmPol.Checked = (DO_reg.Alarm = LiSP.eAlarmPolarity.Reverse)

        Dim GControl As General_Reg
        GControl = User_General_Reg_Config(GYcfg)

        If FirmVersion > 399 Then
            chkUserAlarmPol.Checked = GControl.AlarmPolarity
            Linearity.Checked = GControl.EnableLinearity
            IgnoreAC.Checked = GControl.IgnoreAutoCal
            NoiseCancel.Checked = GControl.NC_Disable
            VelretiaCheck.Checked = GControl.VelretiaCheck
            chkUZeroOnError.Checked = GControl.ZeroOnError
        End If

        ' Only the box matching the two zero-check bits is ticked here; the boxes are cleared only
        ' when both bits are False.
        If FirmVersion > 412 Then
            If GControl.ZerocheckH = False And GControl.ZerocheckL = True Then
                chkUZeroR1check.Checked = True
            ElseIf GControl.ZerocheckH = True And GControl.ZerocheckL = False Then
                chkUZeroR2check.Checked = True
            ElseIf GControl.ZerocheckH = True And GControl.ZerocheckL = True Then
                chkUZeroR5check.Checked = True
            ElseIf GControl.ZerocheckH = False And GControl.ZerocheckL = False Then
                chkUZeroR1check.Checked = False
                chkUZeroR2check.Checked = False
                chkUZeroR5check.Checked = False
            End If
            chkIc_mcb.Checked = GControl.IC_MCB_chk
        End If

        If FirmVersion > 414 Then
            cmbUExaParity.SelectedIndex = CInt(DO_reg.Exa_Parity)
            chkUErrorBit.Checked = DO_reg.Error_Bit
            chkUMaxError.Checked = GControl.MaxError
            TipMask_Disable.Checked = GControl.TipMask
        End If

        ' The text fields mirror the coding and polarity just selected; polarity index 1 shows the
        ' positive text, and any other index shows the negative one.
        txtUDD_Coding.Text = cmbUDD_Coding.SelectedItem
        If cmbULogicPolarity.SelectedIndex = 1 Then
            txtULogicPolarity.Text = My.Resources.itmPositive
        Else
            txtULogicPolarity.Text = My.Resources.itmNegative
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the user span, user aZero/aFull, sampling, mask and factory calibration controls into
    ''' UserConfig and FactoryConfig, with no connection check; SaveFile calls it just before
    ''' GYcfg.SAVE.
    ''' </summary>
    Private Function User_Save() As Boolean

        UserConfig.ZeroGY(GYcfg) = nudUZeroGY.Value
        UserConfig.FullGY(GYcfg) = nudUFullGY.Value

        UserConfig.aZero(GYcfg, 0) = nudUaZero1.Value
        UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
        UserConfig.aFull(GYcfg, 0) = nudUaFull1.Value
        UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value

        ' Inverse of UserDownload's halving: 3 becomes 6, so an odd stored mask such as 7 comes
        ' back as 6 after a download and save.
        FactoryConfig.Mask(GYcfg) = nudStartMASK.Value * 2
        ' Sampling goes into both tables, offset by 2 from the combo index: index 2 stores 0.
        FactoryConfig.Sampling(GYcfg) = cmbSamplingRate.SelectedIndex - 2
        UserConfig.Sampling(GYcfg) = cmbSamplingRate.SelectedIndex - 2

        FactoryConfig.aZero(GYcfg, 0) = nudaZero1.Value
        FactoryConfig.aZero(GYcfg, 1) = nudaZero2.Value
        FactoryConfig.aFull(GYcfg, 0) = nudaGain1.Value
        FactoryConfig.aFull(GYcfg, 1) = nudaGain2.Value
        FactoryConfig.ZeroOut(GYcfg) = nudZeroOut.Value
        FactoryConfig.FullOut(GYcfg) = nudFullOut.Value

        Return False

    End Function

    ''' <summary>
    ''' Reads key,value lines, showing an open dialog when no path is given. Each value goes to
    ''' every control in VerifyControls whose RemovePrefix key equals the line's first field.
    ''' </summary>
    Friend Sub LoadFile(Optional ByVal FileName As String = "")

        If FileName = "" Then ' Optionally passed path and filename
            With OpenFileDialog1
                .FileName = ""

                If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                Else
                    FileName = .FileName
                End If
            End With
        End If

        Dim Cnt As Short = 0
        Dim it As String
        Dim data() As String

        ' ASCII matches the encoding both save routines write with.
        Dim new_sr As New System.IO.StreamReader(FileName, System.Text.Encoding.ASCII)

        While (new_sr.Peek <> -1)
            it = new_sr.ReadLine
            ' Split breaks on every comma and only the first two fields are used, so a value
            ' containing a comma is cut at that comma.
            data = it.Split(",")

            ' Every matching control is counted, so Cnt can exceed the line count when keys
            ' repeat.
            For Each ctl As Control In VerifyControls
                If RemovePrefix(ctl) = data(0) Then
                    SetValue(ctl, data(1))
                    Cnt = Cnt + 1
                End If
            Next
        End While

        ' With no matches, the reader is still closed and InitVerifyControls still runs before
        ' returning.
        If (Cnt = 0) Then
            MsgBox("選択されたデータはありませんでした。")
            new_sr.Close()
            Call InitVerifyControls()
            Exit Sub
        End If

        labZeroGY.Text = nudUZeroGY.Value
        labFullGY.Text = nudUFullGY.Value

        new_sr.Close()
        Call InitVerifyControls()
        ' OrgFileName and the window title record the path only after at least one value was
        ' applied.
        OrgFileName = FileName
        Text = FileName
        MsgBox("設定を読み込みました" & vbCrLf & "設定をセンサEEPROMに保存を押してください")
    End Sub

    ''' <summary>
    ''' Writes the VerifyControls key,value pairs to &lt;serial&gt;_Factory.gy in the VELNELIO
    ''' folder under Documents, but only when that file does not exist yet. Together with the
    ''' read-only attribute set below, this keeps the first copy for each serial number.
    ''' </summary>
    Friend Sub SaveFile_Fac(Optional ByVal FileName As String = "")

        Dim path1 As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\VELNELIO"
        Dim filename1 As String = txtSerialNo.Text & "_Factory.gy"

        If System.IO.File.Exists(path1 + "\" & filename1) = False Then

            Dim new_sw As New System.IO.StreamWriter(path1 + "\" & filename1, False, System.Text.Encoding.ASCII)
            Dim key As String
            Dim str As String
            For Each ctl As Control In VerifyControls
                key = RemovePrefix(ctl)
                str = ExtractValue(ctl)

                ' Controls with no key or no value are skipped, so each written line has both
                ' fields LoadFile splits on.
                If (key IsNot Nothing) And (str IsNot Nothing) Then
                    new_sw.Write(key & ",")
                    new_sw.WriteLine(str)
                End If
            Next

            System.IO.File.SetAttributes(path1 & "\" & filename1, IO.FileAttributes.ReadOnly)
            new_sw.Close()

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, pushes the form's values into the configuration tables and saves them
    ''' through GYcfg.SAVE(0), then writes the VerifyControls key,value pairs to a .gy file;
    ''' declining the prompt saves nothing.
    ''' </summary>
    Friend Sub SaveFile(Optional ByVal FileName As String = "")
        Dim fsd As DialogResult
        Dim datestr As String

        If MsgBox("現在の設定を保存してもいいですか？", MsgBoxStyle.OkCancel, "Confirimation") = vbOK Then
            tmSync.Enabled = False
            UpdateParam = True

            ' The timer is off and UpdateParam raised only around User_Save and GYcfg.SAVE; the
            ' file writing below runs with the timer back on.
            User_Save()
            GYcfg.SAVE(0)
            UpdateParam = False
            tmSync.Enabled = True

            ' Today's date text with slashes turned into underscores, so it can form part of the
            ' suggested file name.
            datestr = CDate(Today.ToString)
            datestr = datestr.Replace("/", "_")

            If VerifyControls.Count = VerifyControls_count Then
                Call InitVerifyControls()
            End If

            Try
                ' The dialog is skipped when a path was passed in or when the product name matches
                ' this pattern. Cancelling returns after GYcfg.SAVE has already run, so only the
                ' file is skipped.
                If Not Application.ProductName Like "*試験*" And FileName = "" Then
                    SaveFileDialog1.FileName = datestr & "_" & txtSerialNo.Text & ".gy"
                    fsd = SaveFileDialog1.ShowDialog

                    If fsd <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        FileName = SaveFileDialog1.FileName
                    End If
                End If

            Catch ex As Exception
                MsgBox("保存に失敗しました")

                sw.Close()
            End Try

            Dim new_sw As System.IO.StreamWriter = Nothing
            Try
                ' Overwrites any existing file (append is False) using ASCII, the encoding
                ' LoadFile reads.
                new_sw = New System.IO.StreamWriter(FileName, False, System.Text.Encoding.ASCII)
                Dim key As String
                Dim str As String
                For Each ctl As Control In VerifyControls
                    key = RemovePrefix(ctl)
                    str = ExtractValue(ctl)

                    If (key IsNot Nothing) And (str IsNot Nothing) Then
                        new_sw.Write(key & ",")
                        new_sw.WriteLine(str)
                    End If
                Next

                MsgBox("保存しました")
                new_sw.Close()
            Catch ex As Exception
                MsgBox("保存に失敗しました")

                ' new_sw is still Nothing if the constructor threw, so it is closed only when it
                ' was created.
                If new_sw IsNot Nothing Then new_sw.Close()
            End Try
        Else
            MsgBox("設定の保存を中止しました。")
        End If
    End Sub

    ''' <summary>
    ''' Moves user channel 1 calibration so the factory full count keeps its current reading while
    ''' the zero side shifts by the typed zero offset. Example: ZeroGY 0, FullGY 100, factory and
    ''' user aZero 1000 and aFull 2000, FS 10000, offset -1. Then GYOutput1 = 100 and GYOutput0 =
    ''' 100 - 100*1*1000/10000 = 90. User aZero becomes 100*(0-90)+1000 = -8000, and aFull becomes
    ''' 100*(100-90)+1000 = 2000.
    ''' </summary>
    Private Sub btnOffsetFromFull1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetFromFull1.Click

        ' Stops the sync timer and raises UpdateParam while calibration is rewritten; both are
        ' restored on success and in the Catch.
        tmSync.Enabled = False
        UpdateParam = True

        Try
            Dim factoryaZero1 As Decimal
            Dim factoryaFull1 As Decimal
            Dim ZeroGY As Decimal
            Dim FullGY As Decimal

            ZeroGY = UserConfig.ZeroGY(GYcfg)
            FullGY = UserConfig.FullGY(GYcfg)
            factoryaZero1 = FactoryConfig.aZero(GYcfg, 0)
            factoryaFull1 = FactoryConfig.aFull(GYcfg, 0)

            Dim userAzero1 As Decimal
            Dim userAfull1 As Decimal
            Dim GYOutput0 As Decimal
            Dim GYOutput1 As Decimal

            userAzero1 = UserConfig.aZero(GYcfg, 0)
            userAfull1 = UserConfig.aFull(GYcfg, 0)
            ' FS is the shared form field later read by nudVelocity1_Validated; a zero span makes
            ' the offset scaling below throw.
            FS = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)

            ' Where the factory full count lands on the current user scale, interpolating between
            ' user aZero/aFull mapped to ZeroGY/FullGY; equal user counts make this divide by
            ' zero.
            GYOutput1 = ((factoryaFull1 - userAzero1) / (userAfull1 - userAzero1)) * (FullGY - ZeroGY) + ZeroGY
            ' The double negation makes this GYOutput1 + span*offset*1000/FS, scaling the offset
            ' by 1000 against the output span.
            GYOutput0 = GYOutput1 - (FullGY - ZeroGY) * -nudZeroOffset1.Value * 1000 / FS

            ' New user counts are read off the straight line through (GYOutput0, factory aZero)
            ' and (GYOutput1, factory aFull) at ZeroGY and FullGY. A zero offset makes the two
            ' outputs equal and the division throws.
            nudUaZero1.Value = (factoryaFull1 - factoryaZero1) / (GYOutput1 - GYOutput0) * (ZeroGY - GYOutput0) + factoryaZero1
            nudUaFull1.Value = (factoryaFull1 - factoryaZero1) / (GYOutput1 - GYOutput0) * (FullGY - GYOutput0) + factoryaZero1

            UserConfig.aZero(GYcfg, 0) = nudUaZero1.Value
            UserConfig.aFull(GYcfg, 0) = nudUaFull1.Value


            UpdateParam = False
            tmSync.Enabled = True

        Catch ex As Exception
            ' Any failure lands here, including division by zero or a result outside a control's
            ' range; UserConfig is written only after both controls took their values.
            MsgBox("0は入力出来ません")
            UpdateParam = False
            tmSync.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Zero-anchored counterpart of btnOffsetFromFull1_Click: the factory zero count keeps its
    ''' reading and the full side shifts by the typed full offset. With the same numbers and offset
    ''' 1, GYOutput0 = 0 and GYOutput1 = 0 + 100*1*1000/10000 = 10. User aZero becomes
    ''' 100*(0-0)+1000 = 1000, and aFull becomes 100*100+1000 = 11000.
    ''' </summary>
    Private Sub btnOffsetFromZero1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetFromZero1.Click

        tmSync.Enabled = False
        UpdateParam = True

        Try
            Dim factoryaZero1 As Decimal
            Dim factoryaFull1 As Decimal
            Dim ZeroGY As Decimal
            Dim FullGY As Decimal

            ZeroGY = UserConfig.ZeroGY(GYcfg)
            FullGY = UserConfig.FullGY(GYcfg)
            factoryaZero1 = FactoryConfig.aZero(GYcfg, 0)
            factoryaFull1 = FactoryConfig.aFull(GYcfg, 0)

            Dim userAzero1 As Decimal
            Dim userAfull1 As Decimal
            Dim GYOutput0 As Decimal
            Dim GYOutput1 As Decimal

            userAzero1 = UserConfig.aZero(GYcfg, 0)
            userAfull1 = UserConfig.aFull(GYcfg, 0)
            FS = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)

            GYOutput0 = ((factoryaZero1 - userAzero1) / (userAfull1 - userAzero1)) * (FullGY - ZeroGY) + ZeroGY
            ' A positive full offset raises GYOutput1 above GYOutput0 by offset*1000/FS of the
            ' span.
            GYOutput1 = GYOutput0 + (FullGY - ZeroGY) * nudFullOffset1.Value * 1000 / FS

            nudUaZero1.Value = (factoryaFull1 - factoryaZero1) / (GYOutput1 - GYOutput0) * (ZeroGY - GYOutput0) + factoryaZero1
            nudUaFull1.Value = (factoryaFull1 - factoryaZero1) / (GYOutput1 - GYOutput0) * (FullGY - GYOutput0) + factoryaZero1

            UserConfig.aZero(GYcfg, 0) = nudUaZero1.Value
            UserConfig.aFull(GYcfg, 0) = nudUaFull1.Value


            UpdateParam = False
            tmSync.Enabled = True
        Catch ex As Exception
            MsgBox("0は入力出来ません")
            UpdateParam = False
            tmSync.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Same calculation as btnOffsetFromFull1_Click, applied to channel 2: index 1 of aZero/aFull
    ''' and the nudZeroOffset2 input.
    ''' </summary>
    Private Sub btnOffsetFromFull2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetFromFull2.Click

        tmSync.Enabled = False
        UpdateParam = True

        Try
            Dim factoryaZero2 As Decimal
            Dim factoryaFull2 As Decimal
            Dim ZeroGY As Decimal
            Dim FullGY As Decimal
            ZeroGY = UserConfig.ZeroGY(GYcfg)
            FullGY = UserConfig.FullGY(GYcfg)
            factoryaZero2 = FactoryConfig.aZero(GYcfg, 1)
            factoryaFull2 = FactoryConfig.aFull(GYcfg, 1)

            Dim userAzero2 As Decimal
            Dim userAfull2 As Decimal
            Dim GYOutput0 As Decimal
            Dim GYOutput1 As Decimal

            userAzero2 = UserConfig.aZero(GYcfg, 1)
            userAfull2 = UserConfig.aFull(GYcfg, 1)
            FS = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)

            GYOutput1 = ((factoryaFull2 - userAzero2) / (userAfull2 - userAzero2)) * (FullGY - ZeroGY) + ZeroGY
            GYOutput0 = GYOutput1 - (FullGY - ZeroGY) * -nudZeroOffset2.Value * 1000 / FS

            nudUaZero2.Value = (factoryaFull2 - factoryaZero2) / (GYOutput1 - GYOutput0) * (ZeroGY - GYOutput0) + factoryaZero2
            nudUaFull2.Value = (factoryaFull2 - factoryaZero2) / (GYOutput1 - GYOutput0) * (FullGY - GYOutput0) + factoryaZero2
            UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
            UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value


            UpdateParam = False
            tmSync.Enabled = True
        Catch ex As Exception
            MsgBox("0は入力できません")
            UpdateParam = False
            tmSync.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Same calculation as btnOffsetFromZero1_Click, applied to channel 2: index 1 of aZero/aFull
    ''' and the nudFullOffset2 input.
    ''' </summary>
    Private Sub btnOffsetFromZero2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetFromZero2.Click
        tmSync.Enabled = False
        UpdateParam = True

        Try
            Dim factoryaZero2 As Decimal
            Dim factoryaFull2 As Decimal
            Dim ZeroGY As Decimal
            Dim FullGY As Decimal
            ZeroGY = UserConfig.ZeroGY(GYcfg)
            FullGY = UserConfig.FullGY(GYcfg)
            factoryaZero2 = FactoryConfig.aZero(GYcfg, 1)
            factoryaFull2 = FactoryConfig.aFull(GYcfg, 1)

            Dim userAzero2 As Decimal
            Dim userAfull2 As Decimal
            Dim GYOutput0 As Decimal
            Dim GYOutput1 As Decimal

            userAzero2 = UserConfig.aZero(GYcfg, 1)
            userAfull2 = UserConfig.aFull(GYcfg, 1)
            FS = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)

            GYOutput0 = ((factoryaZero2 - userAzero2) / (userAfull2 - userAzero2)) * (FullGY - ZeroGY) + ZeroGY
            GYOutput1 = GYOutput0 + (FullGY - ZeroGY) * nudFullOffset2.Value * 1000 / FS


            nudUaZero2.Value = (factoryaFull2 - factoryaZero2) / (GYOutput1 - GYOutput0) * (ZeroGY - GYOutput0) + factoryaZero2
            nudUaFull2.Value = (factoryaFull2 - factoryaZero2) / (GYOutput1 - GYOutput0) * (FullGY - GYOutput0) + factoryaZero2

            UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
            UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value

            UpdateParam = False
            tmSync.Enabled = True
        Catch ex As Exception
            MsgBox("0は入力できません")
            UpdateParam = False
            tmSync.Enabled = True
        End Try

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Disposing the form closes it and releases its controls.
        Me.Dispose()

    End Sub


    ''' <summary>
    ''' Above GYcfg.VERSION 19, stores FS*10 divided by the typed velocity as channel 0's velocity.
    ''' FS is used as last assigned, which the offset buttons set to FullOut minus ZeroOut; for
    ''' example, FS 10000 and input 50 give 2000.
    ''' </summary>
    Private Sub nudVelocity1_Validated(sender As Object, e As System.EventArgs) Handles nudVelocity1.Validated

        If (GYcfg.VERSION > 19) Then
            UserConfig.Velocity(GYcfg, 0) = FS * 10 / nudVelocity1.Value
        End If

    End Sub

End Class
