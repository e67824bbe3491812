''' <summary>
''' The options of frmHome (mnuSetting): what globals.vb LoadConfig and SaveConfig keep. OK stores
''' them through SaveConfig; Cancel leaves them as they were.
''' </summary>
Public Class frmSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds its layout in code as a two-column table of label and control pairs. Load copies the
    ''' shared globals into the controls each time the form loads. The OK handler copies them back
    ''' in the same order before saving.
    ''' </summary>
    Friend WithEvents chkAutoSave As New CheckBox With {.Name = "chkAutoSave", .Text = "更新時に自動保存する", .AutoSize = True}
    Friend WithEvents txtSavePath As New TextBox With {.Name = "txtSavePath", .Width = 300}
    Friend WithEvents txtRecordFilePath As New TextBox With {.Name = "txtRecordFilePath", .Width = 300}
    Friend WithEvents chkAutoLang As New CheckBox With {.Name = "chkAutoLang", .Text = "言語を自動で選ぶ", .AutoSize = True}
    Friend WithEvents chkEnlang As New CheckBox With {.Name = "chkEnlang", .Text = "English", .AutoSize = True}
    ''' <summary>
    ''' With the default Minimum of 0, the range is 0 to 255. nudPbSimComPort has the same range.
    ''' </summary>
    Friend WithEvents nudStartUpBehaviour As New NumericUpDown With {.Name = "nudStartUpBehaviour", .Maximum = 255}
    Friend WithEvents nudPbSimComPort As New NumericUpDown With {.Name = "nudPbSimComPort", .Maximum = 255}
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK"}
    ''' <summary>
    ''' Closes the dialog through its DialogResult alone, and no handler writes the globals on this
    ''' path.
    ''' </summary>
    Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "キャンセル", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim Table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        ' Items alternate between the left and right cells. Each string becomes a label, and an
        ' empty string keeps the pairing beside a checkbox that carries its own text. The last
        ' pair puts OK and Cancel side by side.
        Dim Rows As Object() = {"", chkAutoSave, "保存フォルダ", txtSavePath, "記録フォルダ", txtRecordFilePath,
                                "", chkAutoLang, "言語", chkEnlang, "起動時の動作", nudStartUpBehaviour,
                                "PbSim COMポート", nudPbSimComPort, btnOK, btnCancel}
        For Each Item As Object In Rows
            Table.Controls.Add(If(TypeOf Item Is Control, CType(Item, Control), New Label With {.Text = CStr(Item), .AutoSize = True, .Anchor = AnchorStyles.Left}))
        Next
        Controls.Add(Table)
        AcceptButton = btnOK
        ' Enter fires btnOK's Click, which sets DialogResult itself because btnOK has none. Esc
        ' fires btnCancel.
        CancelButton = btnCancel
        ClientSize = New System.Drawing.Size(440, 260)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Name = "frmSetting"
        Text = "オプション"
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkAutoSave.Checked = AutoSave
        txtSavePath.Text = SavePath
        txtRecordFilePath.Text = RecordFilePath
        chkAutoLang.Checked = AutoLang
        chkEnlang.Checked = Enlang
        ' Value throws if the stored global is outside 0 to 255, and that ends the rest of Load.
        nudStartUpBehaviour.Value = StartUpBehaviour
        nudPbSimComPort.Value = PbSimComPort
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AutoSave = chkAutoSave.Checked
        SavePath = txtSavePath.Text
        RecordFilePath = txtRecordFilePath.Text
        AutoLang = chkAutoLang.Checked
        Enlang = chkEnlang.Checked
        StartUpBehaviour = nudStartUpBehaviour.Value
        PbSimComPort = nudPbSimComPort.Value
        SaveConfig()
        ' Closes a modal dialog, and is set only after SaveConfig returns.
        DialogResult = DialogResult.OK
    End Sub
End Class
