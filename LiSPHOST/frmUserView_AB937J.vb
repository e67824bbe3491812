''' <summary>
''' Polls a two-channel device through AB937J_Lib1 on a timer and lets the user read and write its
''' stored parameters. CheckBox1 switches the library and tmSync on and off together. Each tick
''' pings the device, shows counts, scaled values, error bits and switch bits per channel, and pulls
''' the parameters once whenever the connection comes up. MenuItem6_Click copies device values into
''' the controls, and MenuItem7_Click writes one of two groups back, chosen by UpdateMode.
''' UpdateParam is the shared flag that makes ticks do nothing while a read or write runs.
''' </summary>
Public Class frmUserView_AB937J


    Public IsConnect As Boolean = False
    Private VerifyControls As New ArrayList
    ''' <summary>
    ''' True while parameters are read or written; tmSync_Tick skips all its work while it is set.
    ''' </summary>
    Private UpdateParam As Boolean
    Public CommPortName As String
    ''' <summary>
    ''' Dividing by this 256 shifts a register right eight bits; masking with 7 then keeps bits 8 to
    ''' 10 as an index from 0 to 7.
    ''' </summary>
    Private Const Resolution_MASK As Integer = &H100
    Private PreviousConnection As Boolean = False
    Private PreservedPosition As Integer

    ''' <summary>
    ''' 0 makes MenuItem7_Click write the U group, and any other value the F group.
    ''' </summary>
    Private UpdateMode As Integer = 0

    Public Sub New()
        ' Load application settings.
        My.Settings.Reload()

        ' If the settings indicate a specific language,
        ' set the current UI culture and create a new
        ' resource manager.
        ' Otherwise, use the OS defaults.
        If My.Settings.language = 1 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en")
        ElseIf My.Settings.language = 2 Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ja-JP")
        End If

        ' This function controls the initialization of
        ' controls and must be called after the CultureInfo
        ' has been set, above.
        InitializeComponent()
    End Sub

    Private Sub InitVerifyControls()
        VerifyControls.Clear()
    End Sub

    Private Sub frmUserView_AB937J_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitVerifyControls()
        gpbMonitor1.Enabled = False

        chkHasConnection.Checked = False

        ' Load runs when the form is first shown, so CommPortName must be set before then.
        AB937J_Lib1.ComPortNumber = CommPortName

    End Sub


    Private Sub tmSync_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmSync.Tick
        If (UpdateParam = False) Then
            chkHasConnection.Checked = AB937J_Lib1.PING()

            If (AB937J_Lib1.IsCommSuccess = False) Then
                ' Unchecking CheckBox1 makes its handler turn off the library and this timer, so
                ' polling stops until the user checks it again.
                CheckBox1.Checked = False
                Exit Sub
            End If

            If PreviousConnection = False And chkHasConnection.Checked = True Then
                ' Parameters are pulled once on each change from not connected to connected, not
                ' on every tick.
                MenuItem6_Click(sender, e)
            End If
            PreviousConnection = chkHasConnection.Checked

            If chkHasConnection.Checked Then

                Dim ResolutionIndex(1) As Byte
                ' Example: a register of &H300 (768) gives 768 \ 256 = 3, and 3 And 7 = 3.
                ResolutionIndex(0) = (AB937J_Lib1.STD_DO_REG(0) \ Resolution_MASK) And 7
                ResolutionIndex(1) = (AB937J_Lib1.STD_DO_REG(1) \ Resolution_MASK) And 7

                Dim lWork As Int32
                Dim UIMIN_Rev(7) As Int32
                UIMIN_Rev(0) = 100
                UIMIN_Rev(1) = 50
                UIMIN_Rev(2) = 12
                UIMIN_Rev(3) = 10
                UIMIN_Rev(4) = 6
                UIMIN_Rev(5) = 5
                UIMIN_Rev(6) = 2
                UIMIN_Rev(7) = 1


                lWork = AB937J_Lib1.DigitalOut(0)
                If AB937J_Lib1.IsCommSuccess Then
                    ' On a failed read the label keeps its old count, and the scaled value below
                    ' is worked from that old text.
                    lblSensorBin1.Text = lWork
                End If


                lWork = AB937J_Lib1.DigitalOut(1)
                If AB937J_Lib1.IsCommSuccess Then
                    lblSensorBin2.Text = lWork
                End If

                ' Example: count 1234 at index 3 gives 1234 * 10 / 1000 = 12.340.
                lblDigital1.Text = Format(lblSensorBin1.Text * UIMIN_Rev(ResolutionIndex(0)) / 1000, "0.000")
                lblDigital2.Text = Format(lblSensorBin2.Text * UIMIN_Rev(ResolutionIndex(1)) / 1000, "0.000")


                ' Entries stay 0 when a read fails, so that channel then shows as error-free.
                Dim ulERR(1) As Int32

                lWork = AB937J_Lib1.SysError(0)
                If AB937J_Lib1.IsCommSuccess Then
                    ulERR(0) = lWork
                End If

                lWork = AB937J_Lib1.SysError(1)
                If AB937J_Lib1.IsCommSuccess Then
                    ulERR(1) = lWork
                End If


                If (ulERR(0) > 0) Then
                    lblSensorBin1.ForeColor = Color.HotPink
                    lblDigital1.ForeColor = Color.HotPink
                    lblMoniU1.ForeColor = Color.HotPink
                Else
                    lblSensorBin1.ForeColor = Color.Lime
                    lblDigital1.ForeColor = Color.Lime
                    lblMoniU1.ForeColor = Color.Lime
                End If

                If (ulERR(1) > 0) Then
                    lblSensorBin2.ForeColor = Color.HotPink
                    lblDigital2.ForeColor = Color.HotPink
                    lblMoniU2.ForeColor = Color.HotPink
                Else
                    lblSensorBin2.ForeColor = Color.Lime
                    lblDigital2.ForeColor = Color.Lime
                    lblMoniU2.ForeColor = Color.Lime
                End If

                ' Bit values 1, 2, 4, 8 and 16 of the error word each drive one checkbox, in that
                ' order.
                chkErrorChecksum1.Checked = ((ulERR(0) And 1) <> 0)
                chkWireFault1.Checked = ((ulERR(0) And 2) <> 0)
                chkErrorMagnet1.Checked = ((ulERR(0) And 4) <> 0)
                chkErrorTDC1.Checked = ((ulERR(0) And 8) <> 0)
                chkErrorAC1.Checked = ((ulERR(0) And 16) <> 0)

                chkErrorChecksum2.Checked = ((ulERR(1) And 1) <> 0)
                chkWireFault2.Checked = ((ulERR(1) And 2) <> 0)
                chkErrorMagnet2.Checked = ((ulERR(1) And 4) <> 0)
                chkErrorTDC2.Checked = ((ulERR(1) And 8) <> 0)
                chkErrorAC2.Checked = ((ulERR(1) And 16) <> 0)



                Dim ulSW(1) As Int32
                lWork = AB937J_Lib1.Switch(0)
                If AB937J_Lib1.IsCommSuccess Then
                    ulSW(0) = lWork
                End If

                lWork = AB937J_Lib1.Switch(1)
                If AB937J_Lib1.IsCommSuccess Then
                    ulSW(1) = lWork
                End If

                ' Bit values 1, 2 and 4 drive the enable, direction and AC boxes; the enable box
                ' later decides whether the channel's labels are active.
                chkChEnable1.Checked = ((ulSW(0) And 1) <> 0)
                chkDirection1.Checked = ((ulSW(0) And 2) <> 0)
                chkACEnable1.Checked = ((ulSW(0) And 4) <> 0)

                chkChEnable2.Checked = ((ulSW(1) And 1) <> 0)
                chkDirection2.Checked = ((ulSW(1) And 2) <> 0)
                chkACEnable2.Checked = ((ulSW(1) And 4) <> 0)


                Me.Text = "AB937J Manager (Connected)"

            Else
                Me.Text = "AB937J Manager (Not connected)"
            End If


            ' This also runs when not connected, so the groups grey out while the labels keep the
            ' last switch states seen.
            gpbMonitor1.Enabled = chkHasConnection.Checked
            gpbMonitor2.Enabled = chkHasConnection.Checked

            lblSensorBin1.Enabled = chkChEnable1.Checked
            lblDigital1.Enabled = chkChEnable1.Checked
            lblMoniU1.Enabled = chkChEnable1.Checked

            lblSensorBin2.Enabled = chkChEnable2.Checked
            lblDigital2.Enabled = chkChEnable2.Checked
            lblMoniU2.Enabled = chkChEnable2.Checked

        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If AB937J_Lib1.PING = True Then

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AB937J_Lib1.EPING()

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' If any Value assignment below throws because a reading is outside the control's Minimum
        ' or Maximum, the rest is skipped with a message, and UpdateParam is cleared all the same.
        UpdateParam = True
        Try
            nudUCZero1.Value = AB937J_Lib1.UZeroGY(0)
            nudUCZero2.Value = AB937J_Lib1.UZeroGY(1)

            nudUCFull1.Value = AB937J_Lib1.UFullGY(0)
            nudUCFull2.Value = AB937J_Lib1.UFullGY(1)

            ' The shown span is full output minus zero output, undoing the U write: a full output
            ' of 520 with a zero output of 20 shows as 500.
            nudUdFull1.Value = AB937J_Lib1.UFullOut(0) - AB937J_Lib1.UZeroOut(0)
            nudUdFull2.Value = AB937J_Lib1.UFullOut(1) - AB937J_Lib1.UZeroOut(1)

            ' An index past the combo's entries throws, which ends the read at the message.
            cmbUResolution1.SelectedIndex = (AB937J_Lib1.STD_DO_REG(0) \ Resolution_MASK) And 7
            cmbUResolution2.SelectedIndex = (AB937J_Lib1.STD_DO_REG(1) \ Resolution_MASK) And 7

            nudUSerialNo1.Value = AB937J_Lib1.USerialNo(0)
            nudUSerialNo2.Value = AB937J_Lib1.USerialNo(1)

            nudFCZero1.Value = AB937J_Lib1.FZeroGY(0)
            nudFCZero2.Value = AB937J_Lib1.FZeroGY(1)

            nudFCFull1.Value = AB937J_Lib1.FFullGY(0)
            nudFCFull2.Value = AB937J_Lib1.FFullGY(1)

            ' Here the span is full plus zero output; the F write stores a zero output of 0, so a
            ' value written by this form reads back unchanged.
            nudFdFull1.Value = AB937J_Lib1.FFullOut(0) + AB937J_Lib1.FZeroOut(0)
            nudFdFull2.Value = AB937J_Lib1.FFullOut(1) + AB937J_Lib1.FZeroOut(1)

            nudFMask1.Value = AB937J_Lib1.Mask(0)
            nudFMask2.Value = AB937J_Lib1.Mask(1)

            nudSerialNo.Value = AB937J_Lib1.SerialNo

        Catch ex As Exception
            ' Controls assigned before the failure keep their new values.
            MsgBox("パラメータ読み込み失敗")
        End Try

        UpdateParam = False

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        UpdateParam = True

        ' A direct menu click always writes the U group, because the mode is reset to 0 after
        ' every write.
        If UpdateMode = 0 Then
            AB937J_Lib1.UZeroGY(0) = nudUCZero1.Value
            AB937J_Lib1.UFullGY(0) = nudUCFull1.Value


            AB937J_Lib1.UZeroGY(1) = nudUCZero2.Value
            AB937J_Lib1.UFullGY(1) = nudUCFull2.Value


            ' The entered span is added to the zero output read back now: a span of 500 over a
            ' zero output of 20 stores 520.
            AB937J_Lib1.UFullOut(0) = nudUdFull1.Value + AB937J_Lib1.UZeroOut(0)
            AB937J_Lib1.UFullOut(1) = nudUdFull2.Value + AB937J_Lib1.UZeroOut(1)

            ' The register is written as index times 256 alone, so its bits outside 8 to 10 go out
            ' as zero; index 3 writes 768.
            AB937J_Lib1.STD_DO_REG(0) = cmbUResolution1.SelectedIndex * Resolution_MASK
            AB937J_Lib1.STD_DO_REG(1) = cmbUResolution2.SelectedIndex * Resolution_MASK


            ' The second argument matches the group being written, 0 here and 1 in the F branch;
            ' the 100 ms pauses space the saves apart.
            AB937J_Lib1.SAVE(0, 0)
            System.Threading.Thread.Sleep(100)
            AB937J_Lib1.SAVE(1, 0)
            System.Threading.Thread.Sleep(100)

        Else
            AB937J_Lib1.FZeroGY(0) = nudFCZero1.Value
            AB937J_Lib1.FFullGY(0) = nudFCFull1.Value

            ' Zero output is forced to 0 so that the stored full output equals the entered span.
            AB937J_Lib1.FZeroOut(0) = 0
            AB937J_Lib1.FFullOut(0) = nudFdFull1.Value

            AB937J_Lib1.Mask(0) = nudFMask1.Value

            ' The single serial number is set before the channel 0 save; the channel 1 save
            ' follows without it being set again.
            AB937J_Lib1.SerialNo = nudSerialNo.Value

            AB937J_Lib1.SAVE(0, 1)
            System.Threading.Thread.Sleep(100)

            AB937J_Lib1.FZeroGY(1) = nudFCZero2.Value
            AB937J_Lib1.FFullGY(1) = nudFCFull2.Value

            AB937J_Lib1.FZeroOut(1) = 0
            AB937J_Lib1.FFullOut(1) = nudFdFull2.Value

            AB937J_Lib1.Mask(1) = nudFMask2.Value

            AB937J_Lib1.SAVE(1, 1)
            System.Threading.Thread.Sleep(100)
        End If


        ' Because of this reset, the F group is written only through MenuItem2_Click.
        UpdateMode = 0
        UpdateParam = False

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dispose()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Any other entry, including cancel, leaves the mode unchanged and writes nothing. The tick
        ' does nothing while the box is open.
        UpdateParam = True
        ' Only an exact match switches to the F group and writes it at once.
        If InputBox("Enter the password") = "1234" Then
            UpdateMode = 1
            MenuItem7_Click(sender, e)
        End If
        UpdateParam = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A single checkbox drives both the library and the polling timer, so the two are always
        ' switched together.
        AB937J_Lib1.Enabled = CheckBox1.Checked

        tmSync.Enabled = CheckBox1.Checked
    End Sub
End Class
