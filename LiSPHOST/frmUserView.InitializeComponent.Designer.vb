Partial Class frmUserView
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserView))
        Me.nudStartMASK = New System.Windows.Forms.NumericUpDown
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.stbMain = New System.Windows.Forms.StatusBar
        Me.stbpConnection = New System.Windows.Forms.StatusBarPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.lblAnalog2 = New System.Windows.Forms.Label
        Me.lblAnalog1 = New System.Windows.Forms.Label
        Me.chkErrorChecksum = New System.Windows.Forms.CheckBox
        Me.chkErrorMagnet = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblMoniU1 = New System.Windows.Forms.Label
        Me.lblDigital = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.chkUserAlarmPol = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.tmSync = New System.Windows.Forms.Timer(Me.components)
        Me.chkHasConnection = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCopyF2U = New System.Windows.Forms.Button
        Me.btnUAF2 = New System.Windows.Forms.Button
        Me.btnUAZ2 = New System.Windows.Forms.Button
        Me.btnUAZ1 = New System.Windows.Forms.Button
        Me.cmbULogicPolarity = New System.Windows.Forms.ComboBox
        Me.cmbUSync = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnUDF = New System.Windows.Forms.Button
        Me.btnUDZ = New System.Windows.Forms.Button
        Me.cmbUResolution = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbUQuadFreq = New System.Windows.Forms.ComboBox
        Me.nudUFullOUT = New System.Windows.Forms.NumericUpDown
        Me.nudUZeroOUT = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbUDD_Coding = New System.Windows.Forms.ComboBox
        Me.lblULogicPolarity = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cmbRecordInterval = New System.Windows.Forms.ComboBox
        Me.btnRecord = New System.Windows.Forms.CheckBox
        Me.gpbMonitor = New System.Windows.Forms.GroupBox
        Me.lblMoniA1 = New System.Windows.Forms.Label
        Me.lblMoniA2 = New System.Windows.Forms.Label
        Me.chkWireFault = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSerialNo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkOutAnalog = New System.Windows.Forms.CheckBox
        Me.chkOutDigital = New System.Windows.Forms.CheckBox
        Me.chkSSI_Enable = New System.Windows.Forms.CheckBox
        Me.chkQuad_Enable = New System.Windows.Forms.CheckBox
        Me.DD_Func = New System.Windows.Forms.ComboBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbMonitor = New System.Windows.Forms.TabPage
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.labFullGY = New System.Windows.Forms.Label
        Me.labZeroGY = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.tbAnalog = New System.Windows.Forms.TabPage
        Me.pnlAnalog = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.gpbAnalog2 = New System.Windows.Forms.GroupBox
        Me.Ana2chInversion = New System.Windows.Forms.Button
        Me.pnlVelocity2 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudVelocity2 = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.pnlAF2 = New System.Windows.Forms.Panel
        Me.btnOffsetFromZero2 = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.nudFullOffset2 = New System.Windows.Forms.NumericUpDown
        Me.pnlAZ2 = New System.Windows.Forms.Panel
        Me.btnOffsetFromFull2 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.nudZeroOffset2 = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.nudUaFull2 = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.nudUaZero2 = New System.Windows.Forms.NumericUpDown
        Me.gpbAnalog1 = New System.Windows.Forms.GroupBox
        Me.Ana1chInversion = New System.Windows.Forms.Button
        Me.pnlAF1 = New System.Windows.Forms.Panel
        Me.btnOffsetFromZero1 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnUAF1 = New System.Windows.Forms.Button
        Me.nudFullOffset1 = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.pnlVelocity1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudVelocity1 = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlAZ1 = New System.Windows.Forms.Panel
        Me.btnOffsetFromFull1 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudZeroOffset1 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.nudUaFull1 = New System.Windows.Forms.NumericUpDown
        Me.nudUaZero1 = New System.Windows.Forms.NumericUpDown
        Me.tbDigital = New System.Windows.Forms.TabPage
        Me.pnlDigital = New System.Windows.Forms.Panel
        Me.DigInversion = New System.Windows.Forms.Button
        Me.chkUZeroR5check = New System.Windows.Forms.CheckBox
        Me.chkUZeroR2check = New System.Windows.Forms.CheckBox
        Me.chkUZeroR1check = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkUErrorBit = New System.Windows.Forms.CheckBox
        Me.chkUMaxError = New System.Windows.Forms.CheckBox
        Me.cmbUExaParity = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtUDD_Coding = New System.Windows.Forms.TextBox
        Me.chkUZeroOnError = New System.Windows.Forms.CheckBox
        Me.lblAttention2 = New System.Windows.Forms.Label
        Me.txtULogicPolarity = New System.Windows.Forms.TextBox
        Me.lblAttention1 = New System.Windows.Forms.Label
        Me.nudUZeroGY = New System.Windows.Forms.NumericUpDown
        Me.nudUFullGY = New System.Windows.Forms.NumericUpDown
        Me.lblver = New System.Windows.Forms.Label
        Me.chkIc_mcb = New System.Windows.Forms.CheckBox
        Me.ToggleAlarm = New System.Windows.Forms.CheckBox
        Me.NoiseCancel = New System.Windows.Forms.CheckBox
        Me.IgnoreAC = New System.Windows.Forms.CheckBox
        Me.VelretiaCheck = New System.Windows.Forms.CheckBox
        Me.Linearity = New System.Windows.Forms.CheckBox
        Me.InitAbs = New System.Windows.Forms.CheckBox
        Me.cmbssibit = New System.Windows.Forms.ComboBox
        Me.TipMask_Disable = New System.Windows.Forms.CheckBox
        Me.nudPreset = New System.Windows.Forms.NumericUpDown
        Me.cmbSamplingRate = New System.Windows.Forms.ComboBox
        Me.chkOutUART = New System.Windows.Forms.CheckBox
        Me.nudaZero1 = New System.Windows.Forms.NumericUpDown
        Me.nudaGain1 = New System.Windows.Forms.NumericUpDown
        Me.nudaZero2 = New System.Windows.Forms.NumericUpDown
        Me.nudaGain2 = New System.Windows.Forms.NumericUpDown
        Me.nudZeroOut = New System.Windows.Forms.NumericUpDown
        Me.nudFullOut = New System.Windows.Forms.NumericUpDown
        CType(Me.nudStartMASK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbpConnection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUFullOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUZeroOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.gpbMonitor.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbMonitor.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbAnalog.SuspendLayout()
        Me.pnlAnalog.SuspendLayout()
        Me.gpbAnalog2.SuspendLayout()
        Me.pnlVelocity2.SuspendLayout()
        CType(Me.nudVelocity2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAF2.SuspendLayout()
        CType(Me.nudFullOffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAZ2.SuspendLayout()
        CType(Me.nudZeroOffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbAnalog1.SuspendLayout()
        Me.pnlAF1.SuspendLayout()
        CType(Me.nudFullOffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVelocity1.SuspendLayout()
        CType(Me.nudVelocity1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAZ1.SuspendLayout()
        CType(Me.nudZeroOffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbDigital.SuspendLayout()
        Me.pnlDigital.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.nudUZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaGain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaGain2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudStartMASK
        '
        resources.ApplyResources(Me.nudStartMASK, "nudStartMASK")
        Me.nudStartMASK.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudStartMASK.Name = "nudStartMASK"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem2})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 0
        '
        'MenuItem6
        '
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        Me.MenuItem6.Index = 1
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8})
        '
        'MenuItem7
        '
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        Me.MenuItem7.Index = 0
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        Me.MenuItem8.Index = 1
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 0
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 1
        '
        'MenuItem5
        '
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        Me.MenuItem5.Index = 2
        '
        'stbMain
        '
        resources.ApplyResources(Me.stbMain, "stbMain")
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stbpConnection})
        Me.stbMain.ShowPanels = True
        '
        'stbpConnection
        '
        resources.ApplyResources(Me.stbpConnection, "stbpConnection")
        Me.stbpConnection.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbpConnection.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "gy"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "gy"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'lblAnalog2
        '
        resources.ApplyResources(Me.lblAnalog2, "lblAnalog2")
        Me.lblAnalog2.BackColor = System.Drawing.Color.Black
        Me.lblAnalog2.ForeColor = System.Drawing.Color.Lime
        Me.lblAnalog2.Name = "lblAnalog2"
        '
        'lblAnalog1
        '
        resources.ApplyResources(Me.lblAnalog1, "lblAnalog1")
        Me.lblAnalog1.BackColor = System.Drawing.Color.Black
        Me.lblAnalog1.ForeColor = System.Drawing.Color.Lime
        Me.lblAnalog1.Name = "lblAnalog1"
        '
        'chkErrorChecksum
        '
        resources.ApplyResources(Me.chkErrorChecksum, "chkErrorChecksum")
        Me.chkErrorChecksum.Name = "chkErrorChecksum"
        '
        'chkErrorMagnet
        '
        resources.ApplyResources(Me.chkErrorMagnet, "chkErrorMagnet")
        Me.chkErrorMagnet.Name = "chkErrorMagnet"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'lblMoniU1
        '
        resources.ApplyResources(Me.lblMoniU1, "lblMoniU1")
        Me.lblMoniU1.BackColor = System.Drawing.Color.Black
        Me.lblMoniU1.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniU1.Name = "lblMoniU1"
        '
        'lblDigital
        '
        resources.ApplyResources(Me.lblDigital, "lblDigital")
        Me.lblDigital.BackColor = System.Drawing.Color.Black
        Me.lblDigital.ForeColor = System.Drawing.Color.Lime
        Me.lblDigital.Name = "lblDigital"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'chkUserAlarmPol
        '
        resources.ApplyResources(Me.chkUserAlarmPol, "chkUserAlarmPol")
        Me.chkUserAlarmPol.Name = "chkUserAlarmPol"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'tmSync
        '
        Me.tmSync.Interval = 500
        '
        'chkHasConnection
        '
        resources.ApplyResources(Me.chkHasConnection, "chkHasConnection")
        Me.chkHasConnection.Name = "chkHasConnection"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackColor = System.Drawing.Color.LightPink
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCopyF2U
        '
        resources.ApplyResources(Me.btnCopyF2U, "btnCopyF2U")
        Me.btnCopyF2U.Name = "btnCopyF2U"
        '
        'btnUAF2
        '
        resources.ApplyResources(Me.btnUAF2, "btnUAF2")
        Me.btnUAF2.Name = "btnUAF2"
        '
        'btnUAZ2
        '
        resources.ApplyResources(Me.btnUAZ2, "btnUAZ2")
        Me.btnUAZ2.Name = "btnUAZ2"
        '
        'btnUAZ1
        '
        resources.ApplyResources(Me.btnUAZ1, "btnUAZ1")
        Me.btnUAZ1.Name = "btnUAZ1"
        '
        'cmbULogicPolarity
        '
        resources.ApplyResources(Me.cmbULogicPolarity, "cmbULogicPolarity")
        Me.cmbULogicPolarity.Items.AddRange(New Object() {resources.GetString("cmbULogicPolarity.Items"), resources.GetString("cmbULogicPolarity.Items1")})
        Me.cmbULogicPolarity.Name = "cmbULogicPolarity"
        '
        'cmbUSync
        '
        resources.ApplyResources(Me.cmbUSync, "cmbUSync")
        Me.cmbUSync.Items.AddRange(New Object() {resources.GetString("cmbUSync.Items"), resources.GetString("cmbUSync.Items1")})
        Me.cmbUSync.Name = "cmbUSync"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnUDF
        '
        resources.ApplyResources(Me.btnUDF, "btnUDF")
        Me.btnUDF.Name = "btnUDF"
        '
        'btnUDZ
        '
        resources.ApplyResources(Me.btnUDZ, "btnUDZ")
        Me.btnUDZ.Name = "btnUDZ"
        '
        'cmbUResolution
        '
        resources.ApplyResources(Me.cmbUResolution, "cmbUResolution")
        Me.cmbUResolution.Items.AddRange(New Object() {resources.GetString("cmbUResolution.Items"), resources.GetString("cmbUResolution.Items1"), resources.GetString("cmbUResolution.Items2"), resources.GetString("cmbUResolution.Items3"), resources.GetString("cmbUResolution.Items4"), resources.GetString("cmbUResolution.Items5"), resources.GetString("cmbUResolution.Items6"), resources.GetString("cmbUResolution.Items7")})
        Me.cmbUResolution.Name = "cmbUResolution"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cmbUQuadFreq
        '
        resources.ApplyResources(Me.cmbUQuadFreq, "cmbUQuadFreq")
        Me.cmbUQuadFreq.Items.AddRange(New Object() {resources.GetString("cmbUQuadFreq.Items"), resources.GetString("cmbUQuadFreq.Items1"), resources.GetString("cmbUQuadFreq.Items2"), resources.GetString("cmbUQuadFreq.Items3"), resources.GetString("cmbUQuadFreq.Items4"), resources.GetString("cmbUQuadFreq.Items5")})
        Me.cmbUQuadFreq.Name = "cmbUQuadFreq"
        '
        'nudUFullOUT
        '
        resources.ApplyResources(Me.nudUFullOUT, "nudUFullOUT")
        Me.nudUFullOUT.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUFullOUT.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUFullOUT.Name = "nudUFullOUT"
        Me.nudUFullOUT.Value = New Decimal(New Integer() {374500000, 0, 0, 0})
        '
        'nudUZeroOUT
        '
        resources.ApplyResources(Me.nudUZeroOUT, "nudUZeroOUT")
        Me.nudUZeroOUT.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUZeroOUT.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUZeroOUT.Name = "nudUZeroOUT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbUDD_Coding
        '
        resources.ApplyResources(Me.cmbUDD_Coding, "cmbUDD_Coding")
        Me.cmbUDD_Coding.Items.AddRange(New Object() {resources.GetString("cmbUDD_Coding.Items"), resources.GetString("cmbUDD_Coding.Items1")})
        Me.cmbUDD_Coding.Name = "cmbUDD_Coding"
        '
        'lblULogicPolarity
        '
        resources.ApplyResources(Me.lblULogicPolarity, "lblULogicPolarity")
        Me.lblULogicPolarity.Name = "lblULogicPolarity"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.cmbRecordInterval)
        Me.GroupBox2.Controls.Add(Me.btnRecord)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'cmbRecordInterval
        '
        resources.ApplyResources(Me.cmbRecordInterval, "cmbRecordInterval")
        Me.cmbRecordInterval.Items.AddRange(New Object() {resources.GetString("cmbRecordInterval.Items"), resources.GetString("cmbRecordInterval.Items1"), resources.GetString("cmbRecordInterval.Items2"), resources.GetString("cmbRecordInterval.Items3"), resources.GetString("cmbRecordInterval.Items4"), resources.GetString("cmbRecordInterval.Items5")})
        Me.cmbRecordInterval.Name = "cmbRecordInterval"
        '
        'btnRecord
        '
        resources.ApplyResources(Me.btnRecord, "btnRecord")
        Me.btnRecord.Name = "btnRecord"
        '
        'gpbMonitor
        '
        resources.ApplyResources(Me.gpbMonitor, "gpbMonitor")
        Me.gpbMonitor.Controls.Add(Me.lblMoniA1)
        Me.gpbMonitor.Controls.Add(Me.lblMoniA2)
        Me.gpbMonitor.Controls.Add(Me.chkWireFault)
        Me.gpbMonitor.Controls.Add(Me.chkErrorMagnet)
        Me.gpbMonitor.Controls.Add(Me.Label27)
        Me.gpbMonitor.Controls.Add(Me.lblMoniU1)
        Me.gpbMonitor.Controls.Add(Me.Label35)
        Me.gpbMonitor.Controls.Add(Me.Label34)
        Me.gpbMonitor.Controls.Add(Me.lblDigital)
        Me.gpbMonitor.Controls.Add(Me.chkErrorChecksum)
        Me.gpbMonitor.Controls.Add(Me.GroupBox2)
        Me.gpbMonitor.Controls.Add(Me.lblAnalog2)
        Me.gpbMonitor.Controls.Add(Me.lblAnalog1)
        Me.gpbMonitor.Controls.Add(Me.chkHasConnection)
        Me.gpbMonitor.Name = "gpbMonitor"
        Me.gpbMonitor.TabStop = False
        '
        'lblMoniA1
        '
        resources.ApplyResources(Me.lblMoniA1, "lblMoniA1")
        Me.lblMoniA1.BackColor = System.Drawing.Color.Black
        Me.lblMoniA1.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniA1.Name = "lblMoniA1"
        '
        'lblMoniA2
        '
        resources.ApplyResources(Me.lblMoniA2, "lblMoniA2")
        Me.lblMoniA2.BackColor = System.Drawing.Color.Black
        Me.lblMoniA2.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniA2.Name = "lblMoniA2"
        '
        'chkWireFault
        '
        resources.ApplyResources(Me.chkWireFault, "chkWireFault")
        Me.chkWireFault.Name = "chkWireFault"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtSerialNo
        '
        resources.ApplyResources(Me.txtSerialNo, "txtSerialNo")
        Me.txtSerialNo.Name = "txtSerialNo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chkOutAnalog
        '
        resources.ApplyResources(Me.chkOutAnalog, "chkOutAnalog")
        Me.chkOutAnalog.AutoCheck = False
        Me.chkOutAnalog.Name = "chkOutAnalog"
        '
        'chkOutDigital
        '
        resources.ApplyResources(Me.chkOutDigital, "chkOutDigital")
        Me.chkOutDigital.AutoCheck = False
        Me.chkOutDigital.Name = "chkOutDigital"
        '
        'chkSSI_Enable
        '
        resources.ApplyResources(Me.chkSSI_Enable, "chkSSI_Enable")
        Me.chkSSI_Enable.Name = "chkSSI_Enable"
        Me.chkSSI_Enable.UseVisualStyleBackColor = True
        '
        'chkQuad_Enable
        '
        resources.ApplyResources(Me.chkQuad_Enable, "chkQuad_Enable")
        Me.chkQuad_Enable.Name = "chkQuad_Enable"
        '
        'DD_Func
        '
        resources.ApplyResources(Me.DD_Func, "DD_Func")
        Me.DD_Func.Items.AddRange(New Object() {resources.GetString("DD_Func.Items"), resources.GetString("DD_Func.Items1")})
        Me.DD_Func.Name = "DD_Func"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tbMonitor)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tbAnalog)
        Me.TabControl1.Controls.Add(Me.tbDigital)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tbMonitor
        '
        resources.ApplyResources(Me.tbMonitor, "tbMonitor")
        Me.tbMonitor.Controls.Add(Me.gpbMonitor)
        Me.tbMonitor.Controls.Add(Me.Label4)
        Me.tbMonitor.Controls.Add(Me.Label3)
        Me.tbMonitor.Controls.Add(Me.chkOutAnalog)
        Me.tbMonitor.Controls.Add(Me.chkOutDigital)
        Me.tbMonitor.Controls.Add(Me.txtSerialNo)
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.chkUserAlarmPol)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.labFullGY)
        Me.GroupBox1.Controls.Add(Me.labZeroGY)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'labFullGY
        '
        resources.ApplyResources(Me.labFullGY, "labFullGY")
        Me.labFullGY.Name = "labFullGY"
        '
        'labZeroGY
        '
        resources.ApplyResources(Me.labZeroGY, "labZeroGY")
        Me.labZeroGY.Name = "labZeroGY"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'tbAnalog
        '
        resources.ApplyResources(Me.tbAnalog, "tbAnalog")
        Me.tbAnalog.Controls.Add(Me.pnlAnalog)
        Me.tbAnalog.Name = "tbAnalog"
        Me.tbAnalog.UseVisualStyleBackColor = True
        '
        'pnlAnalog
        '
        resources.ApplyResources(Me.pnlAnalog, "pnlAnalog")
        Me.pnlAnalog.Controls.Add(Me.Button1)
        Me.pnlAnalog.Controls.Add(Me.gpbAnalog2)
        Me.pnlAnalog.Controls.Add(Me.gpbAnalog1)
        Me.pnlAnalog.Name = "pnlAnalog"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'gpbAnalog2
        '
        resources.ApplyResources(Me.gpbAnalog2, "gpbAnalog2")
        Me.gpbAnalog2.Controls.Add(Me.Ana2chInversion)
        Me.gpbAnalog2.Controls.Add(Me.pnlVelocity2)
        Me.gpbAnalog2.Controls.Add(Me.pnlAF2)
        Me.gpbAnalog2.Controls.Add(Me.pnlAZ2)
        Me.gpbAnalog2.Controls.Add(Me.Label44)
        Me.gpbAnalog2.Controls.Add(Me.nudUaFull2)
        Me.gpbAnalog2.Controls.Add(Me.Label43)
        Me.gpbAnalog2.Controls.Add(Me.nudUaZero2)
        Me.gpbAnalog2.Name = "gpbAnalog2"
        Me.gpbAnalog2.TabStop = False
        '
        'Ana2chInversion
        '
        resources.ApplyResources(Me.Ana2chInversion, "Ana2chInversion")
        Me.Ana2chInversion.Name = "Ana2chInversion"
        Me.Ana2chInversion.UseVisualStyleBackColor = True
        '
        'pnlVelocity2
        '
        resources.ApplyResources(Me.pnlVelocity2, "pnlVelocity2")
        Me.pnlVelocity2.Controls.Add(Me.Label15)
        Me.pnlVelocity2.Controls.Add(Me.nudVelocity2)
        Me.pnlVelocity2.Controls.Add(Me.Label16)
        Me.pnlVelocity2.Name = "pnlVelocity2"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'nudVelocity2
        '
        resources.ApplyResources(Me.nudVelocity2, "nudVelocity2")
        Me.nudVelocity2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudVelocity2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVelocity2.Name = "nudVelocity2"
        Me.nudVelocity2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'pnlAF2
        '
        resources.ApplyResources(Me.pnlAF2, "pnlAF2")
        Me.pnlAF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAF2.Controls.Add(Me.btnOffsetFromZero2)
        Me.pnlAF2.Controls.Add(Me.Label29)
        Me.pnlAF2.Controls.Add(Me.btnUAF2)
        Me.pnlAF2.Controls.Add(Me.Label31)
        Me.pnlAF2.Controls.Add(Me.nudFullOffset2)
        Me.pnlAF2.Name = "pnlAF2"
        '
        'btnOffsetFromZero2
        '
        resources.ApplyResources(Me.btnOffsetFromZero2, "btnOffsetFromZero2")
        Me.btnOffsetFromZero2.Name = "btnOffsetFromZero2"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'nudFullOffset2
        '
        resources.ApplyResources(Me.nudFullOffset2, "nudFullOffset2")
        Me.nudFullOffset2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudFullOffset2.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudFullOffset2.Name = "nudFullOffset2"
        '
        'pnlAZ2
        '
        resources.ApplyResources(Me.pnlAZ2, "pnlAZ2")
        Me.pnlAZ2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAZ2.Controls.Add(Me.btnOffsetFromFull2)
        Me.pnlAZ2.Controls.Add(Me.btnUAZ2)
        Me.pnlAZ2.Controls.Add(Me.Label23)
        Me.pnlAZ2.Controls.Add(Me.nudZeroOffset2)
        Me.pnlAZ2.Controls.Add(Me.Label24)
        Me.pnlAZ2.Name = "pnlAZ2"
        '
        'btnOffsetFromFull2
        '
        resources.ApplyResources(Me.btnOffsetFromFull2, "btnOffsetFromFull2")
        Me.btnOffsetFromFull2.Name = "btnOffsetFromFull2"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'nudZeroOffset2
        '
        resources.ApplyResources(Me.nudZeroOffset2, "nudZeroOffset2")
        Me.nudZeroOffset2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudZeroOffset2.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudZeroOffset2.Name = "nudZeroOffset2"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'nudUaFull2
        '
        resources.ApplyResources(Me.nudUaFull2, "nudUaFull2")
        Me.nudUaFull2.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUaFull2.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.nudUaFull2.Name = "nudUaFull2"
        Me.nudUaFull2.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'nudUaZero2
        '
        resources.ApplyResources(Me.nudUaZero2, "nudUaZero2")
        Me.nudUaZero2.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUaZero2.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.nudUaZero2.Name = "nudUaZero2"
        '
        'gpbAnalog1
        '
        resources.ApplyResources(Me.gpbAnalog1, "gpbAnalog1")
        Me.gpbAnalog1.Controls.Add(Me.Ana1chInversion)
        Me.gpbAnalog1.Controls.Add(Me.pnlAF1)
        Me.gpbAnalog1.Controls.Add(Me.pnlVelocity1)
        Me.gpbAnalog1.Controls.Add(Me.pnlAZ1)
        Me.gpbAnalog1.Controls.Add(Me.Label41)
        Me.gpbAnalog1.Controls.Add(Me.Label42)
        Me.gpbAnalog1.Controls.Add(Me.nudUaFull1)
        Me.gpbAnalog1.Controls.Add(Me.nudUaZero1)
        Me.gpbAnalog1.Name = "gpbAnalog1"
        Me.gpbAnalog1.TabStop = False
        '
        'Ana1chInversion
        '
        resources.ApplyResources(Me.Ana1chInversion, "Ana1chInversion")
        Me.Ana1chInversion.Name = "Ana1chInversion"
        Me.Ana1chInversion.UseVisualStyleBackColor = True
        '
        'pnlAF1
        '
        resources.ApplyResources(Me.pnlAF1, "pnlAF1")
        Me.pnlAF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAF1.Controls.Add(Me.btnOffsetFromZero1)
        Me.pnlAF1.Controls.Add(Me.Label20)
        Me.pnlAF1.Controls.Add(Me.btnUAF1)
        Me.pnlAF1.Controls.Add(Me.nudFullOffset1)
        Me.pnlAF1.Controls.Add(Me.Label21)
        Me.pnlAF1.Name = "pnlAF1"
        '
        'btnOffsetFromZero1
        '
        resources.ApplyResources(Me.btnOffsetFromZero1, "btnOffsetFromZero1")
        Me.btnOffsetFromZero1.Name = "btnOffsetFromZero1"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'btnUAF1
        '
        resources.ApplyResources(Me.btnUAF1, "btnUAF1")
        Me.btnUAF1.Name = "btnUAF1"
        '
        'nudFullOffset1
        '
        resources.ApplyResources(Me.nudFullOffset1, "nudFullOffset1")
        Me.nudFullOffset1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudFullOffset1.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudFullOffset1.Name = "nudFullOffset1"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'pnlVelocity1
        '
        resources.ApplyResources(Me.pnlVelocity1, "pnlVelocity1")
        Me.pnlVelocity1.Controls.Add(Me.Label14)
        Me.pnlVelocity1.Controls.Add(Me.nudVelocity1)
        Me.pnlVelocity1.Controls.Add(Me.Label13)
        Me.pnlVelocity1.Name = "pnlVelocity1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'nudVelocity1
        '
        resources.ApplyResources(Me.nudVelocity1, "nudVelocity1")
        Me.nudVelocity1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudVelocity1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVelocity1.Name = "nudVelocity1"
        Me.nudVelocity1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'pnlAZ1
        '
        resources.ApplyResources(Me.pnlAZ1, "pnlAZ1")
        Me.pnlAZ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAZ1.Controls.Add(Me.btnOffsetFromFull1)
        Me.pnlAZ1.Controls.Add(Me.Label18)
        Me.pnlAZ1.Controls.Add(Me.btnUAZ1)
        Me.pnlAZ1.Controls.Add(Me.nudZeroOffset1)
        Me.pnlAZ1.Controls.Add(Me.Label17)
        Me.pnlAZ1.Name = "pnlAZ1"
        '
        'btnOffsetFromFull1
        '
        resources.ApplyResources(Me.btnOffsetFromFull1, "btnOffsetFromFull1")
        Me.btnOffsetFromFull1.Name = "btnOffsetFromFull1"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'nudZeroOffset1
        '
        resources.ApplyResources(Me.nudZeroOffset1, "nudZeroOffset1")
        Me.nudZeroOffset1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudZeroOffset1.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudZeroOffset1.Name = "nudZeroOffset1"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'nudUaFull1
        '
        resources.ApplyResources(Me.nudUaFull1, "nudUaFull1")
        Me.nudUaFull1.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUaFull1.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.nudUaFull1.Name = "nudUaFull1"
        Me.nudUaFull1.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'nudUaZero1
        '
        resources.ApplyResources(Me.nudUaZero1, "nudUaZero1")
        Me.nudUaZero1.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUaZero1.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.nudUaZero1.Name = "nudUaZero1"
        '
        'tbDigital
        '
        resources.ApplyResources(Me.tbDigital, "tbDigital")
        Me.tbDigital.Controls.Add(Me.pnlDigital)
        Me.tbDigital.Name = "tbDigital"
        Me.tbDigital.UseVisualStyleBackColor = True
        '
        'pnlDigital
        '
        resources.ApplyResources(Me.pnlDigital, "pnlDigital")
        Me.pnlDigital.Controls.Add(Me.DigInversion)
        Me.pnlDigital.Controls.Add(Me.chkUZeroR5check)
        Me.pnlDigital.Controls.Add(Me.chkUZeroR2check)
        Me.pnlDigital.Controls.Add(Me.chkUZeroR1check)
        Me.pnlDigital.Controls.Add(Me.Label19)
        Me.pnlDigital.Controls.Add(Me.nudUZeroOUT)
        Me.pnlDigital.Controls.Add(Me.Label7)
        Me.pnlDigital.Controls.Add(Me.Label6)
        Me.pnlDigital.Controls.Add(Me.Label5)
        Me.pnlDigital.Controls.Add(Me.Label2)
        Me.pnlDigital.Controls.Add(Me.btnUDF)
        Me.pnlDigital.Controls.Add(Me.Label1)
        Me.pnlDigital.Controls.Add(Me.btnUDZ)
        Me.pnlDigital.Controls.Add(Me.nudUFullOUT)
        Me.pnlDigital.Controls.Add(Me.cmbUResolution)
        Me.pnlDigital.Controls.Add(Me.Label8)
        Me.pnlDigital.Controls.Add(Me.Panel9)
        Me.pnlDigital.Name = "pnlDigital"
        '
        'DigInversion
        '
        resources.ApplyResources(Me.DigInversion, "DigInversion")
        Me.DigInversion.Name = "DigInversion"
        Me.DigInversion.UseVisualStyleBackColor = True
        '
        'chkUZeroR5check
        '
        resources.ApplyResources(Me.chkUZeroR5check, "chkUZeroR5check")
        Me.chkUZeroR5check.Name = "chkUZeroR5check"
        Me.chkUZeroR5check.UseVisualStyleBackColor = True
        '
        'chkUZeroR2check
        '
        resources.ApplyResources(Me.chkUZeroR2check, "chkUZeroR2check")
        Me.chkUZeroR2check.Name = "chkUZeroR2check"
        Me.chkUZeroR2check.UseVisualStyleBackColor = True
        '
        'chkUZeroR1check
        '
        resources.ApplyResources(Me.chkUZeroR1check, "chkUZeroR1check")
        Me.chkUZeroR1check.Name = "chkUZeroR1check"
        Me.chkUZeroR1check.UseVisualStyleBackColor = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Panel9
        '
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label28)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.chkUErrorBit)
        Me.Panel9.Controls.Add(Me.chkUMaxError)
        Me.Panel9.Controls.Add(Me.cmbUExaParity)
        Me.Panel9.Controls.Add(Me.Label22)
        Me.Panel9.Controls.Add(Me.txtUDD_Coding)
        Me.Panel9.Controls.Add(Me.chkUZeroOnError)
        Me.Panel9.Controls.Add(Me.lblAttention2)
        Me.Panel9.Controls.Add(Me.txtULogicPolarity)
        Me.Panel9.Controls.Add(Me.lblAttention1)
        Me.Panel9.Controls.Add(Me.Label49)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.cmbULogicPolarity)
        Me.Panel9.Controls.Add(Me.cmbUQuadFreq)
        Me.Panel9.Controls.Add(Me.cmbUSync)
        Me.Panel9.Controls.Add(Me.lblULogicPolarity)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.cmbUDD_Coding)
        Me.Panel9.Name = "Panel9"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'chkUErrorBit
        '
        resources.ApplyResources(Me.chkUErrorBit, "chkUErrorBit")
        Me.chkUErrorBit.Name = "chkUErrorBit"
        Me.chkUErrorBit.UseVisualStyleBackColor = True
        '
        'chkUMaxError
        '
        resources.ApplyResources(Me.chkUMaxError, "chkUMaxError")
        Me.chkUMaxError.Name = "chkUMaxError"
        Me.chkUMaxError.UseVisualStyleBackColor = True
        '
        'cmbUExaParity
        '
        resources.ApplyResources(Me.cmbUExaParity, "cmbUExaParity")
        Me.cmbUExaParity.FormattingEnabled = True
        Me.cmbUExaParity.Items.AddRange(New Object() {resources.GetString("cmbUExaParity.Items"), resources.GetString("cmbUExaParity.Items1"), resources.GetString("cmbUExaParity.Items2")})
        Me.cmbUExaParity.Name = "cmbUExaParity"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtUDD_Coding
        '
        resources.ApplyResources(Me.txtUDD_Coding, "txtUDD_Coding")
        Me.txtUDD_Coding.BackColor = System.Drawing.SystemColors.Window
        Me.txtUDD_Coding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUDD_Coding.Name = "txtUDD_Coding"
        Me.txtUDD_Coding.ReadOnly = True
        '
        'chkUZeroOnError
        '
        resources.ApplyResources(Me.chkUZeroOnError, "chkUZeroOnError")
        Me.chkUZeroOnError.Name = "chkUZeroOnError"
        Me.chkUZeroOnError.UseVisualStyleBackColor = True
        '
        'lblAttention2
        '
        resources.ApplyResources(Me.lblAttention2, "lblAttention2")
        Me.lblAttention2.Name = "lblAttention2"
        '
        'txtULogicPolarity
        '
        resources.ApplyResources(Me.txtULogicPolarity, "txtULogicPolarity")
        Me.txtULogicPolarity.BackColor = System.Drawing.SystemColors.Window
        Me.txtULogicPolarity.Name = "txtULogicPolarity"
        Me.txtULogicPolarity.ReadOnly = True
        '
        'lblAttention1
        '
        resources.ApplyResources(Me.lblAttention1, "lblAttention1")
        Me.lblAttention1.Name = "lblAttention1"
        '
        'nudUZeroGY
        '
        resources.ApplyResources(Me.nudUZeroGY, "nudUZeroGY")
        Me.nudUZeroGY.InterceptArrowKeys = False
        Me.nudUZeroGY.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUZeroGY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUZeroGY.Name = "nudUZeroGY"
        Me.nudUZeroGY.ReadOnly = True
        Me.nudUZeroGY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudUFullGY
        '
        resources.ApplyResources(Me.nudUFullGY, "nudUFullGY")
        Me.nudUFullGY.InterceptArrowKeys = False
        Me.nudUFullGY.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUFullGY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUFullGY.Name = "nudUFullGY"
        Me.nudUFullGY.ReadOnly = True
        Me.nudUFullGY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblver
        '
        resources.ApplyResources(Me.lblver, "lblver")
        Me.lblver.Name = "lblver"
        '
        'chkIc_mcb
        '
        resources.ApplyResources(Me.chkIc_mcb, "chkIc_mcb")
        Me.chkIc_mcb.Name = "chkIc_mcb"
        Me.chkIc_mcb.UseVisualStyleBackColor = False
        '
        'ToggleAlarm
        '
        resources.ApplyResources(Me.ToggleAlarm, "ToggleAlarm")
        Me.ToggleAlarm.Name = "ToggleAlarm"
        Me.ToggleAlarm.UseVisualStyleBackColor = True
        '
        'NoiseCancel
        '
        resources.ApplyResources(Me.NoiseCancel, "NoiseCancel")
        Me.NoiseCancel.Name = "NoiseCancel"
        Me.NoiseCancel.UseVisualStyleBackColor = True
        '
        'IgnoreAC
        '
        resources.ApplyResources(Me.IgnoreAC, "IgnoreAC")
        Me.IgnoreAC.Name = "IgnoreAC"
        Me.IgnoreAC.UseVisualStyleBackColor = True
        '
        'VelretiaCheck
        '
        resources.ApplyResources(Me.VelretiaCheck, "VelretiaCheck")
        Me.VelretiaCheck.Name = "VelretiaCheck"
        Me.VelretiaCheck.UseVisualStyleBackColor = True
        '
        'Linearity
        '
        resources.ApplyResources(Me.Linearity, "Linearity")
        Me.Linearity.Name = "Linearity"
        Me.Linearity.UseVisualStyleBackColor = True
        '
        'InitAbs
        '
        resources.ApplyResources(Me.InitAbs, "InitAbs")
        Me.InitAbs.BackColor = System.Drawing.SystemColors.Control
        Me.InitAbs.Name = "InitAbs"
        Me.InitAbs.UseVisualStyleBackColor = False
        '
        'cmbssibit
        '
        resources.ApplyResources(Me.cmbssibit, "cmbssibit")
        Me.cmbssibit.FormattingEnabled = True
        Me.cmbssibit.Items.AddRange(New Object() {resources.GetString("cmbssibit.Items"), resources.GetString("cmbssibit.Items1"), resources.GetString("cmbssibit.Items2"), resources.GetString("cmbssibit.Items3")})
        Me.cmbssibit.Name = "cmbssibit"
        '
        'TipMask_Disable
        '
        resources.ApplyResources(Me.TipMask_Disable, "TipMask_Disable")
        Me.TipMask_Disable.Name = "TipMask_Disable"
        Me.TipMask_Disable.UseVisualStyleBackColor = True
        '
        'nudPreset
        '
        resources.ApplyResources(Me.nudPreset, "nudPreset")
        Me.nudPreset.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudPreset.Name = "nudPreset"
        '
        'cmbSamplingRate
        '
        resources.ApplyResources(Me.cmbSamplingRate, "cmbSamplingRate")
        Me.cmbSamplingRate.FormattingEnabled = True
        Me.cmbSamplingRate.Items.AddRange(New Object() {resources.GetString("cmbSamplingRate.Items"), resources.GetString("cmbSamplingRate.Items1"), resources.GetString("cmbSamplingRate.Items2"), resources.GetString("cmbSamplingRate.Items3"), resources.GetString("cmbSamplingRate.Items4"), resources.GetString("cmbSamplingRate.Items5"), resources.GetString("cmbSamplingRate.Items6"), resources.GetString("cmbSamplingRate.Items7"), resources.GetString("cmbSamplingRate.Items8"), resources.GetString("cmbSamplingRate.Items9"), resources.GetString("cmbSamplingRate.Items10")})
        Me.cmbSamplingRate.Name = "cmbSamplingRate"
        '
        'chkOutUART
        '
        resources.ApplyResources(Me.chkOutUART, "chkOutUART")
        Me.chkOutUART.Name = "chkOutUART"
        Me.chkOutUART.UseVisualStyleBackColor = True
        '
        'nudaZero1
        '
        resources.ApplyResources(Me.nudaZero1, "nudaZero1")
        Me.nudaZero1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaZero1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaZero1.Name = "nudaZero1"
        '
        'nudaGain1
        '
        resources.ApplyResources(Me.nudaGain1, "nudaGain1")
        Me.nudaGain1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaGain1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaGain1.Name = "nudaGain1"
        '
        'nudaZero2
        '
        resources.ApplyResources(Me.nudaZero2, "nudaZero2")
        Me.nudaZero2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaZero2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaZero2.Name = "nudaZero2"
        '
        'nudaGain2
        '
        resources.ApplyResources(Me.nudaGain2, "nudaGain2")
        Me.nudaGain2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaGain2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaGain2.Name = "nudaGain2"
        '
        'nudZeroOut
        '
        resources.ApplyResources(Me.nudZeroOut, "nudZeroOut")
        Me.nudZeroOut.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudZeroOut.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudZeroOut.Name = "nudZeroOut"
        '
        'nudFullOut
        '
        resources.ApplyResources(Me.nudFullOut, "nudFullOut")
        Me.nudFullOut.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudFullOut.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudFullOut.Name = "nudFullOut"
        Me.nudFullOut.Value = New Decimal(New Integer() {300000, 0, 0, 0})
        '
        'frmUserView
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblver)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCopyF2U)
        Me.Controls.Add(Me.stbMain)
        Me.Controls.Add(Me.cmbssibit)
        Me.Controls.Add(Me.InitAbs)
        Me.Controls.Add(Me.Linearity)
        Me.Controls.Add(Me.VelretiaCheck)
        Me.Controls.Add(Me.IgnoreAC)
        Me.Controls.Add(Me.NoiseCancel)
        Me.Controls.Add(Me.ToggleAlarm)
        Me.Controls.Add(Me.chkQuad_Enable)
        Me.Controls.Add(Me.TipMask_Disable)
        Me.Controls.Add(Me.DD_Func)
        Me.Controls.Add(Me.nudPreset)
        Me.Controls.Add(Me.cmbSamplingRate)
        Me.Controls.Add(Me.chkIc_mcb)
        Me.Controls.Add(Me.chkSSI_Enable)
        Me.Controls.Add(Me.nudUZeroGY)
        Me.Controls.Add(Me.nudUFullGY)
        Me.Controls.Add(Me.chkOutUART)
        Me.Controls.Add(Me.nudStartMASK)
        Me.Controls.Add(Me.nudaZero1)
        Me.Controls.Add(Me.nudaGain1)
        Me.Controls.Add(Me.nudaZero2)
        Me.Controls.Add(Me.nudaGain2)
        Me.Controls.Add(Me.nudZeroOut)
        Me.Controls.Add(Me.nudFullOut)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmUserView"
        CType(Me.nudStartMASK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbpConnection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUFullOUT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUZeroOUT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.gpbMonitor.ResumeLayout(False)
        Me.gpbMonitor.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbMonitor.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbAnalog.ResumeLayout(False)
        Me.pnlAnalog.ResumeLayout(False)
        Me.gpbAnalog2.ResumeLayout(False)
        Me.gpbAnalog2.PerformLayout()
        Me.pnlVelocity2.ResumeLayout(False)
        Me.pnlVelocity2.PerformLayout()
        CType(Me.nudVelocity2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAF2.ResumeLayout(False)
        Me.pnlAF2.PerformLayout()
        CType(Me.nudFullOffset2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAZ2.ResumeLayout(False)
        Me.pnlAZ2.PerformLayout()
        CType(Me.nudZeroOffset2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaFull2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaZero2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbAnalog1.ResumeLayout(False)
        Me.gpbAnalog1.PerformLayout()
        Me.pnlAF1.ResumeLayout(False)
        Me.pnlAF1.PerformLayout()
        CType(Me.nudFullOffset1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVelocity1.ResumeLayout(False)
        Me.pnlVelocity1.PerformLayout()
        CType(Me.nudVelocity1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAZ1.ResumeLayout(False)
        Me.pnlAZ1.PerformLayout()
        CType(Me.nudZeroOffset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaFull1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaZero1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbDigital.ResumeLayout(False)
        Me.pnlDigital.ResumeLayout(False)
        Me.pnlDigital.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.nudUZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaGain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaGain2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
