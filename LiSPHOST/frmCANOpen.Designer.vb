Partial Class frmCANOpen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbSampling As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbCANbitrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpeedValue As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblPositionValue As System.Windows.Forms.Label
    Friend WithEvents lblGYTime As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlMonitor As System.Windows.Forms.Panel
    Friend WithEvents btnReadAllSDO As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents nudNode As System.Windows.Forms.NumericUpDown
    Friend WithEvents usersave As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OPparameter As System.Windows.Forms.ComboBox
    Friend WithEvents UserPrasave As System.Windows.Forms.Button
    Friend WithEvents cmbUserBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents BachSetting As System.Windows.Forms.Button
    Friend WithEvents nudDAC_FULL As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDAC_ZERO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblTemperature As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudNodeRangeMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNodeRangeMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreset As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPreset As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudMasterAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnZeroSet As System.Windows.Forms.Button
    Friend WithEvents btnFullSet As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbMonitor As System.Windows.Forms.TabControl
    Friend WithEvents tpFactory As System.Windows.Forms.TabPage
    Friend WithEvents tpuser As System.Windows.Forms.TabPage
    Friend WithEvents btnSendFactory As System.Windows.Forms.Button
    Friend WithEvents nudFullOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSerial As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents nudDefaultMask As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents pnlPrm As System.Windows.Forms.Panel
    Friend WithEvents lblEstStroke As System.Windows.Forms.Label
    Friend WithEvents nudZeroGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFullGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbDiagResolution As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnSearchSlave As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewGroup8 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Manufacture", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup9 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Device Profile", System.Windows.Forms.HorizontalAlignment.Left)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCANOpen))
        Me.btnStart = New System.Windows.Forms.Button
        Me.nudMasterAddress = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbMonitor = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnlMonitor = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblTemperature = New System.Windows.Forms.Label
        Me.lblPositionValue = New System.Windows.Forms.Label
        Me.lblGYTime = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSpeedValue = New System.Windows.Forms.Label
        Me.tpuser = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.nudPreset = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnPreset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudNode = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.UserPrasave = New System.Windows.Forms.Button
        Me.cmbUserBitrate = New System.Windows.Forms.ComboBox
        Me.OPparameter = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnRestore = New System.Windows.Forms.Button
        Me.tpFactory = New System.Windows.Forms.TabPage
        Me.nudDAC_FULL = New System.Windows.Forms.NumericUpDown
        Me.nudDAC_ZERO = New System.Windows.Forms.NumericUpDown
        Me.cmbSampling = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblEstStroke = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.nudFullGY = New System.Windows.Forms.NumericUpDown
        Me.nudZeroGY = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.nudDefaultMask = New System.Windows.Forms.NumericUpDown
        Me.btnSendFactory = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudSerial = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudFullOut = New System.Windows.Forms.NumericUpDown
        Me.btnFullSet = New System.Windows.Forms.Button
        Me.btnZeroSet = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnReadAllSDO = New System.Windows.Forms.Button
        Me.cmbCANbitrate = New System.Windows.Forms.ComboBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSearchSlave = New System.Windows.Forms.Button
        Me.lblConnection = New System.Windows.Forms.Label
        Me.pnlPrm = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.nudNodeRangeMax = New System.Windows.Forms.NumericUpDown
        Me.nudNodeRangeMin = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDiagResolution = New System.Windows.Forms.ComboBox
        Me.usersave = New System.Windows.Forms.Button
        Me.BachSetting = New System.Windows.Forms.Button
        CType(Me.nudMasterAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMonitor.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlMonitor.SuspendLayout()
        Me.tpuser.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudNode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFactory.SuspendLayout()
        CType(Me.nudDAC_FULL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDAC_ZERO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDefaultMask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlPrm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudNodeRangeMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNodeRangeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(24, 309)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(128, 23)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Open"
        '
        'nudMasterAddress
        '
        Me.nudMasterAddress.Location = New System.Drawing.Point(24, 48)
        Me.nudMasterAddress.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        Me.nudMasterAddress.Name = "nudMasterAddress"
        Me.nudMasterAddress.ReadOnly = True
        Me.nudMasterAddress.Size = New System.Drawing.Size(48, 19)
        Me.nudMasterAddress.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(22, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Master Address"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'tbMonitor
        '
        Me.tbMonitor.Controls.Add(Me.TabPage1)
        Me.tbMonitor.Controls.Add(Me.tpuser)
        Me.tbMonitor.Controls.Add(Me.tpFactory)
        Me.tbMonitor.Controls.Add(Me.TabPage2)
        Me.tbMonitor.Dock = System.Windows.Forms.DockStyle.Right
        Me.tbMonitor.Location = New System.Drawing.Point(289, 0)
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.SelectedIndex = 0
        Me.tbMonitor.Size = New System.Drawing.Size(369, 416)
        Me.tbMonitor.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlMonitor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(361, 390)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "モニタ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlMonitor
        '
        Me.pnlMonitor.Controls.Add(Me.Label24)
        Me.pnlMonitor.Controls.Add(Me.lblTemperature)
        Me.pnlMonitor.Controls.Add(Me.lblPositionValue)
        Me.pnlMonitor.Controls.Add(Me.lblGYTime)
        Me.pnlMonitor.Controls.Add(Me.Label3)
        Me.pnlMonitor.Controls.Add(Me.Label27)
        Me.pnlMonitor.Controls.Add(Me.Label1)
        Me.pnlMonitor.Controls.Add(Me.lblSpeedValue)
        Me.pnlMonitor.Enabled = False
        Me.pnlMonitor.Location = New System.Drawing.Point(16, 15)
        Me.pnlMonitor.Name = "pnlMonitor"
        Me.pnlMonitor.Size = New System.Drawing.Size(307, 177)
        Me.pnlMonitor.TabIndex = 34
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 134)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 12)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Temperature"
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.Color.Black
        Me.lblTemperature.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblTemperature.ForeColor = System.Drawing.Color.Lime
        Me.lblTemperature.Location = New System.Drawing.Point(150, 134)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.Size = New System.Drawing.Size(104, 23)
        Me.lblTemperature.TabIndex = 34
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPositionValue
        '
        Me.lblPositionValue.BackColor = System.Drawing.Color.Black
        Me.lblPositionValue.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblPositionValue.ForeColor = System.Drawing.Color.Lime
        Me.lblPositionValue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPositionValue.Location = New System.Drawing.Point(150, 12)
        Me.lblPositionValue.Name = "lblPositionValue"
        Me.lblPositionValue.Size = New System.Drawing.Size(104, 24)
        Me.lblPositionValue.TabIndex = 27
        Me.lblPositionValue.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblPositionValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGYTime
        '
        Me.lblGYTime.BackColor = System.Drawing.Color.Black
        Me.lblGYTime.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblGYTime.ForeColor = System.Drawing.Color.Lime
        Me.lblGYTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblGYTime.Location = New System.Drawing.Point(150, 96)
        Me.lblGYTime.Name = "lblGYTime"
        Me.lblGYTime.Size = New System.Drawing.Size(104, 24)
        Me.lblGYTime.TabIndex = 33
        Me.lblGYTime.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblGYTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(13, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Time(200A)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(13, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(109, 12)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "Position value(6004)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(13, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Velocity value(6030)"
        '
        'lblSpeedValue
        '
        Me.lblSpeedValue.BackColor = System.Drawing.Color.Black
        Me.lblSpeedValue.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblSpeedValue.ForeColor = System.Drawing.Color.Lime
        Me.lblSpeedValue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSpeedValue.Location = New System.Drawing.Point(150, 51)
        Me.lblSpeedValue.Name = "lblSpeedValue"
        Me.lblSpeedValue.Size = New System.Drawing.Size(104, 24)
        Me.lblSpeedValue.TabIndex = 31
        Me.lblSpeedValue.Text = "0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblSpeedValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpuser
        '
        Me.tpuser.Controls.Add(Me.GroupBox3)
        Me.tpuser.Controls.Add(Me.GroupBox2)
        Me.tpuser.Controls.Add(Me.btnRestore)
        Me.tpuser.Location = New System.Drawing.Point(4, 22)
        Me.tpuser.Name = "tpuser"
        Me.tpuser.Size = New System.Drawing.Size(361, 390)
        Me.tpuser.TabIndex = 4
        Me.tpuser.Text = "ユーザ設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudPreset)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.btnPreset)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 222)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 102)
        Me.GroupBox3.TabIndex = 64
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "プリセット"
        '
        'nudPreset
        '
        Me.nudPreset.Location = New System.Drawing.Point(119, 24)
        Me.nudPreset.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudPreset.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.nudPreset.Name = "nudPreset"
        Me.nudPreset.Size = New System.Drawing.Size(86, 19)
        Me.nudPreset.TabIndex = 65
        Me.nudPreset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label8.Location = New System.Drawing.Point(7, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 15)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "プリセット値"
        '
        'btnPreset
        '
        Me.btnPreset.Location = New System.Drawing.Point(133, 49)
        Me.btnPreset.Name = "btnPreset"
        Me.btnPreset.Size = New System.Drawing.Size(72, 39)
        Me.btnPreset.TabIndex = 62
        Me.btnPreset.Text = "現在位置でプリセット"
        Me.btnPreset.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.nudNode)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.UserPrasave)
        Me.GroupBox2.Controls.Add(Me.cmbUserBitrate)
        Me.GroupBox2.Controls.Add(Me.OPparameter)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 154)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "基本設定"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(17, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "ノードID"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label6.Location = New System.Drawing.Point(17, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 15)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "bitrate"
        '
        'nudNode
        '
        Me.nudNode.Location = New System.Drawing.Point(149, 25)
        Me.nudNode.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudNode.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNode.Name = "nudNode"
        Me.nudNode.Size = New System.Drawing.Size(54, 19)
        Me.nudNode.TabIndex = 43
        Me.nudNode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudNode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(17, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 15)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "データ増減方向"
        '
        'UserPrasave
        '
        Me.UserPrasave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UserPrasave.Location = New System.Drawing.Point(128, 111)
        Me.UserPrasave.Name = "UserPrasave"
        Me.UserPrasave.Size = New System.Drawing.Size(75, 23)
        Me.UserPrasave.TabIndex = 51
        Me.UserPrasave.Text = "送信"
        Me.UserPrasave.UseVisualStyleBackColor = True
        '
        'cmbUserBitrate
        '
        Me.cmbUserBitrate.FormattingEnabled = True
        Me.cmbUserBitrate.Items.AddRange(New Object() {"1M", "800k", "500k", "250k", "125k", "100k", "50k", "20k", "10k"})
        Me.cmbUserBitrate.Location = New System.Drawing.Point(149, 50)
        Me.cmbUserBitrate.Name = "cmbUserBitrate"
        Me.cmbUserBitrate.Size = New System.Drawing.Size(56, 20)
        Me.cmbUserBitrate.TabIndex = 58
        '
        'OPparameter
        '
        Me.OPparameter.FormattingEnabled = True
        Me.OPparameter.Items.AddRange(New Object() {"正", "負"})
        Me.OPparameter.Location = New System.Drawing.Point(149, 76)
        Me.OPparameter.Name = "OPparameter"
        Me.OPparameter.Size = New System.Drawing.Size(56, 20)
        Me.OPparameter.TabIndex = 52
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(211, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "bit/s"
        '
        'btnRestore
        '
        Me.btnRestore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRestore.Location = New System.Drawing.Point(21, 22)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(94, 23)
        Me.btnRestore.TabIndex = 61
        Me.btnRestore.Text = "工場設定に戻す"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'tpFactory
        '
        Me.tpFactory.Controls.Add(Me.nudDAC_FULL)
        Me.tpFactory.Controls.Add(Me.nudDAC_ZERO)
        Me.tpFactory.Controls.Add(Me.cmbSampling)
        Me.tpFactory.Controls.Add(Me.Label17)
        Me.tpFactory.Controls.Add(Me.lblEstStroke)
        Me.tpFactory.Controls.Add(Me.Label35)
        Me.tpFactory.Controls.Add(Me.Label33)
        Me.tpFactory.Controls.Add(Me.Label34)
        Me.tpFactory.Controls.Add(Me.nudFullGY)
        Me.tpFactory.Controls.Add(Me.nudZeroGY)
        Me.tpFactory.Controls.Add(Me.Label32)
        Me.tpFactory.Controls.Add(Me.Label23)
        Me.tpFactory.Controls.Add(Me.nudDefaultMask)
        Me.tpFactory.Controls.Add(Me.btnSendFactory)
        Me.tpFactory.Controls.Add(Me.Label16)
        Me.tpFactory.Controls.Add(Me.nudSerial)
        Me.tpFactory.Controls.Add(Me.Label29)
        Me.tpFactory.Controls.Add(Me.Label28)
        Me.tpFactory.Controls.Add(Me.Label15)
        Me.tpFactory.Controls.Add(Me.nudFullOut)
        Me.tpFactory.Controls.Add(Me.btnFullSet)
        Me.tpFactory.Controls.Add(Me.btnZeroSet)
        Me.tpFactory.Location = New System.Drawing.Point(4, 22)
        Me.tpFactory.Name = "tpFactory"
        Me.tpFactory.Size = New System.Drawing.Size(361, 390)
        Me.tpFactory.TabIndex = 1
        Me.tpFactory.Text = "工場設定"
        '
        'nudDAC_FULL
        '
        Me.nudDAC_FULL.Location = New System.Drawing.Point(101, 241)
        Me.nudDAC_FULL.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudDAC_FULL.Name = "nudDAC_FULL"
        Me.nudDAC_FULL.Size = New System.Drawing.Size(90, 19)
        Me.nudDAC_FULL.TabIndex = 28
        Me.nudDAC_FULL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDAC_ZERO
        '
        Me.nudDAC_ZERO.Location = New System.Drawing.Point(101, 215)
        Me.nudDAC_ZERO.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudDAC_ZERO.Name = "nudDAC_ZERO"
        Me.nudDAC_ZERO.Size = New System.Drawing.Size(90, 19)
        Me.nudDAC_ZERO.TabIndex = 28
        Me.nudDAC_ZERO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSampling
        '
        Me.cmbSampling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbSampling.Items.AddRange(New Object() {"2kHz", "1kHz", "500Hz", "250Hz", "125Hz"})
        Me.cmbSampling.Location = New System.Drawing.Point(101, 155)
        Me.cmbSampling.Name = "cmbSampling"
        Me.cmbSampling.Size = New System.Drawing.Size(88, 20)
        Me.cmbSampling.TabIndex = 27
        Me.cmbSampling.Text = "2kHz"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(21, 151)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 24)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "サンプリング" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（読取専用）"
        '
        'lblEstStroke
        '
        Me.lblEstStroke.Location = New System.Drawing.Point(208, 118)
        Me.lblEstStroke.Name = "lblEstStroke"
        Me.lblEstStroke.Size = New System.Drawing.Size(112, 23)
        Me.lblEstStroke.TabIndex = 25
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(208, 95)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 23)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "推定されるストローク"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(23, 122)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 12)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "フル点"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(23, 95)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 12)
        Me.Label34.TabIndex = 20
        Me.Label34.Text = "ゼロ点"
        '
        'nudFullGY
        '
        Me.nudFullGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudFullGY.Location = New System.Drawing.Point(101, 120)
        Me.nudFullGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudFullGY.Name = "nudFullGY"
        Me.nudFullGY.Size = New System.Drawing.Size(88, 19)
        Me.nudFullGY.TabIndex = 19
        Me.nudFullGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFullGY.ThousandsSeparator = True
        Me.nudFullGY.Value = New Decimal(New Integer() {2222222, 0, 0, 0})
        '
        'nudZeroGY
        '
        Me.nudZeroGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudZeroGY.Location = New System.Drawing.Point(101, 93)
        Me.nudZeroGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudZeroGY.Name = "nudZeroGY"
        Me.nudZeroGY.Size = New System.Drawing.Size(88, 19)
        Me.nudZeroGY.TabIndex = 18
        Me.nudZeroGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudZeroGY.ThousandsSeparator = True
        Me.nudZeroGY.Value = New Decimal(New Integer() {3333, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(208, 61)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 16)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "usec"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(23, 61)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 12)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "マスク幅"
        '
        'nudDefaultMask
        '
        Me.nudDefaultMask.Location = New System.Drawing.Point(101, 59)
        Me.nudDefaultMask.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDefaultMask.Name = "nudDefaultMask"
        Me.nudDefaultMask.Size = New System.Drawing.Size(88, 19)
        Me.nudDefaultMask.TabIndex = 15
        Me.nudDefaultMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDefaultMask.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'btnSendFactory
        '
        Me.btnSendFactory.Location = New System.Drawing.Point(23, 280)
        Me.btnSendFactory.Name = "btnSendFactory"
        Me.btnSendFactory.Size = New System.Drawing.Size(87, 36)
        Me.btnSendFactory.TabIndex = 10
        Me.btnSendFactory.Text = "送信"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(23, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "製造番号"
        '
        'nudSerial
        '
        Me.nudSerial.Location = New System.Drawing.Point(101, 26)
        Me.nudSerial.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudSerial.Name = "nudSerial"
        Me.nudSerial.Size = New System.Drawing.Size(88, 19)
        Me.nudSerial.TabIndex = 8
        Me.nudSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(21, 243)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 12)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "アナログフル"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(21, 217)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 12)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "アナログゼロ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "スパン"
        '
        'nudFullOut
        '
        Me.nudFullOut.Location = New System.Drawing.Point(101, 190)
        Me.nudFullOut.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFullOut.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudFullOut.Name = "nudFullOut"
        Me.nudFullOut.Size = New System.Drawing.Size(88, 19)
        Me.nudFullOut.TabIndex = 3
        Me.nudFullOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFullOut.ThousandsSeparator = True
        Me.nudFullOut.Value = New Decimal(New Integer() {300000, 0, 0, 0})
        '
        'btnFullSet
        '
        Me.btnFullSet.Location = New System.Drawing.Point(210, 278)
        Me.btnFullSet.Name = "btnFullSet"
        Me.btnFullSet.Size = New System.Drawing.Size(75, 36)
        Me.btnFullSet.TabIndex = 1
        Me.btnFullSet.Text = "現在位置を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フルとする"
        '
        'btnZeroSet
        '
        Me.btnZeroSet.Location = New System.Drawing.Point(116, 280)
        Me.btnZeroSet.Name = "btnZeroSet"
        Me.btnZeroSet.Size = New System.Drawing.Size(88, 36)
        Me.btnZeroSet.TabIndex = 0
        Me.btnZeroSet.Text = "現在位置を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ゼロとする"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(361, 390)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "全てのパラメータ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.GridLines = True
        ListViewGroup8.Header = "Manufacture"
        ListViewGroup8.Name = "Manufacture"
        ListViewGroup9.Header = "Device Profile"
        ListViewGroup9.Name = "DeviceProfile"
        Me.ListView2.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup8, ListViewGroup9})
        Me.ListView2.Location = New System.Drawing.Point(0, 40)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(361, 350)
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "SDO"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 210
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Value"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnReadAllSDO)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(361, 40)
        Me.Panel1.TabIndex = 1
        '
        'btnReadAllSDO
        '
        Me.btnReadAllSDO.Enabled = False
        Me.btnReadAllSDO.Location = New System.Drawing.Point(18, 8)
        Me.btnReadAllSDO.Name = "btnReadAllSDO"
        Me.btnReadAllSDO.Size = New System.Drawing.Size(75, 23)
        Me.btnReadAllSDO.TabIndex = 0
        Me.btnReadAllSDO.Text = "Reflesh"
        Me.btnReadAllSDO.UseVisualStyleBackColor = True
        '
        'cmbCANbitrate
        '
        Me.cmbCANbitrate.FormattingEnabled = True
        Me.cmbCANbitrate.Items.AddRange(New Object() {"1M", "800k", "500k", "250k", "125k", "100k", "50k", "20k", "10k"})
        Me.cmbCANbitrate.Location = New System.Drawing.Point(182, 19)
        Me.cmbCANbitrate.Name = "cmbCANbitrate"
        Me.cmbCANbitrate.Size = New System.Drawing.Size(54, 20)
        Me.cmbCANbitrate.TabIndex = 29
        Me.cmbCANbitrate.Text = "500k"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(24, 81)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(186, 121)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "bw.ico")
        Me.ImageList1.Images.SetKeyName(1, "icon_profibus.gif")
        '
        'btnSearchSlave
        '
        Me.btnSearchSlave.Location = New System.Drawing.Point(155, 15)
        Me.btnSearchSlave.Name = "btnSearchSlave"
        Me.btnSearchSlave.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchSlave.TabIndex = 1
        Me.btnSearchSlave.Tag = "0"
        Me.btnSearchSlave.Text = "検索"
        Me.btnSearchSlave.UseVisualStyleBackColor = True
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.LightCoral
        Me.lblConnection.Location = New System.Drawing.Point(180, 308)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(80, 24)
        Me.lblConnection.TabIndex = 34
        Me.lblConnection.Text = "切断中"
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPrm
        '
        Me.pnlPrm.Controls.Add(Me.GroupBox1)
        Me.pnlPrm.Controls.Add(Me.Label10)
        Me.pnlPrm.Controls.Add(Me.Label4)
        Me.pnlPrm.Controls.Add(Me.lblConnection)
        Me.pnlPrm.Controls.Add(Me.ListView1)
        Me.pnlPrm.Controls.Add(Me.nudMasterAddress)
        Me.pnlPrm.Controls.Add(Me.Label9)
        Me.pnlPrm.Controls.Add(Me.btnStart)
        Me.pnlPrm.Controls.Add(Me.cmbCANbitrate)
        Me.pnlPrm.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPrm.Location = New System.Drawing.Point(0, 0)
        Me.pnlPrm.Name = "pnlPrm"
        Me.pnlPrm.Size = New System.Drawing.Size(289, 416)
        Me.pnlPrm.TabIndex = 36
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSearch)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.nudNodeRangeMax)
        Me.GroupBox1.Controls.Add(Me.nudNodeRangeMin)
        Me.GroupBox1.Controls.Add(Me.btnSearchSlave)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 75)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索範囲"
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(10, 52)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(0, 12)
        Me.lblSearch.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(70, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "～"
        '
        'nudNodeRangeMax
        '
        Me.nudNodeRangeMax.Location = New System.Drawing.Point(93, 18)
        Me.nudNodeRangeMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNodeRangeMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNodeRangeMax.Name = "nudNodeRangeMax"
        Me.nudNodeRangeMax.Size = New System.Drawing.Size(44, 19)
        Me.nudNodeRangeMax.TabIndex = 1
        Me.nudNodeRangeMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudNodeRangeMax.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudNodeRangeMin
        '
        Me.nudNodeRangeMin.Location = New System.Drawing.Point(12, 18)
        Me.nudNodeRangeMin.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNodeRangeMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNodeRangeMin.Name = "nudNodeRangeMin"
        Me.nudNodeRangeMin.Size = New System.Drawing.Size(40, 19)
        Me.nudNodeRangeMin.TabIndex = 0
        Me.nudNodeRangeMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudNodeRangeMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(243, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 12)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "bit/s"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "bitrate"
        '
        'cmbDiagResolution
        '
        Me.cmbDiagResolution.Items.AddRange(New Object() {"2kHz", "1kHz", "500Hz", "250Hz"})
        Me.cmbDiagResolution.Location = New System.Drawing.Point(160, 32)
        Me.cmbDiagResolution.Name = "cmbDiagResolution"
        Me.cmbDiagResolution.Size = New System.Drawing.Size(104, 20)
        Me.cmbDiagResolution.TabIndex = 37
        Me.cmbDiagResolution.Text = "2kHz"
        '
        'usersave
        '
        Me.usersave.Location = New System.Drawing.Point(30, 218)
        Me.usersave.Name = "usersave"
        Me.usersave.Size = New System.Drawing.Size(126, 23)
        Me.usersave.TabIndex = 40
        Me.usersave.Text = "保存"
        Me.usersave.UseVisualStyleBackColor = True
        '
        'BachSetting
        '
        Me.BachSetting.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BachSetting.Location = New System.Drawing.Point(154, 363)
        Me.BachSetting.Name = "BachSetting"
        Me.BachSetting.Size = New System.Drawing.Size(94, 23)
        Me.BachSetting.TabIndex = 61
        Me.BachSetting.Text = "工場設定に戻す"
        Me.BachSetting.UseVisualStyleBackColor = True
        '
        'frmCANOpen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(658, 416)
        Me.Controls.Add(Me.pnlPrm)
        Me.Controls.Add(Me.tbMonitor)
        Me.Name = "frmCANOpen"
        Me.Text = "GY CANopen Monitor"
        CType(Me.nudMasterAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMonitor.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlMonitor.ResumeLayout(False)
        Me.pnlMonitor.PerformLayout()
        Me.tpuser.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudNode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFactory.ResumeLayout(False)
        Me.tpFactory.PerformLayout()
        CType(Me.nudDAC_FULL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDAC_ZERO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDefaultMask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlPrm.ResumeLayout(False)
        Me.pnlPrm.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudNodeRangeMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNodeRangeMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
