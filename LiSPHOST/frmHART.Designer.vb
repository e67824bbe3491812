<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHART
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.cmbCOMport = New System.Windows.Forms.ComboBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.COM_select = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlMonitor = New System.Windows.Forms.Panel()
        Me.lblDAC2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDAC1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbOutput20mA = New System.Windows.Forms.RadioButton()
        Me.rdbOutput4mA = New System.Windows.Forms.RadioButton()
        Me.rdbOutputMagnet = New System.Windows.Forms.RadioButton()
        Me.lblPositionValue1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPositionValue2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudFilter = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAdjust4mA = New System.Windows.Forms.Button()
        Me.btnZeroSet = New System.Windows.Forms.Button()
        Me.btnFullSet = New System.Windows.Forms.Button()
        Me.btnAdjust20mA = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudStroke = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudAnalogFull = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudAnalogZero = New System.Windows.Forms.NumericUpDown()
        Me.lblEstStroke = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nudFullGY = New System.Windows.Forms.NumericUpDown()
        Me.nudZeroGY = New System.Windows.Forms.NumericUpDown()
        Me.btnSendFactory = New System.Windows.Forms.Button()
        Me.nudSerial = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pgbComm = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkStatusMalf = New System.Windows.Forms.CheckBox()
        Me.chkStatusConfig = New System.Windows.Forms.CheckBox()
        Me.chkStatusCold = New System.Windows.Forms.CheckBox()
        Me.chkStatusMoreStatus = New System.Windows.Forms.CheckBox()
        Me.chkStatusAnalogFixed = New System.Windows.Forms.CheckBox()
        Me.chkStatusAnalogSaturated = New System.Windows.Forms.CheckBox()
        Me.chkStatusNonPri = New System.Windows.Forms.CheckBox()
        Me.chkStatusPri = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlMonitor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudStroke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAnalogFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAnalogZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(35, 103)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(112, 30)
        Me.btnConnect.TabIndex = 2
        Me.btnConnect.Text = "Open"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'cmbCOMport
        '
        Me.cmbCOMport.FormattingEnabled = True
        Me.cmbCOMport.Location = New System.Drawing.Point(34, 59)
        Me.cmbCOMport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCOMport.Name = "cmbCOMport"
        Me.cmbCOMport.Size = New System.Drawing.Size(128, 24)
        Me.cmbCOMport.TabIndex = 1
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(699, 834)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 30)
        Me.Button10.TabIndex = 51
        Me.Button10.Text = "Fact_Mode"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(31, 26)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 16)
        Me.Label15.TabIndex = 3943
        Me.Label15.Text = "HART通信ポート"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(821, 834)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(112, 30)
        Me.Button23.TabIndex = 3945
        Me.Button23.Text = "工場リセット"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'COM_select
        '
        Me.COM_select.FormattingEnabled = True
        Me.COM_select.Location = New System.Drawing.Point(177, 21)
        Me.COM_select.Name = "COM_select"
        Me.COM_select.Size = New System.Drawing.Size(87, 20)
        Me.COM_select.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 3500
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.LightCoral
        Me.lblConnection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblConnection.Location = New System.Drawing.Point(32, 160)
        Me.lblConnection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(120, 32)
        Me.lblConnection.TabIndex = 3946
        Me.lblConnection.Text = "未接続"
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(201, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(469, 558)
        Me.TabControl1.TabIndex = 3947
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlMonitor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(461, 528)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "モニタ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlMonitor
        '
        Me.pnlMonitor.Controls.Add(Me.GroupBox3)
        Me.pnlMonitor.Controls.Add(Me.lblDAC2)
        Me.pnlMonitor.Controls.Add(Me.Label6)
        Me.pnlMonitor.Controls.Add(Me.Label5)
        Me.pnlMonitor.Controls.Add(Me.lblDAC1)
        Me.pnlMonitor.Controls.Add(Me.Label8)
        Me.pnlMonitor.Controls.Add(Me.Label7)
        Me.pnlMonitor.Controls.Add(Me.GroupBox1)
        Me.pnlMonitor.Controls.Add(Me.lblPositionValue1)
        Me.pnlMonitor.Controls.Add(Me.Label27)
        Me.pnlMonitor.Controls.Add(Me.Label2)
        Me.pnlMonitor.Controls.Add(Me.lblPositionValue2)
        Me.pnlMonitor.Enabled = False
        Me.pnlMonitor.Location = New System.Drawing.Point(7, 7)
        Me.pnlMonitor.Name = "pnlMonitor"
        Me.pnlMonitor.Size = New System.Drawing.Size(446, 473)
        Me.pnlMonitor.TabIndex = 35
        '
        'lblDAC2
        '
        Me.lblDAC2.BackColor = System.Drawing.Color.Black
        Me.lblDAC2.Enabled = False
        Me.lblDAC2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDAC2.ForeColor = System.Drawing.Color.Lime
        Me.lblDAC2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDAC2.Location = New System.Drawing.Point(297, 94)
        Me.lblDAC2.Name = "lblDAC2"
        Me.lblDAC2.Size = New System.Drawing.Size(98, 21)
        Me.lblDAC2.TabIndex = 52
        Me.lblDAC2.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblDAC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(297, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "DAC値"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(131, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "位置"
        '
        'lblDAC1
        '
        Me.lblDAC1.BackColor = System.Drawing.Color.Black
        Me.lblDAC1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDAC1.ForeColor = System.Drawing.Color.Lime
        Me.lblDAC1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDAC1.Location = New System.Drawing.Point(297, 57)
        Me.lblDAC1.Name = "lblDAC1"
        Me.lblDAC1.Size = New System.Drawing.Size(98, 21)
        Me.lblDAC1.TabIndex = 49
        Me.lblDAC1.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblDAC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(240, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 16)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "[mm]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(240, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 16)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "[mm]"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbOutput20mA)
        Me.GroupBox1.Controls.Add(Me.rdbOutput4mA)
        Me.GroupBox1.Controls.Add(Me.rdbOutputMagnet)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(142, 107)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力"
        '
        'rdbOutput20mA
        '
        Me.rdbOutput20mA.AutoSize = True
        Me.rdbOutput20mA.Location = New System.Drawing.Point(6, 74)
        Me.rdbOutput20mA.Name = "rdbOutput20mA"
        Me.rdbOutput20mA.Size = New System.Drawing.Size(96, 20)
        Me.rdbOutput20mA.TabIndex = 2
        Me.rdbOutput20mA.TabStop = True
        Me.rdbOutput20mA.Text = "強制20mA"
        Me.rdbOutput20mA.UseVisualStyleBackColor = True
        '
        'rdbOutput4mA
        '
        Me.rdbOutput4mA.AutoSize = True
        Me.rdbOutput4mA.Location = New System.Drawing.Point(6, 48)
        Me.rdbOutput4mA.Name = "rdbOutput4mA"
        Me.rdbOutput4mA.Size = New System.Drawing.Size(88, 20)
        Me.rdbOutput4mA.TabIndex = 1
        Me.rdbOutput4mA.TabStop = True
        Me.rdbOutput4mA.Text = "強制4mA"
        Me.rdbOutput4mA.UseVisualStyleBackColor = True
        '
        'rdbOutputMagnet
        '
        Me.rdbOutputMagnet.AutoSize = True
        Me.rdbOutputMagnet.Checked = True
        Me.rdbOutputMagnet.Location = New System.Drawing.Point(6, 22)
        Me.rdbOutputMagnet.Name = "rdbOutputMagnet"
        Me.rdbOutputMagnet.Size = New System.Drawing.Size(115, 20)
        Me.rdbOutputMagnet.TabIndex = 0
        Me.rdbOutputMagnet.TabStop = True
        Me.rdbOutputMagnet.Text = "マグネット位置"
        Me.rdbOutputMagnet.UseVisualStyleBackColor = True
        '
        'lblPositionValue1
        '
        Me.lblPositionValue1.BackColor = System.Drawing.Color.Black
        Me.lblPositionValue1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblPositionValue1.ForeColor = System.Drawing.Color.Lime
        Me.lblPositionValue1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPositionValue1.Location = New System.Drawing.Point(130, 52)
        Me.lblPositionValue1.Name = "lblPositionValue1"
        Me.lblPositionValue1.Size = New System.Drawing.Size(104, 24)
        Me.lblPositionValue1.TabIndex = 27
        Me.lblPositionValue1.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblPositionValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(19, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 16)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "マグネット1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(19, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "マグネット2"
        '
        'lblPositionValue2
        '
        Me.lblPositionValue2.BackColor = System.Drawing.Color.Black
        Me.lblPositionValue2.Enabled = False
        Me.lblPositionValue2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblPositionValue2.ForeColor = System.Drawing.Color.Lime
        Me.lblPositionValue2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPositionValue2.Location = New System.Drawing.Point(130, 91)
        Me.lblPositionValue2.Name = "lblPositionValue2"
        Me.lblPositionValue2.Size = New System.Drawing.Size(104, 24)
        Me.lblPositionValue2.TabIndex = 31
        Me.lblPositionValue2.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblPositionValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.nudFilter)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.nudStroke)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.nudAnalogFull)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.nudAnalogZero)
        Me.TabPage2.Controls.Add(Me.lblEstStroke)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.nudFullGY)
        Me.TabPage2.Controls.Add(Me.nudZeroGY)
        Me.TabPage2.Controls.Add(Me.btnSendFactory)
        Me.TabPage2.Controls.Add(Me.nudSerial)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(461, 528)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "工場設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(20, 209)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 16)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "フィルタ[sec]"
        '
        'nudFilter
        '
        Me.nudFilter.DecimalPlaces = 3
        Me.nudFilter.Location = New System.Drawing.Point(139, 207)
        Me.nudFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.nudFilter.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFilter.Name = "nudFilter"
        Me.nudFilter.Size = New System.Drawing.Size(109, 23)
        Me.nudFilter.TabIndex = 58
        Me.nudFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFilter.ThousandsSeparator = True
        Me.nudFilter.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.btnAdjust4mA)
        Me.GroupBox2.Controls.Add(Me.btnZeroSet)
        Me.GroupBox2.Controls.Add(Me.btnFullSet)
        Me.GroupBox2.Controls.Add(Me.btnAdjust20mA)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 265)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(421, 170)
        Me.GroupBox2.TabIndex = 57
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "調整"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(377, 16)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "調整結果は「送信,保存」ボタンクリックまで保存されません。"
        '
        'btnAdjust4mA
        '
        Me.btnAdjust4mA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAdjust4mA.Location = New System.Drawing.Point(16, 23)
        Me.btnAdjust4mA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdjust4mA.Name = "btnAdjust4mA"
        Me.btnAdjust4mA.Size = New System.Drawing.Size(112, 35)
        Me.btnAdjust4mA.TabIndex = 45
        Me.btnAdjust4mA.Text = "4mA調整"
        '
        'btnZeroSet
        '
        Me.btnZeroSet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnZeroSet.Location = New System.Drawing.Point(16, 76)
        Me.btnZeroSet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnZeroSet.Name = "btnZeroSet"
        Me.btnZeroSet.Size = New System.Drawing.Size(112, 48)
        Me.btnZeroSet.TabIndex = 28
        Me.btnZeroSet.Text = "現在位置を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ゼロとする"
        '
        'btnFullSet
        '
        Me.btnFullSet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFullSet.Location = New System.Drawing.Point(159, 76)
        Me.btnFullSet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFullSet.Name = "btnFullSet"
        Me.btnFullSet.Size = New System.Drawing.Size(112, 48)
        Me.btnFullSet.TabIndex = 29
        Me.btnFullSet.Text = "現在位置を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フルとする"
        '
        'btnAdjust20mA
        '
        Me.btnAdjust20mA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAdjust20mA.Location = New System.Drawing.Point(159, 23)
        Me.btnAdjust20mA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdjust20mA.Name = "btnAdjust20mA"
        Me.btnAdjust20mA.Size = New System.Drawing.Size(112, 35)
        Me.btnAdjust20mA.TabIndex = 46
        Me.btnAdjust20mA.Text = "20mA調整"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(20, 116)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 16)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "ストローク[mm]"
        '
        'nudStroke
        '
        Me.nudStroke.BackColor = System.Drawing.SystemColors.Window
        Me.nudStroke.Location = New System.Drawing.Point(139, 114)
        Me.nudStroke.Margin = New System.Windows.Forms.Padding(4)
        Me.nudStroke.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudStroke.Name = "nudStroke"
        Me.nudStroke.Size = New System.Drawing.Size(109, 23)
        Me.nudStroke.TabIndex = 54
        Me.nudStroke.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudStroke.ThousandsSeparator = True
        Me.nudStroke.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "製造番号"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(18, 178)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 16)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "アナログ20mA"
        '
        'nudAnalogFull
        '
        Me.nudAnalogFull.Location = New System.Drawing.Point(139, 176)
        Me.nudAnalogFull.Margin = New System.Windows.Forms.Padding(4)
        Me.nudAnalogFull.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudAnalogFull.Name = "nudAnalogFull"
        Me.nudAnalogFull.Size = New System.Drawing.Size(109, 23)
        Me.nudAnalogFull.TabIndex = 48
        Me.nudAnalogFull.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAnalogFull.ThousandsSeparator = True
        Me.nudAnalogFull.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(18, 147)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "アナログ4mA"
        '
        'nudAnalogZero
        '
        Me.nudAnalogZero.Location = New System.Drawing.Point(139, 145)
        Me.nudAnalogZero.Margin = New System.Windows.Forms.Padding(4)
        Me.nudAnalogZero.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudAnalogZero.Name = "nudAnalogZero"
        Me.nudAnalogZero.Size = New System.Drawing.Size(109, 23)
        Me.nudAnalogZero.TabIndex = 46
        Me.nudAnalogZero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAnalogZero.ThousandsSeparator = True
        Me.nudAnalogZero.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'lblEstStroke
        '
        Me.lblEstStroke.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEstStroke.Location = New System.Drawing.Point(264, 78)
        Me.lblEstStroke.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEstStroke.Name = "lblEstStroke"
        Me.lblEstStroke.Size = New System.Drawing.Size(168, 30)
        Me.lblEstStroke.TabIndex = 44
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label35.Location = New System.Drawing.Point(264, 52)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(136, 16)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "推定されるストローク"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label33.Location = New System.Drawing.Point(18, 88)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 16)
        Me.Label33.TabIndex = 42
        Me.Label33.Text = "フル点"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(16, 53)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 16)
        Me.Label34.TabIndex = 41
        Me.Label34.Text = "ゼロ点"
        '
        'nudFullGY
        '
        Me.nudFullGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudFullGY.Location = New System.Drawing.Point(139, 83)
        Me.nudFullGY.Margin = New System.Windows.Forms.Padding(4)
        Me.nudFullGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudFullGY.Name = "nudFullGY"
        Me.nudFullGY.Size = New System.Drawing.Size(109, 23)
        Me.nudFullGY.TabIndex = 40
        Me.nudFullGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFullGY.ThousandsSeparator = True
        Me.nudFullGY.Value = New Decimal(New Integer() {2222222, 0, 0, 0})
        '
        'nudZeroGY
        '
        Me.nudZeroGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudZeroGY.Location = New System.Drawing.Point(139, 50)
        Me.nudZeroGY.Margin = New System.Windows.Forms.Padding(4)
        Me.nudZeroGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudZeroGY.Name = "nudZeroGY"
        Me.nudZeroGY.Size = New System.Drawing.Size(109, 23)
        Me.nudZeroGY.TabIndex = 39
        Me.nudZeroGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudZeroGY.ThousandsSeparator = True
        Me.nudZeroGY.Value = New Decimal(New Integer() {3333, 0, 0, 0})
        '
        'btnSendFactory
        '
        Me.btnSendFactory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSendFactory.Location = New System.Drawing.Point(89, 459)
        Me.btnSendFactory.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSendFactory.Name = "btnSendFactory"
        Me.btnSendFactory.Size = New System.Drawing.Size(266, 48)
        Me.btnSendFactory.TabIndex = 34
        Me.btnSendFactory.Text = "送信,保存"
        '
        'nudSerial
        '
        Me.nudSerial.Location = New System.Drawing.Point(139, 19)
        Me.nudSerial.Margin = New System.Windows.Forms.Padding(4)
        Me.nudSerial.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudSerial.Name = "nudSerial"
        Me.nudSerial.Size = New System.Drawing.Size(109, 23)
        Me.nudSerial.TabIndex = 32
        Me.nudSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pgbComm)
        Me.Panel1.Controls.Add(Me.cmbCOMport)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.lblConnection)
        Me.Panel1.Controls.Add(Me.btnConnect)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 558)
        Me.Panel1.TabIndex = 3948
        '
        'pgbComm
        '
        Me.pgbComm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbComm.Location = New System.Drawing.Point(0, 535)
        Me.pgbComm.Name = "pgbComm"
        Me.pgbComm.Size = New System.Drawing.Size(201, 23)
        Me.pgbComm.TabIndex = 50
        Me.pgbComm.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkStatusPri)
        Me.GroupBox3.Controls.Add(Me.chkStatusNonPri)
        Me.GroupBox3.Controls.Add(Me.chkStatusAnalogSaturated)
        Me.GroupBox3.Controls.Add(Me.chkStatusAnalogFixed)
        Me.GroupBox3.Controls.Add(Me.chkStatusMoreStatus)
        Me.GroupBox3.Controls.Add(Me.chkStatusCold)
        Me.GroupBox3.Controls.Add(Me.chkStatusConfig)
        Me.GroupBox3.Controls.Add(Me.chkStatusMalf)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 175)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(264, 241)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ステータス"
        '
        'chkStatusMalf
        '
        Me.chkStatusMalf.AutoCheck = False
        Me.chkStatusMalf.AutoSize = True
        Me.chkStatusMalf.Location = New System.Drawing.Point(17, 23)
        Me.chkStatusMalf.Name = "chkStatusMalf"
        Me.chkStatusMalf.Size = New System.Drawing.Size(154, 20)
        Me.chkStatusMalf.TabIndex = 0
        Me.chkStatusMalf.Text = "Device malfunction"
        Me.chkStatusMalf.UseVisualStyleBackColor = True
        '
        'chkStatusConfig
        '
        Me.chkStatusConfig.AutoCheck = False
        Me.chkStatusConfig.AutoSize = True
        Me.chkStatusConfig.Location = New System.Drawing.Point(17, 49)
        Me.chkStatusConfig.Name = "chkStatusConfig"
        Me.chkStatusConfig.Size = New System.Drawing.Size(129, 20)
        Me.chkStatusConfig.TabIndex = 1
        Me.chkStatusConfig.Text = "Config changed"
        Me.chkStatusConfig.UseVisualStyleBackColor = True
        '
        'chkStatusCold
        '
        Me.chkStatusCold.AutoCheck = False
        Me.chkStatusCold.AutoSize = True
        Me.chkStatusCold.Location = New System.Drawing.Point(17, 75)
        Me.chkStatusCold.Name = "chkStatusCold"
        Me.chkStatusCold.Size = New System.Drawing.Size(95, 20)
        Me.chkStatusCold.TabIndex = 2
        Me.chkStatusCold.Text = "Cold start"
        Me.chkStatusCold.UseVisualStyleBackColor = True
        '
        'chkStatusMoreStatus
        '
        Me.chkStatusMoreStatus.AutoCheck = False
        Me.chkStatusMoreStatus.AutoSize = True
        Me.chkStatusMoreStatus.Location = New System.Drawing.Point(17, 101)
        Me.chkStatusMoreStatus.Name = "chkStatusMoreStatus"
        Me.chkStatusMoreStatus.Size = New System.Drawing.Size(170, 20)
        Me.chkStatusMoreStatus.TabIndex = 3
        Me.chkStatusMoreStatus.Text = "More status available"
        Me.chkStatusMoreStatus.UseVisualStyleBackColor = True
        '
        'chkStatusAnalogFixed
        '
        Me.chkStatusAnalogFixed.AutoCheck = False
        Me.chkStatusAnalogFixed.AutoSize = True
        Me.chkStatusAnalogFixed.Location = New System.Drawing.Point(17, 127)
        Me.chkStatusAnalogFixed.Name = "chkStatusAnalogFixed"
        Me.chkStatusAnalogFixed.Size = New System.Drawing.Size(177, 20)
        Me.chkStatusAnalogFixed.TabIndex = 4
        Me.chkStatusAnalogFixed.Text = "Analog output #1 fixed"
        Me.chkStatusAnalogFixed.UseVisualStyleBackColor = True
        '
        'chkStatusAnalogSaturated
        '
        Me.chkStatusAnalogSaturated.AutoCheck = False
        Me.chkStatusAnalogSaturated.AutoSize = True
        Me.chkStatusAnalogSaturated.Location = New System.Drawing.Point(17, 153)
        Me.chkStatusAnalogSaturated.Name = "chkStatusAnalogSaturated"
        Me.chkStatusAnalogSaturated.Size = New System.Drawing.Size(211, 20)
        Me.chkStatusAnalogSaturated.TabIndex = 5
        Me.chkStatusAnalogSaturated.Text = "Analog output #1 saturated"
        Me.chkStatusAnalogSaturated.UseVisualStyleBackColor = True
        '
        'chkStatusNonPri
        '
        Me.chkStatusNonPri.AutoCheck = False
        Me.chkStatusNonPri.AutoSize = True
        Me.chkStatusNonPri.Location = New System.Drawing.Point(17, 179)
        Me.chkStatusNonPri.Name = "chkStatusNonPri"
        Me.chkStatusNonPri.Size = New System.Drawing.Size(246, 20)
        Me.chkStatusNonPri.TabIndex = 6
        Me.chkStatusNonPri.Text = "Non-primary variable out of limit"
        Me.chkStatusNonPri.UseVisualStyleBackColor = True
        '
        'chkStatusPri
        '
        Me.chkStatusPri.AutoCheck = False
        Me.chkStatusPri.AutoSize = True
        Me.chkStatusPri.Location = New System.Drawing.Point(17, 205)
        Me.chkStatusPri.Name = "chkStatusPri"
        Me.chkStatusPri.Size = New System.Drawing.Size(214, 20)
        Me.chkStatusPri.TabIndex = 7
        Me.chkStatusPri.Text = "Primary variable out of limit"
        Me.chkStatusPri.UseVisualStyleBackColor = True
        '
        'frmHART
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(670, 558)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button10)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHART"
        Me.Text = "FGY, GYKC2モニタ"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlMonitor.ResumeLayout(False)
        Me.pnlMonitor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudStroke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAnalogFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAnalogZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents COM_select As System.Windows.Forms.ComboBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents cmbCOMport As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblEstStroke As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudFullGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZeroGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSendFactory As System.Windows.Forms.Button
    Friend WithEvents nudSerial As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnFullSet As System.Windows.Forms.Button
    Friend WithEvents btnZeroSet As System.Windows.Forms.Button
    Friend WithEvents pnlMonitor As System.Windows.Forms.Panel
    Friend WithEvents lblPositionValue1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPositionValue2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbOutput20mA As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOutput4mA As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOutputMagnet As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdjust20mA As System.Windows.Forms.Button
    Friend WithEvents btnAdjust4mA As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudAnalogFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudAnalogZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents pgbComm As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudStroke As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDAC2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDAC1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStatusMalf As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusPri As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusNonPri As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusAnalogSaturated As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusAnalogFixed As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusMoreStatus As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusCold As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatusConfig As System.Windows.Forms.CheckBox
End Class
