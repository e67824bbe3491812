' Handlers for the user configuration controls on the instrument view form. Velocity and analog
' calibration results are written into UserConfig against GYcfg, while the swap and checkbox
' handlers only change form controls. Button1 loads factory data first, fills the AnalogCal dialog
' from both UserConfig and FactoryConfig, and copies the edited values back only if the dialog
' reports them as applicable.
Imports System.Windows.Forms
Imports System.IO                   'Para utilizar StreamReader
Imports System.Configuration
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VELNELIO.LiSP.Common
Imports VELNELIO.LiSP
Imports VELNELIO.LiSP.USB

Partial Public Class frmUserView
    Inherits System.Windows.Forms.Form

#Region "User Configuration Events"

    'Este evento ajusta la velocidad 2 en el instrumento
    Private Sub nudVelocity2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVelocity2.Validated
        Dim f As Decimal
        ' Only instruments with VERSION above 19 get a second velocity; on older ones nothing is
        ' stored. The slot stores FS*10 divided by the chosen value, rounded by CInt, so FS = 1000
        ' and a value of 50 give 200.
        If Me.GYcfg.VERSION > 19 Then
            f = nudVelocity2.Value
            UserConfig.Velocity(GYcfg, 1) = CInt(Me.FS * 10 / f)                 'el segundo valor es 10 veces la primera velocidad
        End If
    End Sub


    'Cuando elige MAXIMO, el minimo es CERO -esto es para Rpm y Voltaje
    Private Sub ChkZeroOnError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUZeroOnError.Click
        ' The two error options are mutually exclusive, so checking one clears the other.
        Me.chkUMaxError.Checked = False
    End Sub

    'Cuando elige CERO el máximo es MÁXIMO -esto es para Rpm y Voltaje
    Private Sub ChkFullError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUMaxError.Click
        Me.chkUZeroOnError.Checked = False
    End Sub

    'Procedimiento cuando se elige Abrir configuración del menú
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadFile("")
    End Sub

    'Procedimiento cuando se elige Guardar Como del menú
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Me.InitVerifyControls()

        SaveFile("")
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        LoadFile("")
    End Sub

    'este evento invierte salidas digitales
    Private Sub DigInversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigInversion.Click
        Dim temp As Decimal
        ' The temp holds the old zero value because the next line overwrites it. For example, zero
        ' 0 and full 100 become zero 100 and full 0, which inverts the output.
        temp = Me.nudUZeroOUT.Value
        Me.nudUZeroOUT.Value = Me.nudUFullOUT.Value
        Me.nudUFullOUT.Value = temp
    End Sub

    'este evento invierte salidas analogicas de canal 1
    Private Sub Ana1chInversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ana1chInversion.Click
        Dim temp As Decimal
        temp = Me.nudUaZero1.Value
        Me.nudUaZero1.Value = Me.nudUaFull1.Value
        Me.nudUaFull1.Value = temp
    End Sub

    'este evento invierte salidas analogicas de canal 2
    Private Sub Ana2chInversion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ana2chInversion.Click
        Dim temp As Decimal
        temp = Me.nudUaZero2.Value
        Me.nudUaZero2.Value = Me.nudUaFull2.Value
        Me.nudUaFull2.Value = temp
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        Dim MYNEWFILE As String
        MYNEWFILE = Path.GetFullPath(Me.SaveFileDialog1.FileName)
    End Sub

#End Region

#Region "Analog Notes"

    Private Sub chkHasConnection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHasConnection.CheckedChanged
        ' conec mirrors the checkbox, so it follows every change, including changes made from
        ' code.
        If chkHasConnection.Checked Then
            Me.conec = True
        Else
            Me.conec = False
        End If
    End Sub

#End Region

#Region "Analog Calibration"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim newDlg As AnalogCal = New AnalogCal()

        ' FactoryDownload runs before the FactoryConfig reads below, so the dialog receives
        ' factory values taken after that call.
        FactoryDownload()

        ' Index 0 of aZero and aFull is analog channel 1 and index 1 is channel 2. The full values
        ' go into the dialog's gain properties.
        newDlg.UaZero1 = UserConfig.aZero(GYcfg, 0)
        newDlg.UaZero2 = UserConfig.aZero(GYcfg, 1)
        newDlg.UaGain1 = UserConfig.aFull(GYcfg, 0)
        newDlg.UaGain2 = UserConfig.aFull(GYcfg, 1)
        newDlg.UzeroGY = UserConfig.ZeroGY(GYcfg)
        newDlg.UfullGY = UserConfig.FullGY(GYcfg)

        newDlg.FzeroGY = FactoryConfig.ZeroGY(GYcfg)
        newDlg.FfullGY = FactoryConfig.FullGY(GYcfg)
        newDlg.FaZero1 = FactoryConfig.aZero(GYcfg, 0)
        newDlg.FaZero2 = FactoryConfig.aZero(GYcfg, 1)
        newDlg.FaGain1 = FactoryConfig.aFull(GYcfg, 0)
        newDlg.FaGain2 = FactoryConfig.aFull(GYcfg, 1)
        ' The digital limits come from the form controls, not from UserConfig.
        newDlg.UdZero = Me.nudUZeroOUT.Value
        newDlg.Udfull = Me.nudUFullOUT.Value


        ' ShowDialog is modal, so the results below are read only after the dialog closes.
        newDlg.ShowDialog(Me)

        ' An enabled Apply button is the sign that there are values to take. Channel index 0
        ' updates the channel 1 controls, and any other index updates channel 2.
        If newDlg.btnApply.Enabled Then
            If newDlg.comChannel.SelectedIndex = 0 Then
                Me.nudUaFull1.Value = newDlg.numAnalogFull.Value
                Me.nudUaZero1.Value = newDlg.numAnalogZero.Value
            Else
                Me.nudUaFull2.Value = newDlg.numAnalogFull.Value
                Me.nudUaZero2.Value = newDlg.numAnalogZero.Value
            End If

            ' Both channels are written back from the controls, so the channel that was not edited
            ' also takes its current control value, rounded by CInt.
            UserConfig.aZero(GYcfg, 0) = CInt(Me.nudUaZero1.Value)
            UserConfig.aFull(GYcfg, 0) = CInt(Me.nudUaFull1.Value)
            UserConfig.aZero(GYcfg, 1) = CInt(Me.nudUaZero2.Value)
            UserConfig.aFull(GYcfg, 1) = CInt(Me.nudUaFull2.Value)

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        newDlg.Dispose()

    End Sub

#End Region

End Class
