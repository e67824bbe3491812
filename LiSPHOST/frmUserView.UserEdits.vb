' Event handlers that let the user edit calibration and output settings and push each change into
' UserConfig, User_Standard_DO_Config and User_General_Reg_Config for GYcfg. Almost every write is
' bracketed the same way: tmSync is disabled and UpdateParam set True, the write happens, then
' UpdateParam is cleared and tmSync re-enabled, so the timer does not fire mid-edit. Field
' handlers act only while startup is True. The calibration buttons refuse to run while
' chkErrorMagnet is checked, and recompute setpoints from the live Status sample. UpdateDigital
' rebuilds the digital output and register settings from many controls at once, btnSave persists
' everything, btnRecord opens or closes the CSV writer, and FactoryDownload fills factory fields
' and enables controls by product and output function.
Imports VELNELIO.LiSP.Common
Imports VELNELIO.LiSP.USB
Partial Public Class frmUserView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes analog channel 2 zero and full setpoints so the live sample, shifted by
    ''' nudZeroOffset2, lands on the factory zero value. The refusal when chkErrorMagnet is checked
    ''' happens before tmSync is touched, so the timer keeps running.
    ''' </summary>
    Private Sub btnUAZ2_Click(sender As System.Object, e As System.EventArgs) Handles btnUAZ2.Click
        If chkErrorMagnet.Checked = True Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        tmSync.Enabled = False
        UpdateParam = True
        Try
            tmSync.Enabled = False
            UpdateParam = True
            Dim Y, Y1, a1, b1, a2, b2 As Decimal
            Dim X1 As Decimal
            Dim Y2 As Decimal
            Dim X2 As Decimal
            Dim k As Decimal
            Y1 = UserConfig.ZeroGY(GYcfg)
            Y2 = UserConfig.FullGY(GYcfg)
            a1 = FactoryConfig.aZero(GYcfg, 1)
            a2 = FactoryConfig.aFull(GYcfg, 1)
            X1 = UserConfig.aZero(GYcfg, 1)
            X2 = UserConfig.aFull(GYcfg, 1)
            k = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)
            ' b2 is the live input moved by the offset, scaled by 1000/k (k being the user output
            ' span) and by the GY span. A zero k makes the Decimal division throw, which the Catch
            ' reports before anything is stored.
            b2 = Status.sample(GYcfg, 0) + nudZeroOffset2.Value * 1000 / k * (Y2 - Y1)
            ' Y is the input at which the current user line (X1 at Y1, X2 at Y2) outputs the
            ' factory full value a2; that point stays fixed in the new line.
            Y = (a2 - X1) / (X2 - X1) * (Y2 - Y1) + Y1
            ' The new line runs through (b2, a1) and (Y, a2) and is evaluated at Y1 and Y2.
            ' Example with offset 0: Y1=0, Y2=1000, a1=4, a2=20, X1=4, X2=20 and sample 100 give
            ' Y=1000, new zero 16/900*(-100)+4 ≈ 2.22 and new full 20. Y equal to b2 divides by
            ' zero and is caught.
            b1 = (a2 - a1) / (Y - b2) * (Y1 - b2) + a1
            ' a1 is overwritten only after b1 has used its factory value; swapping these two lines
            ' would change b1.
            a1 = (a2 - a1) / (Y - b2) * (Y2 - b2) + a1
            ' Setting Value raises no Validated event, so UserConfig is written explicitly below.
            ' A result outside the control's range throws here and leaves UserConfig unchanged.
            nudUaZero2.Value = b1
            nudUaFull2.Value = a1
            UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
            UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateParam = False
        tmSync.Enabled = True
    End Sub
    ''' <summary>
    ''' Counterpart of btnUAZ2_Click for the full point: the line is rebuilt so the live sample plus
    ''' nudFullOffset2 maps to factory full a2, while the input that currently maps to factory zero
    ''' a1 keeps doing so.
    ''' </summary>
    Private Sub btnUAF2_Click(sender As System.Object, e As System.EventArgs) Handles btnUAF2.Click
        If chkErrorMagnet.Checked = True Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        tmSync.Enabled = False
        UpdateParam = True
        Try
            Dim Y1, a1, b1, a2, b2 As Decimal
            Dim X1 As Decimal
            Dim Y2 As Decimal
            Dim X2 As Decimal
            Dim k As Decimal
            Y1 = UserConfig.ZeroGY(GYcfg)
            Y2 = UserConfig.FullGY(GYcfg)
            a1 = FactoryConfig.aZero(GYcfg, 1)
            a2 = FactoryConfig.aFull(GYcfg, 1)
            X1 = UserConfig.aZero(GYcfg, 1)
            X2 = UserConfig.aFull(GYcfg, 1)
            k = UserConfig.FullOut(GYcfg) - UserConfig.ZeroOut(GYcfg)
            b2 = Status.sample(GYcfg, 0) + nudFullOffset2.Value * 1000 / k * (Y2 - Y1)
            ' b1 is the input where the current user line outputs factory zero a1; the new line
            ' runs through (b1, a1) and (b2, a2). Example with offset 0: Y1=0, Y2=1000, a1=4,
            ' a2=20, X1=4, X2=20 and sample 900 give b1=0, new zero 4 and new full 16/900*1000+4 ≈
            ' 21.78.
            b1 = (a1 - X1) / (X2 - X1) * (Y2 - Y1) + Y1
            nudUaZero2.Value = (a2 - a1) / (b2 - b1) * (Y1 - b1) + a1
            nudUaFull2.Value = (a2 - a1) / (b2 - b1) * (Y2 - b1) + a1
            UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
            UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateParam = False
        tmSync.Enabled = True
    End Sub

    ''' <summary>
    ''' Shifts the user digital zero and full outputs by the current digital reading so that reading
    ''' becomes zero, leaving the span between them unchanged.
    ''' </summary>
    Private Sub btnUDZ_Click(sender As System.Object, e As System.EventArgs) Handles btnUDZ.Click
        If chkErrorMagnet.Checked = True Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        tmSync.Enabled = False
        UpdateParam = True
        Try

            Dim raw As Long = Status.DigitalOut(GYcfg)
            Dim LSB As Long
            Dim Resolution As Byte
            'LSB
            Dim resolutionTable() As Single = {100, 50, 20, 10, 6.25, 5, 2, 1}
            ' Resolution indexes resolutionTable and is the same index UpdateDigital stores from
            ' cmbUResolution; an index past 7 throws and is caught. Example: raw 12 with
            ' Resolution 2 multiplies by 20, so both setpoints drop by 240. Fractional products
            ' such as 3*6.25 are rounded when stored in the Long LSB.
            Resolution = User_Standard_DO_Config(GYcfg).Resolution
            LSB = raw * resolutionTable(Resolution)

            ' Assigning Value raises ValueChanged, which nudUdZero_Validated and
            ' nudUdFull_Validated also handle, so while startup is True each setpoint is written
            ' there as well as just below.
            nudUZeroOUT.Value -= LSB
            nudUFullOUT.Value -= LSB
            UserConfig.ZeroOut(GYcfg) = nudUZeroOUT.Value
            UserConfig.FullOut(GYcfg) = nudUFullOUT.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateParam = False
        tmSync.Enabled = True

    End Sub

    ''' <summary>
    ''' Rebuilds the user digital zero and full outputs so the live sample maps to factory full a2,
    ''' while the input that currently maps to factory zero a1 stays on a1.
    ''' </summary>
    Private Sub btnUDF_Click(sender As System.Object, e As System.EventArgs) Handles btnUDF.Click
        If chkErrorMagnet.Checked = True Then
            MsgBox(My.Resources.msgCommandCancel)
            Exit Sub
        End If
        Dim Y1, a1, a2 As Double
        Dim b1, b2 As Long
        Dim X1 As Double
        Dim Y2 As Double
        Dim X2 As Double
        tmSync.Enabled = False
        UpdateParam = True
        Try

            ' Y1 and Y2 are read before the GY controls are stored a few steps later, so the new
            ' outputs are computed at the previously stored points.
            Y1 = UserConfig.ZeroGY(GYcfg)
            Y2 = UserConfig.FullGY(GYcfg)

            a1 = FactoryConfig.ZeroOut(GYcfg)
            a2 = FactoryConfig.FullOut(GYcfg)

            X1 = UserConfig.ZeroOut(GYcfg)
            X2 = UserConfig.FullOut(GYcfg)

            UserConfig.ZeroGY(GYcfg) = CInt(nudUZeroGY.Value)
            UserConfig.FullGY(GYcfg) = CInt(nudUFullGY.Value)

            b2 = Status.sample(GYcfg, 0)
            ' b1 is the input at which the current user line gives factory zero a1, rounded to a
            ' whole number. Example: Y1=0, Y2=10000, a1=0, a2=100000, X1=0, X2=100000 and sample
            ' 9000 give b1=0, new zero 0 and new full 100000/9000*10000 ≈ 111111. Equal b2 and b1,
            ' or equal X1 and X2, yield an infinite or NaN Double whose conversion throws, caught
            ' below.
            b1 = CLng(((a1 - X1) / (X2 - X1)) * (Y2 - Y1) + Y1)
            nudUZeroOUT.Value = (a2 - a1) / (b2 - b1) * (Y1 - b1) + a1
            nudUFullOUT.Value = (a2 - a1) / (b2 - b1) * (Y2 - b1) + a1
            UserConfig.ZeroOut(GYcfg) = nudUZeroOUT.Value
            UserConfig.FullOut(GYcfg) = nudUFullOUT.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        UpdateParam = False
        tmSync.Enabled = True
    End Sub
    ''' <summary>
    ''' Every arrow step writes ZeroGY right away.
    ''' </summary>
    Private Sub nudUZeroGY_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudUZeroGY.ValueChanged
        ' The write happens only while startup is True; otherwise the control changes without
        ' touching UserConfig.
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.ZeroGY(GYcfg) = nudUZeroGY.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub nudUFullGY_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudUFullGY.ValueChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.FullGY(GYcfg) = nudUFullGY.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Validated fires when focus leaves after an edit, not when Value is set in code, so the
    ''' calibration buttons store these values themselves.
    ''' </summary>
    Private Sub nudUaZero1_Validated(sender As System.Object, e As System.EventArgs) Handles nudUaZero1.Validated
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.aZero(GYcfg, 0) = nudUaZero1.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub nudUaFull1_Validated(sender As System.Object, e As System.EventArgs) Handles nudUaFull1.Validated
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.aFull(GYcfg, 0) = nudUaFull1.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub nudUaZero2_Validated(sender As System.Object, e As System.EventArgs) Handles nudUaZero2.Validated
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.aZero(GYcfg, 1) = nudUaZero2.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub nudUaFull2_Validated(sender As System.Object, e As System.EventArgs) Handles nudUaFull2.Validated
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.aFull(GYcfg, 1) = nudUaFull2.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles both Validated and ValueChanged, so every change to nudUZeroOUT, typed or set in
    ''' code by btnUDZ_Click and btnUDF_Click, is written while startup is True.
    ''' </summary>
    Private Sub nudUdZero_Validated(sender As System.Object, e As System.EventArgs) Handles nudUZeroOUT.Validated, nudUZeroOUT.ValueChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.ZeroOut(GYcfg) = nudUZeroOUT.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub nudUdFull_Validated(sender As System.Object, e As System.EventArgs) Handles nudUFullOUT.Validated, nudUFullOUT.ValueChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UserConfig.FullOut(GYcfg) = nudUFullOUT.Value
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The settings handlers below share one shape: ignore changes while startup is False,
    ''' otherwise rebuild the whole digital configuration through UpdateDigital inside the
    ''' tmSync/UpdateParam bracket.
    ''' </summary>
    Private Sub chkAlarmPolarity_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUserAlarmPol.CheckedChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub cmbUResolution_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUResolution.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub cmbUDD_Coding_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUDD_Coding.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub cmbULogicPolarity_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbULogicPolarity.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub cmbSync_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUSync.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub cmbQuadFreq_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUQuadFreq.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub btnDigitalUpdate_Click(sender As System.Object, e As System.EventArgs)
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If

    End Sub

    Private Sub chkUZeroR1check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles chkUZeroR1check.CheckedChanged
        ' Checking one zero-range box clears the other two, so at most one stays checked. Each
        ' cleared box raises its own CheckedChanged and runs UpdateDigital again, producing the
        ' same result.
        If chkUZeroR1check.Checked = True Then
            chkUZeroR2check.Checked = False
            chkUZeroR5check.Checked = False
        End If
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub chkUZeroR2check_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUZeroR2check.CheckedChanged
        If chkUZeroR2check.Checked = True Then
            chkUZeroR1check.Checked = False
            chkUZeroR5check.Checked = False
        End If
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub chkUZeroR5check_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUZeroR5check.CheckedChanged
        If chkUZeroR5check.Checked = True Then
            chkUZeroR1check.Checked = False
            chkUZeroR2check.Checked = False
        End If
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub comParity_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUExaParity.SelectedIndexChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub chkZeroError_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUZeroOnError.CheckedChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub ChkFullError_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUMaxError.CheckedChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub chkErrorbit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUErrorBit.CheckedChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub
    Private Sub TipMask_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TipMask_Disable.CheckedChanged
        If startup Then
            tmSync.Enabled = False
            UpdateParam = True
            UpdateDigital()
            UpdateParam = False
            tmSync.Enabled = True
        End If
    End Sub

    Private Sub UpdateDigital()
        ' Nothing is written until both coding and function have a selection, because their
        ' indexes are stored directly into the configuration.
        If cmbUDD_Coding.SelectedIndex = -1 Or DD_Func.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim DigitalConfig As Std_DO_Config

        DigitalConfig.DD_Code = cmbUDD_Coding.SelectedIndex
        DigitalConfig.ENC_Enable = IIf(chkQuad_Enable.Checked, 1, 0)
        DigitalConfig.SSI_Enable = IIf(chkSSI_Enable.Checked, 1, 0)
        DigitalConfig.DD_Polarity = IIf(cmbULogicPolarity.SelectedIndex = 1, 1, 0)
        DigitalConfig.SSI_Sync = IIf(cmbUSync.SelectedIndex = 1, 1, 0)
        ' Rotates the quad-frequency index by two: 0→2, 1→3, 2→0, 3→1, and 4 wraps to 2 again; no
        ' selection (-1) gives 1. Indexes 0 and 1 also set Low_Freq.
        DigitalConfig.Quad_Freq = (cmbUQuadFreq.SelectedIndex Mod 4 + 2) Mod 4
        DigitalConfig.Low_Freq = IIf(cmbUQuadFreq.SelectedIndex < 2, 1, 0)
        DigitalConfig.DD_Func = DD_Func.SelectedIndex
        DigitalConfig.Resolution = cmbUResolution.SelectedIndex
        DigitalConfig.Alarm = IIf(chkUserAlarmPol.Checked = True, 1, 0)
        DigitalConfig.ToggleAlarm = IIf(ToggleAlarm.Checked = True, 1, 0)
        DigitalConfig.InitAbsOut = IIf(InitAbs.Checked = True, 1, 0)
        DigitalConfig.SSIBitSel = cmbssibit.SelectedIndex
        Dim Reg As General_Reg
        ' On firmware at 414 or below, Error_Bit, Exa_Parity, MaxError and TipMask are never
        ' assigned here and keep whatever the new values hold by default.
        If FirmVersion > 414 Then
            DigitalConfig.Error_Bit = IIf(chkUErrorBit.Checked, 1, 0)
            DigitalConfig.Exa_Parity = cmbUExaParity.SelectedIndex
            Reg.MaxError = chkUMaxError.Checked
            Reg.TipMask = TipMask_Disable.Checked
        End If
        Reg.AlarmPolarity = IIf(chkUserAlarmPol.Checked = True, 1, 0)
        Reg.EnableLinearity = IIf(Linearity.Checked, 1, 0)
        Reg.IgnoreAutoCal = IIf(IgnoreAC.Checked, 1, 0)
        Reg.NC_Disable = IIf(NoiseCancel.Checked, 1, 0)
        Reg.VelretiaCheck = IIf(VelretiaCheck.Checked, 1, 0)
        Reg.ZeroOnError = chkUZeroOnError.Checked
        ' The zero-range choice packs into two bits in the order tested: R1 gives H=0 L=1, R2
        ' gives H=1 L=0, R5 sets both, none clears both. Firmware at 412 or below always gets both
        ' clear and IC_MCB_chk False.
        If FirmVersion > 412 Then
            If chkUZeroR1check.Checked Then
                Reg.ZerocheckH = False
                Reg.ZerocheckL = True
            ElseIf chkUZeroR2check.Checked Then
                Reg.ZerocheckH = True
                Reg.ZerocheckL = False
            ElseIf chkUZeroR5check.Checked Then
                Reg.ZerocheckH = True
                Reg.ZerocheckL = True
            Else
                Reg.ZerocheckH = False
                Reg.ZerocheckL = False
            End If
            Reg.IC_MCB_chk = chkIc_mcb.Checked
        Else
            Reg.ZerocheckH = False
            Reg.ZerocheckL = False
            Reg.IC_MCB_chk = False
        End If
        ' Both configurations are stored together at the end. UpdateDigital itself does not touch
        ' tmSync or UpdateParam, so each caller wraps it.
        User_Standard_DO_Config(GYcfg) = DigitalConfig
        User_General_Reg_Config(GYcfg) = Reg

    End Sub
    ''' <summary>
    ''' Runs User_Save, then GYcfg.SAVE for 0 and then 1, inside the same timer bracket, and reports
    ''' completion. It checks neither startup nor chkErrorMagnet.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        tmSync.Enabled = False
        UpdateParam = True
        User_Save()
        GYcfg.SAVE(0)
        GYcfg.SAVE(1)
        UpdateParam = False
        tmSync.Enabled = True
        MsgBox(My.Resources.msgSaveComplete)
    End Sub

    ''' <summary>
    ''' Checking opens a new recording file in sw; unchecking closes sw.
    ''' </summary>
    Private Sub btnRecord_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnRecord.CheckedChanged
        If btnRecord.Checked = True Then
            Dim FilePath As String = RecordFilePath & "\LiSP_Record.csv"
            Dim DirPath As String = System.IO.Path.GetDirectoryName(FilePath)
            Dim FileCounter As Integer
            Dim NewFileName As String
            Dim Extension As String
            NewFileName = FilePath
            Extension = System.IO.Path.GetExtension(FilePath)
            FileCounter = 1
            ' Picks the first free name in the folder: LiSP_Record.csv, then LiSP_Record1.csv,
            ' LiSP_Record2.csv and so on.
            Do While System.IO.File.Exists(NewFileName)
                NewFileName = System.IO.Path.GetFileNameWithoutExtension(FilePath) & FileCounter & Extension
                NewFileName = DirPath & "\" & NewFileName
                FileCounter += 1
            Loop
            ' The file is created fresh (append False) in UTF-16, starting with a date line and a
            ' four-column header.
            sw = New System.IO.StreamWriter(NewFileName, False, System.Text.Encoding.Unicode)
            sw.WriteLine("Date:" & Now)
            sw.WriteLine("Time,Analog1,Analog2,Digital")
        Else
            sw.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns False without touching any control when chkHasConnection is unchecked; otherwise
    ''' fills the factory fields from FactoryConfig and OutSpec and returns True.
    ''' </summary>
    Private Function FactoryDownload() As Boolean
        If chkHasConnection.Checked = False Then
            MsgBox(My.Resources.msgDisconnect)
            Return False
        End If
        txtSerialNo.Text = FactoryConfig.SerialNo(GYcfg)
        Dim User As Str_OutSpec = OutSpec(GYcfg)
        chkOutAnalog.Checked = User.Analog
        chkOutDigital.Checked = User.Digital
        Dim DO_cfg As Std_DO_Config
        DO_cfg = Factory_Standard_DO_Config(GYcfg)
        nudaZero1.Value = FactoryConfig.aZero(GYcfg, 0)
        nudaZero2.Value = FactoryConfig.aZero(GYcfg, 1)
        nudaGain1.Value = FactoryConfig.aFull(GYcfg, 0)
        nudaGain2.Value = FactoryConfig.aFull(GYcfg, 1)
        nudZeroOut.Value = FactoryConfig.ZeroOut(GYcfg)
        nudFullOut.Value = FactoryConfig.FullOut(GYcfg)

        Dim Product As Long = GYcfg.Product
        ' ForceEnableAllFunction skips all product-based disabling. Products 0 and 3 lose the
        ' offset buttons and have nudFullOffset1 reset to 0; product 3 also loses the second
        ' analog group and the user alarm polarity box.
        If Not My.Settings.ForceEnableAllFunction Then
            If Product = 0 Or Product = 3 Then
                'SL0 or SL3
                btnOffsetFromFull1.Enabled = False
                btnOffsetFromFull2.Enabled = False
                btnOffsetFromZero1.Enabled = False
                btnOffsetFromZero2.Enabled = False
                nudFullOffset1.Value = 0
                If Product = 3 Or Product = 5 Then
                    'SL3
                    gpbAnalog2.Enabled = False
                    chkUserAlarmPol.Enabled = False
                    lblAnalog2.Enabled = False
                    lblMoniA2.Enabled = False
                End If
            End If
        End If
        ' FS holds the factory output span and scales the stored velocity for display; for
        ' example, Velocity 500 with a span of 1000 shows 500*10/1000 = 5.
        FS = FactoryConfig.FullOut(GYcfg) - FactoryConfig.ZeroOut(GYcfg)
        Dim outfn1, outfn2 As OutputFunctionList
        outfn1 = FactoryConfig.OutputFunction(GYcfg, 0)
        ' For these output functions the channel 1 analog zero/full panels are disabled. The
        ' velocity panel is enabled only when GYcfg.VERSION exceeds 19 or all functions are
        ' forced.
        If outfn1 = OutputFunctionList.Crane Or outfn1 = OutputFunctionList.Crane2 Or outfn1 = OutputFunctionList.oft_sin _
            Or outfn1 = OutputFunctionList.thk_sin Or outfn1 = OutputFunctionList.thk_cos _
                Or outfn1 = OutputFunctionList.oft_tan Or outfn1 = OutputFunctionList.oft_cos Then
            pnlAF1.Enabled = False
            pnlAZ1.Enabled = False
            If GYcfg.VERSION > 19 Or My.Settings.ForceEnableAllFunction Then
                pnlVelocity1.Enabled = True
                nudVelocity1.Value = UserConfig.Velocity(GYcfg, 0) * 10 / FS
            End If
        End If
        ' Applies the same output-function check to the second channel's panels and velocity.
        outfn2 = FactoryConfig.OutputFunction(GYcfg, 1)
        If outfn2 = OutputFunctionList.Crane Or outfn2 = OutputFunctionList.Crane2 Or outfn2 = OutputFunctionList.oft_sin _
            Or outfn2 = OutputFunctionList.thk_sin Or outfn2 = OutputFunctionList.thk_cos _
                Or outfn2 = OutputFunctionList.oft_tan Or outfn2 = OutputFunctionList.oft_cos Then
            pnlAF2.Enabled = False
            pnlAZ2.Enabled = False
            If GYcfg.VERSION > 19 Or My.Settings.ForceEnableAllFunction Then
                pnlVelocity2.Enabled = True
                nudVelocity2.Value = UserConfig.Velocity(GYcfg, 1) * 10 / FS
            End If
        End If
        Return True
    End Function

End Class
