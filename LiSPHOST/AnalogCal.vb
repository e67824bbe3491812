''' <summary>
''' A calibration form that turns a channel's zero and gain DAC counts into analog output values, in
''' volts or mA, and derives new zero and full values from stroke settings. The caller sets the
''' Friend fields first. Load and channel changes convert the selected channel's counts through
''' DACOUT and AnalogOUT into the F readouts, then copy those into the U fields the user edits.
''' FullDACOut and ZeroDACOut hold the last channel's voltages so an output-type change can
''' recompute without re-reading the channel. Calculate runs GYStroke and, on success, enables
''' Apply, which only closes the form.
''' </summary>
Public Class AnalogCal

    '20181116 Analog special calibration
    Friend UaZero1 As Decimal
    Friend FaZero1 As Decimal
    Friend UaGain1 As Decimal
    Friend FaGain1 As Decimal
    Friend UaZero2 As Decimal
    Friend FaZero2 As Decimal
    Friend UaGain2 As Decimal
    Friend FaGain2 As Decimal
    Friend UzeroGY As Decimal
    Friend UfullGY As Decimal
    Friend FzeroGY As Decimal
    Friend FfullGY As Decimal
    ' ----
    '20200312 Device Type
    Friend UdZero As Decimal
    Friend Udfull As Decimal

    '20200311 Stroke CAL
    Dim FullDACOut As Single
    Dim ZeroDACOut As Single
    ''' <summary>
    ''' Resistor values shared by AnalogOUT and Analog_to_DAC; changing one changes both the forward
    ''' and reverse conversions.
    ''' </summary>
    Dim Rgain As Decimal = 10000
    Dim Rset As Decimal = 2400
    Dim Ros As Decimal = 75000
    ''' <summary>
    ''' Set by GYStroke to the F-side DAC counts that line up with the GY zero and full readings.
    ''' </summary>
    Dim aZero As Decimal    '系数1
    Dim aFull As Decimal    '系数2
    ' ----

    '20200311 Stroke CAL
    Private Sub AnalogCal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comChannel.SelectedIndex = 0
        btnApply.Enabled = False
        ' Channel 1 is computed again here even though selecting index 0 may already have raised
        ' the channel handler.
        FullDACOut = DACOUT(FaGain1)
        ZeroDACOut = DACOUT(FaZero1)
        AnalogOUT(FullDACOut, ZeroDACOut)
        ' The device span is divided by 1000, so Udfull 50000 with UdZero 0 shows a full stroke of
        ' 50.
        numFStrokeFull.Value = (Udfull - UdZero) / 1000
        numUAnalogZero.Value = numFAnalogZero.Value
        numUAnalogFull.Value = numFAnalogFull.Value
        numUStrokeZero.Value = numFStrokeZero.Value
        numUStrokeFull.Value = numFStrokeFull.Value
    End Sub
    ' ----

    '20200311 Stroke CAL
    Private Sub comChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comChannel.SelectedIndexChanged
        FullDACOut = 0
        ZeroDACOut = 0

        If comChannel.SelectedIndex = 0 Then
            FullDACOut = DACOUT(FaGain1)
            ZeroDACOut = DACOUT(FaZero1)
        Else
            FullDACOut = DACOUT(FaGain2)
            ZeroDACOut = DACOUT(FaZero2)
        End If
        AnalogOUT(FullDACOut, ZeroDACOut)
        numUAnalogZero.Value = numFAnalogZero.Value
        numUAnalogFull.Value = numFAnalogFull.Value
    End Sub
    ''' <summary>
    ''' Scales a 16-bit count to the 0 to 5 V DAC range: a count of 32768 gives 2.5.
    ''' </summary>
    Private Function DACOUT(ByVal Gain As Single) As Single
        'Change 2020/04/10
        Return 5 * Gain / 65536
    End Function
    Private Sub AnalogOUT(ByVal full As Single, ByVal zero As Single)
        If comOutputType.SelectedIndex = 0 Then
            ' For 2.5 V: 2.5/2400 + (2.5-5)/75000 = 0.0010083, times 5000 gives about 5.04 V.
            numFAnalogFull.Value = Rgain / 2 * (full / Rset + (full - 5) / Ros)
            numFAnalogZero.Value = Rgain / 2 * (zero / Rset + (zero - 5) / Ros)
        Else
            ' The same sum times 10000, so 2.5 V gives about 10.08 mA.
            numFAnalogFull.Value = 10 * (full / Rset + (full - 5) / Ros) * 1000
            numFAnalogZero.Value = 10 * (zero / Rset + (zero - 5) / Ros) * 1000
        End If
    End Sub
    Private Function Analog_to_DAC(ByVal AnalogOut As Single) As Single
        Dim ADCOut As Single
        If comOutputType.SelectedIndex = 0 Then
            ' This branch solves the voltage formula in AnalogOUT for the DAC voltage.
            ADCOut = (2 * AnalogOut * Rset * Ros / Rgain + 5 * Rset) / (Ros + Rset)
        Else
            ADCOut = (0.1 * AnalogOut * Rset * Ros + 5 * Rset) / (Ros + Rset)
        End If
        Return ADCOut
    End Function
    Private Sub GYStroke(ByVal FaZero As Decimal, ByVal FaGain As Decimal, _
                         ByVal UaZeroGY As Decimal, ByVal UafullGY As Decimal)
        '注释：
        '全实程u电流 小 全冲程f电流
        '零实程u电流 大 零冲程f电流
        Dim a2 As Single
        Dim a As Single
        Dim c1 As Single
        Dim c2 As Single
        Dim c As Single
        Dim w1 As Single
        Dim w2 As Single
        Dim cc As Single
        Dim w1k As Single
        Dim w1q As Single
        Dim w2q As Single

        ' Counts per stroke unit, taken from the GY span over the F full stroke; an F stroke of 0
        ' throws here.
        a = (UafullGY - UaZeroGY) / numFStrokeFull.Value
        w2 = a * numUStrokeZero.Value + UaZeroGY - a * numFStrokeZero.Value
        ' The bracket reduces to U full stroke plus U zero stroke, so w1 and w2 are the GY counts
        ' at the two ends of the U stroke.
        w1 = a * (numUStrokeFull.Value + numFStrokeZero.Value - (numFStrokeZero.Value - numUStrokeZero.Value)) + UaZeroGY - a * numFStrokeZero.Value

        ' c and c2 form the line that maps w2 to FaZero and w1 to FaGain.
        c = (FaGain - FaZero) / (w1 - w2)
        c2 = FaZero - c * w2

        aZero = c * UaZeroGY + c2
        aFull = c * UafullGY + c2

        ' cc and w1k put FaZero at 0 and FaGain at 10, and w1q and w2q invert that for the U
        ' analog targets.
        cc = 10 / (FaGain - FaZero)
        w1k = -cc * FaZero
        w1q = (numUAnalogZero.Value - w1k) / cc
        w2q = (numUAnalogFull.Value - w1k) / cc
        ' This line maps w2 to the zero target and w1 to the full target; it is then evaluated at
        ' the GY readings.
        a2 = (w2q - w1q) / (w1 - w2)
        c1 = w1q - a2 * w2

        w2q = UaZeroGY * a2 + c1
        w1q = UafullGY * a2 + c1
        numAnalogZero.Value = w2q
        numAnalogFull.Value = w1q

    End Sub
    Private Sub btnAnalogCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalogCal.Click
        ' A stroke of 0 makes GYStroke divide by zero: nothing is computed and Apply stays as it was.
        Try
            If comChannel.SelectedIndex = 0 Then
                GYStroke(FaZero1, FaGain1, UzeroGY, UfullGY)
                'channel1
            Else
                GYStroke(FaZero2, FaGain2, UzeroGY, UfullGY)
                'channel2
            End If
        Catch ex As Exception
            MsgBox("0は入力出来ません")
            Exit Sub
        End Try
        ' Apply is enabled only after a calculation that raised no exception.
        btnApply.Enabled = True
    End Sub
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Close()
    End Sub

    Private Sub comOutputType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comOutputType.SelectedIndexChanged
        If comOutputType.SelectedIndex = 0 Then
            Label6.Text = "V"
            Label7.Text = "V"
            Label8.Text = "V"
            Label9.Text = "V"
            ' The F analog readouts are recomputed in the new unit, and the U analog fields start
            ' again from them, as on a channel change.
            AnalogOUT(FullDACOut, ZeroDACOut)

        Else
            Label6.Text = "mA"
            Label7.Text = "mA"
            Label8.Text = "mA"
            Label9.Text = "mA"
            AnalogOUT(FullDACOut, ZeroDACOut)

        End If
        numUAnalogZero.Value = numFAnalogZero.Value
        numUAnalogFull.Value = numFAnalogFull.Value
    End Sub
End Class
