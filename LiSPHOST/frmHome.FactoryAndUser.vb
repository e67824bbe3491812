' Moves configuration between this form's controls and the UserConfig, FactoryConfig and Common
' register structures, each indexed by GYcfg, and stores settings and linearity tables in
' comma-separated text files. UserUpdate copies the user-tab controls into UserConfig and the user
' registers, and UserDownload copies them back. The Inc/Send pairs step the factory analog zero
' and gain and mirror them into the user side. LoadFile, SaveFile and UGYfile_Click write or read
' one "name,value" line per control in VerifyControls or UVerifyControls. LinDataRead and
' LinDataWrite pass a 100-entry table through lin_tab_BASE and lin_tab_COMP while tmSync is
' paused.
Imports System.IO
Imports System.Threading
Imports VELNELIO.LiSP
Imports VELNELIO.LiSP.Common

Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

#Region "Factory and User"

    ''' <summary>
    ''' Update user/factory update
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UserUpdate() As Boolean
        'update all user config in view

        If chkHasConnection.Checked = False Then
            ' Without a connection the method returns False before touching UserConfig or the
            ' registers; the message box is shown only when GUI is set.
            If GUI Then
                MsgBox(msgSlaveNotFound.Text)
            End If
            Return False
        End If


        ' Dval is filled here from the controls, not read back from Common, so every flag stored
        ' below comes either from a check box or from the explicit False branch.
        Dim Dval As General_Reg   'General register
        ' Convert.ToInt32 on the NumericUpDown Decimal rounds to the nearest integer, with halves
        ' going to the even value, so 2.5 becomes 2.
        UserConfig.ZeroOut(GYcfg) = Convert.ToInt32(Me.nudUZeroOUT.Value)
        UserConfig.FullOut(GYcfg) = Convert.ToInt32(Me.nudUFullOUT.Value)
        UserConfig.aZero(GYcfg, 0) = Convert.ToInt32(Me.nudUaZero1.Value)
        UserConfig.aZero(GYcfg, 1) = Convert.ToInt32(Me.nudUaZero2.Value)
        UserConfig.aFull(GYcfg, 0) = Convert.ToInt32(Me.nudUaFull1.Value)
        UserConfig.aFull(GYcfg, 1) = Convert.ToInt32(Me.nudUaFull2.Value)
        Dval.AlarmPolarity = chkUserAlarmPol.Checked
        Dval.ZeroOnError = chkUZeroOnError.Checked

        ' With FirmVersion 399 or lower, the newer flags are forced to False and UserConfig
        ' ZeroGY, FullGY, Preset and Velocity keep whatever they held.
        If FirmVersion > 399 Then
            'ver 4.0 LiSP INITIAL
            Dval.NC_Disable = Not chkUNoiseCancel.Checked

            Dval.IgnoreAutoCal = chkUIgnoreAC.Checked
            Dval.EnableLinearity = chkUEnableLinearity.Checked
            ' user offset function
            Dval.VelretiaCheck = chkUVelretiaCheck.Checked
            ' IC_MCB has no chkU prefix but is stored in the same user register as the other flags
            ' here.
            Dval.IC_MCB_chk = IC_MCB.Checked

            Dval.MaxError = chkUMaxError.Checked

            Dval.TipMask = chkUTipMask.Checked

            ' The three zero-check boxes are packed into two bits: R1 gives H=False L=True, R2
            ' gives H=True L=False, R5 sets both, and none clears both. If several were checked,
            ' the first in this order wins. UserDownload decodes with the same table.
            If chkUZeroR1check.Checked = True Then
                Dval.ZerocheckH = False
                Dval.ZerocheckL = True
            ElseIf chkUZeroR2check.Checked = True Then
                Dval.ZerocheckH = True
                Dval.ZerocheckL = False
            ElseIf chkUZeroR5check.Checked = True Then
                Dval.ZerocheckH = True
                Dval.ZerocheckL = True
            Else
                Dval.ZerocheckH = False
                Dval.ZerocheckL = False
            End If

            ' reserved
            UserConfig.ZeroGY(GYcfg) = Convert.ToInt32(nudUZeroGY.Value)
            UserConfig.FullGY(GYcfg) = Convert.ToInt32(nudUFullGY.Value)

            UserConfig.Preset(GYcfg) = Convert.ToInt32(nudPreset.Value)
            UserConfig.Velocity(GYcfg, 0) = Convert.ToInt32(nudUVel1.Value)
            UserConfig.Velocity(GYcfg, 1) = Convert.ToInt32(nudUVel2.Value)

        Else
            Dval.NC_Disable = False
            Dval.IgnoreAutoCal = False
            Dval.EnableLinearity = False
            Dval.VelretiaCheck = False
            Dval.ZerocheckH = False
            Dval.ZerocheckL = False
            Dval.IC_MCB_chk = False
            Dval.MaxError = False
            Dval.TipMask = False
        End If

        ' The register is stored only after every field above is set, so the stored value never
        ' holds a mix of old and new flags.
        Common.User_General_Reg_Config(GYcfg) = Dval

        ' The digital-output register is written only in GUI mode; without GUI,
        ' User_Standard_DO_Config(GYcfg) keeps its previous value.
        If GUI Then
            Dim D0 As VELNELIO.LiSP.Common.Std_DO_Config

            ' in analog content
            D0.DD_Code = cmbUDD_Coding.SelectedIndex
            ' IIf returns Object, so each 1 or 0 is converted on assignment to the field's type.
            D0.ENC_Enable = IIf(chkUQuadEnable.Checked = True, 1, 0)
            D0.InitAbsOut = IIf(chkUInitAbsOut.Checked = True, 1, 0)
            D0.SSI_Enable = IIf(chkUSSI_Enable.Checked = True, 1, 0)
            D0.DD_Polarity = IIf(cmbULogicPolarity.SelectedIndex = 1, 1, 0)
            D0.SSI_Sync = IIf(cmbUSync.SelectedIndex = 1, 1, 0)
            ' cmbUQuadFreq holds eight entries in two groups of four: index 0 to 3 sets Low_Freq=1
            ' and Quad_Freq=index, while 4 to 7 sets Low_Freq=0 and Quad_Freq=index-4. For
            ' example, index 6 gives Low_Freq 0 and Quad_Freq 2.
            D0.Low_Freq = IIf(cmbUQuadFreq.SelectedIndex < 4, 1, 0)
            D0.Quad_Freq = cmbUQuadFreq.SelectedIndex Mod 4
            ' Mod 4 keeps SSIBitSel in 0 to 3; an index of 5 would be stored as 1.
            D0.SSIBitSel = cmbUssibit.SelectedIndex Mod 4
            D0.DD_Func = cmbDD_Func.SelectedIndex 'm13
            D0.Resolution = cmbUResolution.SelectedIndex

            D0.Exa_Parity = cmbUExaParity.SelectedIndex
            ' Alarm is taken from the same check box as Dval.AlarmPolarity, so the general and
            ' output registers always agree on alarm polarity.
            D0.Alarm = IIf(chkUserAlarmPol.Checked = True, 1, 0)
            D0.ToggleAlarm = IIf(chkUToggleAlarm.Checked = True, 1, 0)
            D0.Error_Bit = IIf(chkUErrorBit.Checked = True, 1, 0)

            Common.User_Standard_DO_Config(GYcfg) = D0
        End If

        Return True

    End Function

    ''' <summary>
    ''' Download user configuration
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UserDownload() As Boolean
        Dim Dval2 As VELNELIO.LiSP.Common.Std_DO_Config

        ' The connection check mirrors UserUpdate: with no connection, no control is changed.
        If chkHasConnection.Checked = False Then
            If GUI Then
                MsgBox(msgSlaveNotFound.Text)
            End If

            Return False
        End If

        Dim Dval As General_Reg
        nudUZeroOUT.Value = UserConfig.ZeroOut(GYcfg)
        nudUFullOUT.Value = UserConfig.FullOut(GYcfg)
        nudUaZero1.Value = UserConfig.aZero(GYcfg, 0)
        nudUaZero2.Value = UserConfig.aZero(GYcfg, 1)
        nudUaFull1.Value = UserConfig.aFull(GYcfg, 0)
        nudUaFull2.Value = UserConfig.aFull(GYcfg, 1)

        ' The flags are read from the stored user register, so this shows what UserUpdate last
        ' stored.
        Dval = Common.User_General_Reg_Config(GYcfg)
        chkUserAlarmPol.Checked = Dval.AlarmPolarity
        chkUZeroOnError.Checked = Dval.ZeroOnError
        ' The box is set checked first so that on firmware 399 or lower, where the register is not
        ' consulted, it still shows noise cancelling on.
        chkUNoiseCancel.Checked = True
        If FirmVersion > 399 Then

            ' The register holds a disable bit, so it is inverted to drive an enable check box.
            chkUNoiseCancel.Checked = Not (Dval.NC_Disable)  'compability

            chkUIgnoreAC.Checked = Dval.IgnoreAutoCal
            chkUEnableLinearity.Checked = Dval.EnableLinearity
            chkUVelretiaCheck.Checked = Dval.VelretiaCheck
            chkUTipMask.Checked = Dval.TipMask
            ' This decodes the two bits back into one of the three boxes, cleared first. It follows
            ' the same table as UserUpdate.
            chkUZeroR1check.Checked = False
            chkUZeroR2check.Checked = False
            chkUZeroR5check.Checked = False
            If Dval.ZerocheckH = False And Dval.ZerocheckL = True Then
                chkUZeroR1check.Checked = True
            ElseIf Dval.ZerocheckH = True And Dval.ZerocheckL = False Then
                chkUZeroR2check.Checked = True
            ElseIf Dval.ZerocheckH = True And Dval.ZerocheckL = True Then
                chkUZeroR5check.Checked = True
            ElseIf Dval.ZerocheckH = False And Dval.ZerocheckL = False Then
                chkUZeroR1check.Checked = False
                chkUZeroR2check.Checked = False
                chkUZeroR5check.Checked = False
            End If

            IC_MCB.Checked = Dval.IC_MCB_chk
            chkUMaxError.Checked = Dval.MaxError

            nudUZeroGY.Value = UserConfig.ZeroGY(GYcfg)
            nudUFullGY.Value = UserConfig.FullGY(GYcfg)
            nudPreset.Value = UserConfig.Preset(GYcfg)
            ' The sampling combo is offset by two from the stored value: Sampling 0 selects index
            ' 2. LoadFile applies the same +2 shift to files without the Version4 marker.
            cmbUSampling.SelectedIndex = UserConfig.Sampling(GYcfg) + 2
            nudUVel1.Value = UserConfig.Velocity(GYcfg, 0)
            nudUVel2.Value = UserConfig.Velocity(GYcfg, 1)
        End If

        Dval2 = Common.User_Standard_DO_Config(GYcfg)
        ' The numeric fields are assigned to Checked directly, so 0 clears a box and any other
        ' value checks it.
        chkUSSI_Enable.Checked = Dval2.SSI_Enable
        chkUQuadEnable.Checked = Dval2.ENC_Enable
        chkUInitAbsOut.Checked = Dval2.InitAbsOut


        cmbUDD_Coding.SelectedIndex = Dval2.DD_Code
        cmbULogicPolarity.SelectedIndex = Dval2.DD_Polarity
        cmbUResolution.SelectedIndex = Dval2.Resolution

        cmbUExaParity.SelectedIndex = Dval2.Exa_Parity

        cmbUSync.SelectedIndex = Dval2.SSI_Sync
        cmbUssibit.SelectedIndex = Dval2.SSIBitSel


        ' This reverses the quad-frequency packing in UserUpdate by adding 4 to Quad_Freq unless
        ' Low_Freq equals eLowFreq.LowFreq.
        If Dval2.Low_Freq = eLowFreq.LowFreq Then
            cmbUQuadFreq.SelectedIndex = Dval2.Quad_Freq
        Else
            cmbUQuadFreq.SelectedIndex = Dval2.Quad_Freq + 4
        End If

        chkUToggleAlarm.Checked = Dval2.ToggleAlarm
        chkUErrorBit.Checked = Dval2.Error_Bit

        ' The read-only text boxes are refreshed from the combos just set. Polarity index 1 shows
        ' the positive text and any other index the negative one.
        txtUDD_Coding.Text = cmbUDD_Coding.SelectedItem
        If cmbULogicPolarity.SelectedIndex = 1 Then
            txtULogicPolarity.Text = My.Resources.itmPositive
        Else
            txtULogicPolarity.Text = My.Resources.itmNegative
        End If
        Return True



    End Function

    ''' <summary>
    ''' 簡単調整
    ''' </summary>
    ''' <param name="ch">0...ch1
    ''' 1...ch2</param>
    ''' <param name="Inc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IncaZero(ByVal ch As Byte, ByVal Inc As Integer) As Boolean


        ' The step is accepted only if the result lies strictly inside Minimum and Maximum, so the
        ' limits themselves can never be reached. With Value 95, Maximum 100 and Inc 5, the sum
        ' 100 is not below 100, so False is returned and nothing changes.
        If ch = 0 Then
            If nudaZero1.Value + Inc < nudaZero1.Maximum And _
              nudaZero1.Value + Inc > nudaZero1.Minimum Then
                nudaZero1.Value = nudaZero1.Value + Inc
            Else
                Return False
            End If

        Else    'chanel1
            ' Any ch other than 0 is treated as channel 2.
            If nudaZero2.Value + Inc < nudaZero2.Maximum And _
              nudaZero2.Value + Inc > nudaZero2.Minimum Then

                nudaZero2.Value = nudaZero2.Value + Inc
            Else
                Return False
            End If

        End If
        ' SendaZero runs only after a successful step, and it reads the value just written to the
        ' control.
        SendaZero(ch)

        Return True


    End Function

    ''' <summary>
    ''' update value to user/factory
    ''' </summary>
    ''' <param name="ch">0...ch1
    ''' 1...ch2</param>
    ''' <remarks></remarks>
    Private Sub SendaZero(ByVal ch As Byte)
        ' The factory value always comes from nudaZero1 or nudaZero2. The user control and
        ' UserConfig copy are updated only when LispVersion is above 0.
        Dim intaZero As Int64
        If ch = 0 Then

            intaZero = nudaZero1.Value

            If LispVersion > 0 Then
                nudUaZero1.Value = intaZero
            End If
        Else    'chanel1
            intaZero = nudaZero2.Value

            If LispVersion > 0 Then
                nudUaZero2.Value = intaZero
            End If
        End If

        ' ch is used directly as the array index here, so it must be 0 or 1 even though the branch
        ' above accepts any non-zero value as channel 2.
        FactoryConfig.aZero(GYcfg, ch) = intaZero
        If LispVersion > 0 Then
            UserConfig.aZero(GYcfg, ch) = intaZero
        End If

    End Sub

    ''' <summary>
    ''' 簡単調整
    ''' </summary>
    ''' <param name="ch">0...ch1
    ''' 1...ch2</param>
    ''' <param name="Inc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IncaGain(ByVal ch As Byte, ByVal Inc As Integer) As Boolean
        If ch = 0 Then

            ' Same strict-bounds rule as IncaZero: a step that would land exactly on Minimum or
            ' Maximum is refused and SendaGain is not called.
            If nudaGain1.Value + Inc < nudaGain1.Maximum And _
          nudaGain1.Value + Inc > nudaGain1.Minimum Then
                nudaGain1.Value = nudaGain1.Value + Inc
            Else
                Return False
            End If

        Else    'chanel1

            If nudaGain2.Value + Inc < nudaGain2.Maximum And _
          nudaGain2.Value + Inc > nudaGain2.Minimum Then
                nudaGain2.Value = nudaGain2.Value + Inc
            Else
                Return False
            End If

        End If
        SendaGain(ch)

        Return True

    End Function

    ''' <summary>
    ''' send gain value to CPU, update factory/user gain
    ''' </summary>
    ''' <param name="ch">0...ch1
    ''' 1...ch2</param>
    ''' <remarks></remarks>
    Private Sub SendaGain(ByVal ch As Byte)
        Dim intaGain As Int64
        If ch = 0 Then

            intaGain = nudaGain1.Value

            If LispVersion > 0 Then
                ' On the user side the gain is stored in the aFull field and control, which
                ' UserUpdate later reads back as the full value.
                nudUaFull1.Value = intaGain
            End If
        Else    'chanel1
            intaGain = nudaGain2.Value

            If LispVersion > 0 Then
                nudUaFull2.Value = intaGain
            End If

        End If

        ' The factory gain is written whatever LispVersion is; the user copy follows only when
        ' LispVersion is above 0.
        FactoryConfig.aFull(GYcfg, ch) = intaGain
        If LispVersion > 0 Then
            UserConfig.aFull(GYcfg, ch) = intaGain
        End If

    End Sub

    ''' <summary>
    ''' set input GY zero and send to CPU
    ''' </summary>
    ''' <param name="Func">0...ch1
    ''' 1...ch2
    ''' 2...GY</param>
    ''' <remarks></remarks>
    Public Sub SetGYZero(ByVal Func As Integer)
        Dim temp As Int64

        ' The 450 ms pause on the calling thread comes before Status.sample is read, so the value
        ' used is the one available after that wait. The form does not respond during it.
        Thread.Sleep(450)
        If Func = 0 Then
            temp = Status.sample(GYcfg, 0)
        ElseIf Func = 1 Then
            temp = Status.sample(GYcfg, 1)
        Else
            ' Any Func other than 0 or 1 takes the channel difference. Samples of 200 on ch1 and
            ' 1200 on ch2 store 1000.
            temp = Status.sample(GYcfg, 1) - Status.sample(GYcfg, 0)
        End If

        FactoryConfig.ZeroGY(GYcfg) = temp

        nudZeroGY.Value = temp
        ' The user zero follows the factory zero only when FirmVersion is above 399; older
        ' firmware leaves UserConfig.ZeroGY alone.
        If FirmVersion > 399 Then   'LiSP initial
            UserConfig.ZeroGY(GYcfg) = temp
            nudUZeroGY.Value = temp
        End If

        ' The user output zero is overwritten from the factory value each time, and its control is
        ' copied from the factory control rather than from UserConfig.
        UserConfig.ZeroOut(GYcfg) = FactoryConfig.ZeroOut(GYcfg)
        nudUZeroOUT.Value = Me.nudZeroOut.Value

    End Sub

    ''' <summary>
    ''' set input GY full and send to CPU
    ''' </summary>
    ''' <param name="Func">0...ch1
    ''' 1...ch2
    ''' 2...GY</param>
    ''' <remarks></remarks>
    Public Sub SetGYFull(ByVal Func As Integer)
        Dim temp As Int64
        ' Same 450 ms wait and Func selection as SetGYZero, but the result goes into the
        ' full-scale fields.
        Thread.Sleep(450)
        If Func = 0 Then
            temp = Status.sample(GYcfg, 0)
        ElseIf Func = 1 Then
            temp = Status.sample(GYcfg, 1)
        Else
            temp = Status.sample(GYcfg, 1) - Status.sample(GYcfg, 0)
        End If

        FactoryConfig.FullGY(GYcfg) = temp
        nudFullGY.Value = temp
        If FirmVersion > 399 Then
            UserConfig.FullGY(GYcfg) = temp
            nudUFullGY.Value = temp
        End If
        ' As in SetGYZero, the user full output is reset from the factory value on every call.
        UserConfig.FullOut(GYcfg) = FactoryConfig.FullOut(GYcfg)
        nudUFullOUT.Value = Me.nudFullOut.Value

    End Sub

    ''' <summary>
    ''' set Function1 or Function2
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetFunction()

        ' Each combo's SelectedIndex is stored as is, so an empty combo stores -1.
        FactoryConfig.OutputFunction(GYcfg, 0) = cmbFunction1.SelectedIndex
        FactoryConfig.OutputFunction(GYcfg, 1) = cmbFunction2.SelectedIndex

    End Sub

    Public Sub SetAverage()
        ' The averaging selection is stored as the combo index for each channel.
        FactoryConfig.AnalogAVG(GYcfg, 0) = Me.cmbAnalogAVG1.SelectedIndex
        FactoryConfig.AnalogAVG(GYcfg, 1) = Me.cmbAnalogAVG2.SelectedIndex
    End Sub

    Public Sub SetStroke()

        ' Only FactoryConfig is written; SetGYZero and SetGYFull copy these into UserConfig.
        FactoryConfig.ZeroOut(GYcfg) = Me.nudZeroOut.Value
        FactoryConfig.FullOut(GYcfg) = Me.nudFullOut.Value

    End Sub

    Public Function GetDigitalOut() As Single
        Return Status.DigitalOut(GYcfg)

    End Function


    ''' <summary>
    ''' 設定されている D/D Function の出力ファンクションを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOutputFunction() As Integer

        ' The factory DD_Func picks which of the two output functions is returned. DD_Func 1
        ' returns OutputFunction(GYcfg, 1), so DD_Func must be 0 or 1.
        Return FactoryConfig.OutputFunction(GYcfg, Factory_Standard_DO_Config(GYcfg).DD_Func)

    End Function
    ''' <summary>
    ''' set velocity
    ''' </summary>
    ''' <param name="ch">0...ch1
    ''' 1...ch2</param>
    ''' <param name="Velocity"></param>
    ''' <remarks></remarks>
    Public Sub SetVelocity(ByVal ch As Byte, ByVal velocity As Long)
        ' The factory velocity is always set; the user copy follows only when FirmVersion is above
        ' 399.
        FactoryConfig.Velocity(GYcfg, ch) = velocity   'mm/sec

        If FirmVersion > 399 Then
            UserConfig.Velocity(GYcfg, ch) = velocity

        End If
    End Sub

    ''' <summary>
    ''' GY save button
    ''' </summary>
    ''' <remarks></remarks>

    Public Sub Save()
        ' SAVE is raised with 1, held for 500 ms and then returned to 0. The caller's thread is
        ' blocked for that half second.
        GYcfg.SAVE(1)
        Thread.Sleep(500)
        GYcfg.SAVE(0)
    End Sub


    ''' <summary>
    ''' LoadFile
    ''' </summary>
    ''' <param name="FileName">
    ''' </param>
    ''' <remarks></remarks>

    Friend Sub LoadFile(Optional ByVal FileName As String = "")
        Dim Fields() As String
        Dim strLine As String
        Dim Version4 As Boolean = False
        Dim dr As DialogResult
        ' With no file name a dialog is shown; cancelling leaves every control and the form title
        ' unchanged.
        If FileName = "" Then
            With Me.OpenFileDialog1
                .FileName = ""
                dr = .ShowDialog
                If dr <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                FileName = .FileName

            End With
        End If
        'TFOS STANDARD
        Using sr As New System.IO.StreamReader(FileName, System.Text.Encoding.ASCII)
            While sr.Peek <> -1
                strLine = sr.ReadLine
                ' The marker line is still split and matched against the controls like any other
                ' line; it only sets Version4.
                If strLine = "Version4" Then
                    Version4 = True
                End If

                Fields = strLine.Split(",")
                For Each Ctrl As Control In VerifyControls
                    ' Each line is compared with every control. A name that matches no control is
                    ' ignored, and a later line for the same control overwrites an earlier one.
                    If RemovePrefix(Ctrl) = Fields(0) Then
                        SetValue(Ctrl, Fields(1))

                    End If
                Next
            End While
        End Using

        ' Files without the Version4 marker store the sampling index two lower, so it is shifted
        ' up by 2 after all lines are applied.
        If Not Version4 Then
            cmbSamplingRate.SelectedIndex += 2   'LISP Version4
        End If

        ' The control list is rebuilt after loading, and the loaded path becomes OrgFileName and
        ' the window title.
        InitVerifyControls()
        OrgFileName = FileName
        Me.Text = FileName
    End Sub
    Friend Sub SaveFile(Optional ByVal FileName As String = "")
        Dim FieldName As String
        Dim FieldValue As String
        Dim dr As DialogResult
        ' The list is rebuilt before writing so the file reflects the current set of controls.
        InitVerifyControls()
        ' When the product name matches the quoted pattern, no dialog is shown and the passed
        ' FileName is used as given.
        If Not Application.ProductName Like "*試験*" Then
            If FileName = "" Then
                With Me.SaveFileDialog1
                    .FileName = ""
                    dr = .ShowDialog
                    If dr <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                    FileName = .FileName

                End With
            End If

        End If


        'TFOS STANDARD
        Dim sw As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.ASCII)
        ' The marker is written first so LoadFile later skips its sampling-index shift.
        sw.WriteLine("Version4")
        'NEW SYSTEM
        For Each ctrl As Control In VerifyControls

            FieldName = RemovePrefix(ctrl)
            FieldValue = ExtractValue(ctrl)

            ' A control is written only when both its name and its value are not Nothing; others
            ' are left out of the file.
            If FieldName IsNot Nothing And FieldValue IsNot Nothing Then
                sw.Write(FieldName & ",")
                sw.WriteLine(FieldValue)
            End If
        Next
        sw.Close()

    End Sub


    Private Sub cmbSamplingRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkzeroUresolution()
        ' If any of the three zero-resolution flags is set, resolution is forced to index 7 and
        ' disabled. Otherwise the combo is re-enabled, and zeroUreso runs in both cases.
        If zeroUresolution = True Or zeroU2resolution = True Or zeroU5resolution = True Then
            cmbUResolution.Text = "disable"
            cmbUResolution.Enabled = False
            cmbUResolution.SelectedIndex = 7
        Else
            cmbUResolution.Enabled = True
            cmbUResolution.Text = cmbUResolution.SelectedItem
        End If
        zeroUreso()
    End Sub
    Private Sub chkzeroFresolution()
        ' This is the factory-tab counterpart of chkzeroUresolution, using the factory flags and
        ' cmbResolution.
        If zeroFresolution = True Or zeroF2resolution = True Or zeroF5resolution = True Then
            cmbResolution.Text = "disable"
            cmbResolution.Enabled = False
            cmbResolution.SelectedIndex = 7
        Else
            cmbResolution.Enabled = True
            cmbResolution.Text = cmbResolution.SelectedItem
        End If
        zeroFreso()
    End Sub

    ''' <summary>
    ''' Clicking a zero-check box clears the other two, making the group behave like radio buttons.
    ''' Clicking a checked box again unchecks it, leaving none set, which UserUpdate encodes as both
    ''' bits False.
    ''' </summary>
    Private Sub chkUZeroR1check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUZeroR1check.Click
        chkUZeroR2check.Checked = False
        chkUZeroR5check.Checked = False

    End Sub

    Private Sub chkUZeroR2check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUZeroR2check.Click
        chkUZeroR1check.Checked = False
        chkUZeroR5check.Checked = False
    End Sub

    Private Sub chkUZeroR5check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUZeroR5check.Click
        chkUZeroR1check.Checked = False
        chkUZeroR2check.Checked = False
    End Sub


    Private Sub chkFZeroR1check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZeroR1check.Click
        chkZeroR2check.Checked = False
        chkZeroR5check.Checked = False
    End Sub

    Private Sub chkFZeroR2check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZeroR2check.Click
        chkZeroR1check.Checked = False
        chkZeroR5check.Checked = False
    End Sub

    Private Sub chkFZeroR5check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZeroR5check.Click
        chkZeroR1check.Checked = False
        chkZeroR2check.Checked = False
    End Sub

    ''' <summary>
    ''' MaxError and ZeroOnError exclude each other; checking either one clears the other, on both
    ''' the factory and user tabs.
    ''' </summary>
    Private Sub ChkMaxError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMaxError.Click
        chkZeroOnError.Checked = False
    End Sub

    Private Sub ChkUMaxError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUMaxError.Click
        chkUZeroOnError.Checked = False
    End Sub

    Private Sub ChkZeroOnError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZeroOnError.Click
        chkMaxError.Checked = False
    End Sub

    Private Sub chkUZeroOnError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUZeroOnError.Click
        chkUMaxError.Checked = False
    End Sub


#End Region
#Region "LIN File"
    Private Sub LinRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinRead.Click
        LinDataRead()
    End Sub

    Private Sub LinWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinWrite.Click
        LinDataWrite()
    End Sub
    Private Function LinDataRead() As Boolean
        Dim Flag As Boolean

        Dim i As Integer = 0
        Dim serial As String = 0
        ' The file name is built from the serial number and today's date with slashes changed to
        ' underscores; the date's form depends on the current culture.
        Dim sDate As String = CDate(Today.ToString)
        Dim datapath As String

        serial = Me.txtSerialNo.Text
        sDate = sDate.Replace("/", "_")
        datapath = serial & "_" & sDate & "_Lin" & ".gy"

        ' All 100 entries are read into the arrays before UpdateParam is checked, so the arrays
        ' are refreshed even when nothing is saved.
        For i = 0 To 99
            lin_tab_BASE(i) = Lin_tab.LIN_BASE_READ(GYcfg, i)
            lin_tab_COMP(i) = Lin_tab.LIN_COMP_READ(GYcfg, i)
        Next

        Dim tempPath As String = Environ("TEMP") & "\"

        ' With UpdateParam set, the method exits without writing or showing a message. No path
        ' returns True, so the result is always False.
        If UpdateParam Then Exit Function

        Flag = False
        ' tmSync is stopped while the file is written and restarted afterwards.
        tmSync.Enabled = False
        tab_SaveFile(tempPath & datapath)
        tmSync.Enabled = True

        MsgBox("線形データを保存しました")

    End Function
    Private Function LinDataWrite() As Boolean
        tmSync.Enabled = False
        ' tab_LoadFile is called with no name, so it opens the dialog. A cancel leaves
        ' OpenFileDialog1.FileName empty, which the next check uses to stop before any table
        ' write.
        tab_LoadFile()
        If Me.OpenFileDialog1.FileName = "" Then
            tmSync.Enabled = True
            Return False
        End If

        Dim i As Integer = 0

        ' All 100 entries are written from the arrays, so indices missing from the file keep
        ' whatever the arrays held before.
        For i = 0 To 99
            Lin_tab.LIN_BASE(GYcfg, i) = lin_tab_BASE(i)
            Lin_tab.LIN_COMP_COPY(GYcfg, i) = lin_tab_COMP(i)
        Next
        tmSync.Enabled = True

        MsgBox("線形データを書き込みしました")

    End Function
    Friend Sub tab_SaveFile(Optional ByVal FileName As String = "")
        Dim Base As String
        Dim Index As String
        Dim Comp As String
        Dim i As Integer


        'TFOS STANDARD 
        Dim sw As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.ASCII)

        'NEW SYSTEM
        For i = 99 To 0 Step -1

            Index = CStr(i)
            Comp = CStr(lin_tab_COMP(i))
            Base = CStr(lin_tab_BASE(i))

            If Index IsNot Nothing And Base IsNot Nothing And Comp IsNot Nothing Then
                sw.Write(Index & ",")
                sw.Write(Base & ",")
                sw.WriteLine(Comp)
            End If
        Next
        sw.Close()

    End Sub
    Friend Sub tab_LoadFile(Optional ByVal FileName As String = "")
        Dim Fields() As String
        Dim strLine As String

        Dim dr As DialogResult
        Dim I As Integer

        If FileName = "" Then
            With Me.OpenFileDialog1
                .FileName = ""
                dr = .ShowDialog
                If dr <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                FileName = .FileName

            End With
        End If

        ' The reader expects at least three comma-separated fields on each numeric line: base in
        ' the second field and comp in the third.
        Dim sr As New System.IO.StreamReader(FileName, System.Text.Encoding.ASCII)


        While sr.Peek <> -1
            strLine = sr.ReadLine
            Fields = strLine.Split(",")
            ' Every line is checked against each index from 0 to 99, so line order does not
            ' matter. Indices outside that range are ignored, and for a repeated index the last
            ' line wins. A line whose first field is not a number, a blank one too, is skipped.
            If Not IsNumeric(Fields(0)) Then Continue While
            For I = 99 To 0 Step -1
                If I = Fields(0) Then
                    lin_tab_COMP(I) = Fields(2)
                    lin_tab_BASE(I) = Fields(1)
                End If
            Next
        End While
        sr.Close()


    End Sub
#End Region

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UGYfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UGYfile.Click
        Dim Filename As String
        Dim FieldName As String
        Dim FieldValue As String
        Dim sDate As String = CDate(Today.ToString)
        Dim deskdata As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Files go to a fixed folder on the desktop, and the path is built in two places from the
        ' same folder name.
        Dim savedata As String = (Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "客先用GYファイル")

        ' The user control list is rebuilt before anything is written.
        Me.UInitVerifyControls()

        If chkHasConnection.Checked Then
            If MsgBox("現在の設定を保存してもいいですか？", MsgBoxStyle.OkCancel, "Confirimation") = MsgBoxResult.Ok Then
                ' The folder is created only when missing; the empty branch leaves an existing
                ' folder as it is.
                If Directory.Exists(deskdata & "\" & "客先用GYファイル") Then

                Else
                    Directory.CreateDirectory(deskdata & "\" & "客先用GYファイル")
                End If
                ' FactoryUpdate and UserUpdate run first so the configuration structures hold the
                ' current control values before they are written.
                FactoryUpdate()
                UserUpdate()

                sDate = sDate.Replace("/", "_")
                ' Unlike SaveFile, this file is named date first and then serial, and no Version4
                ' marker line is written.
                Filename = sDate & "_" & txtSerialNo.Text & ".gy"
                Dim sw As System.IO.StreamWriter = Nothing


                Try
                    sw = New System.IO.StreamWriter(savedata & "\" & Filename, False, System.Text.Encoding.ASCII)
                    'NEW SYSTEM
                    For Each ctrl As Control In UVerifyControls

                        FieldName = RemovePrefix(ctrl)
                        FieldValue = ExtractValue(ctrl)

                        If FieldName IsNot Nothing And FieldValue IsNot Nothing Then
                            sw.Write(FieldName & ",")
                            sw.WriteLine(FieldValue)
                        End If
                    Next
                    ' The success message is shown before the writer is closed, so the file may
                    ' not be complete on disk while the message is open.
                    MsgBox("保存しました")
                    sw.Close()

                Catch ex As Exception
                    ' On any exception the writer, if it was opened, is closed in the handler, so
                    ' the file is never left open.
                    MsgBox("保存に失敗しました")  'need to reload GY file
                    If sw IsNot Nothing Then
                        sw.Close()
                    End If
                End Try
            Else
                MsgBox("ファイルの作成を中止します")
            End If
        Else
            MsgBox("GPMが繋がっていません")
        End If
    End Sub


    Private Sub Label45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
