''' <summary>
''' On load, finds and opens an ISO9141 USB device and lists every Command value; Send passes
''' command, address and number to Param_RW.
''' </summary>
Public Class Test

    Dim GYcfg As New LiSP.USB
    Dim Serial As String

    Private Sub Test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Serial = GYcfg.DeviceSearch(LiSP.USB.CommHardware.ISO9141)

        If Serial Is Nothing Then
            'デバイスがなければ終了
            Me.Dispose()
            Exit Sub
        End If

        ' On failure the combo is never filled.
        If GYcfg.OpenGY(Serial, LiSP.USB.CommHardware.ISO9141) Then

        Else
            MsgBox("見つかりませんでした")
            Exit Sub
        End If

        cmbTxCommand.DataSource = [Enum].GetValues(GetType(LiSP.Common.Command))

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Empty or non-numeric data is refused before anything is sent.
        If Not IsNumeric(txtTxData.Text) Then
            MsgBox("データを数値で入力してください")
            Exit Sub
        End If
        ' IsNumeric accepts "2.5", which CInt rounds to 2.
        Dim iTxData As Integer = CInt(txtTxData.Text)

        ' Convert.ToByte needs an address of 0 to 255; iTxData is shown only when Param_RW returns
        ' True.
        If (GYcfg.Param_RW(cmbTxCommand.SelectedValue, Convert.ToByte(nudTxAddress.Value), iTxData, 1000)) Then
            txtRxData.Text = CStr(iTxData)
        End If
    End Sub
End Class
