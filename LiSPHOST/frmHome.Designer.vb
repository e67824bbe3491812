Partial Class frmHome
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbSamplingRate = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.gpbChannel1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudVel1 = New System.Windows.Forms.NumericUpDown
        Me.nudaGain1 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudaZero1 = New System.Windows.Forms.NumericUpDown
        Me.cmbAnalogAVG1 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gpbChannel2 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudaGain2 = New System.Windows.Forms.NumericUpDown
        Me.nudaZero2 = New System.Windows.Forms.NumericUpDown
        Me.nudVel2 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbAnalogAVG2 = New System.Windows.Forms.ComboBox
        Me.chkSSI = New System.Windows.Forms.CheckBox
        Me.chkQuadEncoder = New System.Windows.Forms.CheckBox
        Me.cmbLogicPolarity = New System.Windows.Forms.ComboBox
        Me.lblLogicPolarity = New System.Windows.Forms.Label
        Me.cmbDD_Coding = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.gpbSSI = New System.Windows.Forms.GroupBox
        Me.cmbssibit = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmbSync = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkZeroOnError = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbResolution = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbFunction1 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbFunction2 = New System.Windows.Forms.ComboBox
        Me.cmbMagnet = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFileLoad = New System.Windows.Forms.MenuItem
        Me.mnuFileSave = New System.Windows.Forms.MenuItem
        Me.mnuReport = New System.Windows.Forms.MenuItem
        Me.LinRead = New System.Windows.Forms.MenuItem
        Me.LinWrite = New System.Windows.Forms.MenuItem
        Me.mnuFileQuit = New System.Windows.Forms.MenuItem
        Me.mnuComm = New System.Windows.Forms.MenuItem
        Me.mnuCommAllDownload = New System.Windows.Forms.MenuItem
        Me.mnuCommAllUpdate = New System.Windows.Forms.MenuItem
        Me.mnuCommReset = New System.Windows.Forms.MenuItem
        Me.mnuSetting = New System.Windows.Forms.MenuItem
        Me.mnuTest = New System.Windows.Forms.MenuItem
        Me.mnuTestCommTest = New System.Windows.Forms.MenuItem
        Me.mnuTestSaveData = New System.Windows.Forms.MenuItem
        Me.mnuTestLoadData = New System.Windows.Forms.MenuItem
        Me.stbMain = New System.Windows.Forms.StatusBar
        Me.stbpConnection = New System.Windows.Forms.StatusBarPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSerialNo = New System.Windows.Forms.TextBox
        Me.nudZeroOut = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.nudFullOut = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudFullGY = New System.Windows.Forms.NumericUpDown
        Me.nudZeroGY = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.msgCommError = New System.Windows.Forms.Label
        Me.msgCommComplete = New System.Windows.Forms.Label
        Me.msgConnect = New System.Windows.Forms.Label
        Me.msgDisconnect = New System.Windows.Forms.Label
        Me.msgLineNotFound = New System.Windows.Forms.Label
        Me.msgSlaveNotFound = New System.Windows.Forms.Label
        Me.lblAnalog2 = New System.Windows.Forms.Label
        Me.lblAnalog1 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblSpl2 = New System.Windows.Forms.Label
        Me.lblSpl1 = New System.Windows.Forms.Label
        Me.chkErrorChecksum = New System.Windows.Forms.CheckBox
        Me.chkErrorWire = New System.Windows.Forms.CheckBox
        Me.chkErrorMagnet = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblMoniU1 = New System.Windows.Forms.Label
        Me.lblMoni1 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblSmpRate = New System.Windows.Forms.Label
        Me.nudUaZero2 = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.nudUaFull2 = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.nudUaZero1 = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.nudUaFull1 = New System.Windows.Forms.NumericUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.chkUserAlarmPol = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkOutUART = New System.Windows.Forms.CheckBox
        Me.chkOutDigital = New System.Windows.Forms.CheckBox
        Me.chkOutAnalog = New System.Windows.Forms.CheckBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.nudStartMASK = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnSetFull = New System.Windows.Forms.Button
        Me.btnSetZero = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.gpbQuad = New System.Windows.Forms.GroupBox
        Me.chkInitAbsOut = New System.Windows.Forms.CheckBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbQuadFreq = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbDD_Func = New System.Windows.Forms.ComboBox
        Me.msgSamplingLimit = New System.Windows.Forms.Label
        Me.tmSync = New System.Windows.Forms.Timer(Me.components)
        Me.chkHasConnection = New System.Windows.Forms.CheckBox
        Me.nudUZeroOUT = New System.Windows.Forms.NumericUpDown
        Me.lblCalDZero = New System.Windows.Forms.Label
        Me.nudUFullOUT = New System.Windows.Forms.NumericUpDown
        Me.lblCalDFull = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.tbMonitor = New System.Windows.Forms.TabPage
        Me.chkErrorAC = New System.Windows.Forms.CheckBox
        Me.lblFirmware = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.chkErrorTDC = New System.Windows.Forms.CheckBox
        Me.lblLispversion = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.tbFactory = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.tbBasic = New System.Windows.Forms.TabPage
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.chkFTipMask = New System.Windows.Forms.CheckBox
        Me.IC_MCB = New System.Windows.Forms.CheckBox
        Me.chkZeroR5check = New System.Windows.Forms.CheckBox
        Me.chkZeroR2check = New System.Windows.Forms.CheckBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.chkZeroR1check = New System.Windows.Forms.CheckBox
        Me.chkVelretiaCheck = New System.Windows.Forms.CheckBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.chkEnableLinearity = New System.Windows.Forms.CheckBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.chkIgnoreAC = New System.Windows.Forms.CheckBox
        Me.chkFactoryAlarmPol = New System.Windows.Forms.CheckBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.chkNoiseCancel = New System.Windows.Forms.CheckBox
        Me.tbAnalog = New System.Windows.Forms.TabPage
        Me.tbDigital = New System.Windows.Forms.TabPage
        Me.chkErrorBit = New System.Windows.Forms.CheckBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.cmbExaParity = New System.Windows.Forms.ComboBox
        Me.chkMaxError = New System.Windows.Forms.CheckBox
        Me.txtLogicPolarity = New System.Windows.Forms.TextBox
        Me.txtDD_Coding = New System.Windows.Forms.TextBox
        Me.chkToggleAlarm = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.tbUser = New System.Windows.Forms.TabPage
        Me.UGYfile = New System.Windows.Forms.Button
        Me.gpbUCommon = New System.Windows.Forms.GroupBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.chkUTipMask = New System.Windows.Forms.CheckBox
        Me.chkUZeroR5check = New System.Windows.Forms.CheckBox
        Me.chkUZeroR2check = New System.Windows.Forms.CheckBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.chkUZeroR1check = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkUVelretiaCheck = New System.Windows.Forms.CheckBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.cmbUSampling = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.nudPreset = New System.Windows.Forms.NumericUpDown
        Me.Label62 = New System.Windows.Forms.Label
        Me.nudUFullGY = New System.Windows.Forms.NumericUpDown
        Me.Label61 = New System.Windows.Forms.Label
        Me.chkUEnableLinearity = New System.Windows.Forms.CheckBox
        Me.chkUIgnoreAC = New System.Windows.Forms.CheckBox
        Me.nudUZeroGY = New System.Windows.Forms.NumericUpDown
        Me.chkUNoiseCancel = New System.Windows.Forms.CheckBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.gpbUDigital = New System.Windows.Forms.GroupBox
        Me.chkUErrorBit = New System.Windows.Forms.CheckBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.chkUMaxError = New System.Windows.Forms.CheckBox
        Me.cmbUssibit = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.chkUInitAbsOut = New System.Windows.Forms.CheckBox
        Me.txtULogicPolarity = New System.Windows.Forms.TextBox
        Me.txtUDD_Coding = New System.Windows.Forms.TextBox
        Me.chkUToggleAlarm = New System.Windows.Forms.CheckBox
        Me.chkUZeroOnError = New System.Windows.Forms.CheckBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.cmbUResolution = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.cmbUQuadFreq = New System.Windows.Forms.ComboBox
        Me.chkUQuadEnable = New System.Windows.Forms.CheckBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmbUSync = New System.Windows.Forms.ComboBox
        Me.chkUSSI_Enable = New System.Windows.Forms.CheckBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.cmbUDD_Coding = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblULogicPolarity = New System.Windows.Forms.Label
        Me.cmbULogicPolarity = New System.Windows.Forms.ComboBox
        Me.cmbUExaParity = New System.Windows.Forms.ComboBox
        Me.gpbUAnalog = New System.Windows.Forms.GroupBox
        Me.nudUVel2 = New System.Windows.Forms.NumericUpDown
        Me.Label69 = New System.Windows.Forms.Label
        Me.nudUVel1 = New System.Windows.Forms.NumericUpDown
        Me.Label68 = New System.Windows.Forms.Label
        Me.btnCopyF2U = New System.Windows.Forms.Button
        Me.DataSet1 = New System.Data.DataSet
        Me.tblSampling = New System.Data.DataTable
        Me.ID = New System.Data.DataColumn
        Me.Sampling = New System.Data.DataColumn
        Me.nudZeroOffset1 = New System.Windows.Forms.NumericUpDown
        Me.nudFullOffset1 = New System.Windows.Forms.NumericUpDown
        Me.nudFullOffset2 = New System.Windows.Forms.NumericUpDown
        Me.nudZeroOffset2 = New System.Windows.Forms.NumericUpDown
        Me.gpbChannel1.SuspendLayout()
        CType(Me.nudVel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaGain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbChannel2.SuspendLayout()
        CType(Me.nudaGain2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudaZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSSI.SuspendLayout()
        CType(Me.stbpConnection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUaFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudStartMASK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbQuad.SuspendLayout()
        CType(Me.nudUZeroOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUFullOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.tbMonitor.SuspendLayout()
        Me.tbFactory.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.tbBasic.SuspendLayout()
        Me.tbAnalog.SuspendLayout()
        Me.tbDigital.SuspendLayout()
        Me.tbUser.SuspendLayout()
        Me.gpbUCommon.SuspendLayout()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbUDigital.SuspendLayout()
        Me.gpbUAnalog.SuspendLayout()
        CType(Me.nudUVel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUVel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblSampling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroOffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroOffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmbSamplingRate
        Me.cmbSamplingRate.ItemHeight = 12
        Me.cmbSamplingRate.Items.AddRange(New Object() {"3.75k Hz", "3k Hz", "2k Hz", "1k Hz", "500 Hz", "250 Hz", "125 Hz", "62 Hz", "31 Hz", "15 Hz", "8 Hz"})
        Me.cmbSamplingRate.Location = New System.Drawing.Point(112, 120)
        Me.cmbSamplingRate.Name = "cmbSamplingRate"
        Me.cmbSamplingRate.Size = New System.Drawing.Size(104, 20)
        Me.cmbSamplingRate.TabIndex = 4
        Me.cmbSamplingRate.Text = "1kHz"
        'Label2
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(24, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "サンプリング"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'gpbChannel1
        Me.gpbChannel1.Controls.Add(Me.Label10)
        Me.gpbChannel1.Controls.Add(Me.Label9)
        Me.gpbChannel1.Controls.Add(Me.Label8)
        Me.gpbChannel1.Controls.Add(Me.nudVel1)
        Me.gpbChannel1.Controls.Add(Me.nudaGain1)
        Me.gpbChannel1.Controls.Add(Me.Label11)
        Me.gpbChannel1.Controls.Add(Me.nudaZero1)
        Me.gpbChannel1.Location = New System.Drawing.Point(32, 40)
        Me.gpbChannel1.Name = "gpbChannel1"
        Me.gpbChannel1.Size = New System.Drawing.Size(395, 120)
        Me.gpbChannel1.TabIndex = 0
        Me.gpbChannel1.TabStop = False
        Me.gpbChannel1.Text = "チャンネル1"
        'Label10
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(192, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 32)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "= FS[mm] / Velocity [mm/sec] * 10000"
        'Label9
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(16, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 24)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "アナログフル"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label8
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 24)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "アナログゼロ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudVel1
        Me.nudVel1.Enabled = False
        Me.nudVel1.Location = New System.Drawing.Point(104, 72)
        Me.nudVel1.Maximum = New Decimal(New Integer() {50000000, 0, 0, 0})
        Me.nudVel1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudVel1.Name = "nudVel1"
        Me.nudVel1.Size = New System.Drawing.Size(72, 19)
        Me.nudVel1.TabIndex = 14
        Me.nudVel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudVel1.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        'nudaGain1
        Me.nudaGain1.Location = New System.Drawing.Point(104, 48)
        Me.nudaGain1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaGain1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaGain1.Name = "nudaGain1"
        Me.nudaGain1.Size = New System.Drawing.Size(72, 19)
        Me.nudaGain1.TabIndex = 13
        Me.nudaGain1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudaGain1.Value = New Decimal(New Integer() {60000, 0, 0, 0})
        'Label11
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(16, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 23)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "速度係数"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudaZero1
        Me.nudaZero1.Location = New System.Drawing.Point(104, 24)
        Me.nudaZero1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaZero1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaZero1.Name = "nudaZero1"
        Me.nudaZero1.Size = New System.Drawing.Size(72, 19)
        Me.nudaZero1.TabIndex = 12
        Me.nudaZero1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudaZero1.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        'cmbAnalogAVG1
        Me.cmbAnalogAVG1.ItemHeight = 12
        Me.cmbAnalogAVG1.Items.AddRange(New Object() {"なし", "2", "4", "8", "16"})
        Me.cmbAnalogAVG1.Location = New System.Drawing.Point(312, 72)
        Me.cmbAnalogAVG1.Name = "cmbAnalogAVG1"
        Me.cmbAnalogAVG1.Size = New System.Drawing.Size(72, 20)
        Me.cmbAnalogAVG1.TabIndex = 29
        Me.cmbAnalogAVG1.Text = "なし"
        'Label15
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(392, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "回"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'Label12
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(312, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 24)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "移動平均(フィルタ)"
        'gpbChannel2
        Me.gpbChannel2.Controls.Add(Me.Label18)
        Me.gpbChannel2.Controls.Add(Me.Label6)
        Me.gpbChannel2.Controls.Add(Me.Label7)
        Me.gpbChannel2.Controls.Add(Me.nudaGain2)
        Me.gpbChannel2.Controls.Add(Me.nudaZero2)
        Me.gpbChannel2.Controls.Add(Me.nudVel2)
        Me.gpbChannel2.Controls.Add(Me.Label17)
        Me.gpbChannel2.Location = New System.Drawing.Point(32, 168)
        Me.gpbChannel2.Name = "gpbChannel2"
        Me.gpbChannel2.Size = New System.Drawing.Size(395, 112)
        Me.gpbChannel2.TabIndex = 1
        Me.gpbChannel2.TabStop = False
        Me.gpbChannel2.Text = "チャンネル2"
        'Label18
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(192, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 32)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "= FS[mm] / Velocity [mm/sec] * 10000"
        'Label6
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 24)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "アナログフル"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label7
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "アナログゼロ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudaGain2
        Me.nudaGain2.Location = New System.Drawing.Point(104, 48)
        Me.nudaGain2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaGain2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaGain2.Name = "nudaGain2"
        Me.nudaGain2.Size = New System.Drawing.Size(72, 19)
        Me.nudaGain2.TabIndex = 18
        Me.nudaGain2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudaGain2.Value = New Decimal(New Integer() {30000, 0, 0, 0})
        'nudaZero2
        Me.nudaZero2.Location = New System.Drawing.Point(104, 24)
        Me.nudaZero2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudaZero2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudaZero2.Name = "nudaZero2"
        Me.nudaZero2.Size = New System.Drawing.Size(72, 19)
        Me.nudaZero2.TabIndex = 17
        Me.nudaZero2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudaZero2.Value = New Decimal(New Integer() {30000, 0, 0, 0})
        'nudVel2
        Me.nudVel2.Enabled = False
        Me.nudVel2.Location = New System.Drawing.Point(104, 72)
        Me.nudVel2.Maximum = New Decimal(New Integer() {50000000, 0, 0, 0})
        Me.nudVel2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudVel2.Name = "nudVel2"
        Me.nudVel2.Size = New System.Drawing.Size(72, 19)
        Me.nudVel2.TabIndex = 19
        Me.nudVel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudVel2.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        'Label17
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(16, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 23)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "速度係数"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label20
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(392, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 16)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "回"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'cmbAnalogAVG2
        Me.cmbAnalogAVG2.ItemHeight = 12
        Me.cmbAnalogAVG2.Items.AddRange(New Object() {"なし", "2", "4", "8", "16"})
        Me.cmbAnalogAVG2.Location = New System.Drawing.Point(312, 96)
        Me.cmbAnalogAVG2.Name = "cmbAnalogAVG2"
        Me.cmbAnalogAVG2.Size = New System.Drawing.Size(72, 20)
        Me.cmbAnalogAVG2.TabIndex = 41
        Me.cmbAnalogAVG2.Text = "なし"
        'chkSSI
        Me.chkSSI.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSSI.Location = New System.Drawing.Point(218, 183)
        Me.chkSSI.Name = "chkSSI"
        Me.chkSSI.Size = New System.Drawing.Size(160, 24)
        Me.chkSSI.TabIndex = 26
        Me.chkSSI.Text = "SSI出力追加"
        'chkQuadEncoder
        Me.chkQuadEncoder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkQuadEncoder.Location = New System.Drawing.Point(218, 34)
        Me.chkQuadEncoder.Name = "chkQuadEncoder"
        Me.chkQuadEncoder.Size = New System.Drawing.Size(176, 24)
        Me.chkQuadEncoder.TabIndex = 25
        Me.chkQuadEncoder.Text = "インクリメンタル出力追加"
        'cmbLogicPolarity
        Me.cmbLogicPolarity.ItemHeight = 12
        Me.cmbLogicPolarity.Items.AddRange(New Object() {"負論理(標準)", "正論理"})
        Me.cmbLogicPolarity.Location = New System.Drawing.Point(104, 180)
        Me.cmbLogicPolarity.Name = "cmbLogicPolarity"
        Me.cmbLogicPolarity.Size = New System.Drawing.Size(94, 20)
        Me.cmbLogicPolarity.TabIndex = 21
        Me.cmbLogicPolarity.Text = "Negative"
        'lblLogicPolarity
        Me.lblLogicPolarity.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLogicPolarity.Location = New System.Drawing.Point(32, 183)
        Me.lblLogicPolarity.Name = "lblLogicPolarity"
        Me.lblLogicPolarity.Size = New System.Drawing.Size(72, 30)
        Me.lblLogicPolarity.TabIndex = 5
        Me.lblLogicPolarity.Text = "PIO極性"
        'cmbDD_Coding
        Me.cmbDD_Coding.ItemHeight = 12
        Me.cmbDD_Coding.Items.AddRange(New Object() {"バイナリ(B)", "グレイ(G)"})
        Me.cmbDD_Coding.Location = New System.Drawing.Point(104, 154)
        Me.cmbDD_Coding.Name = "cmbDD_Coding"
        Me.cmbDD_Coding.Size = New System.Drawing.Size(94, 20)
        Me.cmbDD_Coding.TabIndex = 20
        Me.cmbDD_Coding.Text = "Binary"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(34, 162)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "出力コード"
        'gpbSSI
        Me.gpbSSI.Controls.Add(Me.cmbssibit)
        Me.gpbSSI.Controls.Add(Me.Label38)
        Me.gpbSSI.Controls.Add(Me.cmbSync)
        Me.gpbSSI.Controls.Add(Me.Label14)
        Me.gpbSSI.Enabled = False
        Me.gpbSSI.Location = New System.Drawing.Point(218, 216)
        Me.gpbSSI.Name = "gpbSSI"
        Me.gpbSSI.Size = New System.Drawing.Size(225, 82)
        Me.gpbSSI.TabIndex = 23
        Me.gpbSSI.TabStop = False
        Me.gpbSSI.Text = "SSIオプション"
        'cmbssibit
        Me.cmbssibit.FormattingEnabled = True
        Me.cmbssibit.Items.AddRange(New Object() {"24ビット(標準)(4)", "25ビット(5)", "26ビット(6)", "27ビット(7)"})
        Me.cmbssibit.Location = New System.Drawing.Point(95, 51)
        Me.cmbssibit.Name = "cmbssibit"
        Me.cmbssibit.Size = New System.Drawing.Size(124, 20)
        Me.cmbssibit.TabIndex = 23
        Me.cmbssibit.Text = "24ビット(標準)(4)"
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(25, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 12)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "ビット選択"
        'cmbSync
        Me.cmbSync.ItemHeight = 12
        Me.cmbSync.Items.AddRange(New Object() {"非同期(標準)(5A)", "同期(5S)"})
        Me.cmbSync.Location = New System.Drawing.Point(95, 24)
        Me.cmbSync.Name = "cmbSync"
        Me.cmbSync.Size = New System.Drawing.Size(124, 20)
        Me.cmbSync.TabIndex = 21
        Me.cmbSync.Text = "非同期(標準)(5A)"
        'Label14
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(25, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 23)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "計測"
        'chkZeroOnError
        Me.chkZeroOnError.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkZeroOnError.Location = New System.Drawing.Point(43, 252)
        Me.chkZeroOnError.Name = "chkZeroOnError"
        Me.chkZeroOnError.Size = New System.Drawing.Size(154, 24)
        Me.chkZeroOnError.TabIndex = 53
        Me.chkZeroOnError.Text = "エラー時ゼロ出力有効"
        'Label36
        Me.Label36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label36.Location = New System.Drawing.Point(34, 132)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(64, 16)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "分解能"
        'Label37
        Me.Label37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label37.Location = New System.Drawing.Point(187, 129)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(25, 18)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "mm"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'cmbResolution
        Me.cmbResolution.ItemHeight = 12
        Me.cmbResolution.Items.AddRange(New Object() {"0.1(D2)", "0.05(D3)", "0.0125", "0.01(D4)", "0.00625", "0.005(D5)", "0.002(D7)", "0.001(D8)"})
        Me.cmbResolution.Location = New System.Drawing.Point(104, 128)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(80, 20)
        Me.cmbResolution.TabIndex = 22
        Me.cmbResolution.Text = "0.001(D8)"
        'Label16
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(24, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "出力機能1"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cmbFunction1
        Me.cmbFunction1.ItemHeight = 12
        Me.cmbFunction1.Items.AddRange(New Object() {"マグネット1位置", "マグネット1速度", "マグネット1速さ(絶対値)", "マグネット2位置", "マグネット2速度", "マグネット2速さ(絶対値)", "相対位置", "相対速度", "相対速さ(絶対値)", "2マグ位置計測"})
        Me.cmbFunction1.Location = New System.Drawing.Point(112, 72)
        Me.cmbFunction1.Name = "cmbFunction1"
        Me.cmbFunction1.Size = New System.Drawing.Size(184, 20)
        Me.cmbFunction1.TabIndex = 6
        Me.cmbFunction1.Text = "マグネット1位置"
        'Label23
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(24, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 16)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "出力機能2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cmbFunction2
        Me.cmbFunction2.ItemHeight = 12
        Me.cmbFunction2.Items.AddRange(New Object() {"マグネット1位置", "マグネット1速度", "マグネット1速さ(絶対値)", "マグネット2位置", "マグネット2速度", "マグネット2速さ(絶対値)", "相対位置", "相対速度", "相対速さ(絶対値)", "2マグ位置計測"})
        Me.cmbFunction2.Location = New System.Drawing.Point(112, 96)
        Me.cmbFunction2.Name = "cmbFunction2"
        Me.cmbFunction2.Size = New System.Drawing.Size(184, 20)
        Me.cmbFunction2.TabIndex = 8
        Me.cmbFunction2.Text = "マグネット1位置"
        'cmbMagnet
        Me.cmbMagnet.ItemHeight = 12
        Me.cmbMagnet.Items.AddRange(New Object() {"1 マグネット", "2 マグネット"})
        Me.cmbMagnet.Location = New System.Drawing.Point(112, 48)
        Me.cmbMagnet.Name = "cmbMagnet"
        Me.cmbMagnet.Size = New System.Drawing.Size(100, 20)
        Me.cmbMagnet.TabIndex = 5
        Me.cmbMagnet.Text = "1 マグネット"
        'Label25
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(24, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 16)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "マグネット数"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'MainMenu1
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.mnuComm, Me.mnuSetting, Me.mnuTest})
        'MenuItem1
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileLoad, Me.mnuFileSave, Me.mnuReport, Me.LinRead, Me.LinWrite, Me.mnuFileQuit})
        Me.MenuItem1.Text = "ファイル(&F)"
        'mnuFileLoad
        Me.mnuFileLoad.Index = 0
        Me.mnuFileLoad.Text = "開く"
        'mnuFileSave
        Me.mnuFileSave.Index = 1
        Me.mnuFileSave.Text = "保存"
        'mnuReport
        Me.mnuReport.Index = 2
        Me.mnuReport.Text = "レポート発行"
        'LinRead
        Me.LinRead.Index = 3
        Me.LinRead.Text = "線形データ読出し"
        'LinWrite
        Me.LinWrite.Index = 4
        Me.LinWrite.Text = "線形データ書込み"
        'mnuFileQuit
        Me.mnuFileQuit.Index = 5
        Me.mnuFileQuit.Text = "終了"
        'mnuComm
        Me.mnuComm.Index = 1
        Me.mnuComm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCommAllDownload, Me.mnuCommAllUpdate, Me.mnuCommReset})
        Me.mnuComm.Text = "通信(&C)"
        'mnuCommAllDownload
        Me.mnuCommAllDownload.Index = 0
        Me.mnuCommAllDownload.Text = "読み出し"
        'mnuCommAllUpdate
        Me.mnuCommAllUpdate.Index = 1
        Me.mnuCommAllUpdate.Text = "更新"
        'mnuCommReset
        Me.mnuCommReset.Index = 2
        Me.mnuCommReset.Text = "リセット"
        'mnuSetting
        Me.mnuSetting.Index = 2
        Me.mnuSetting.Text = "オプション"
        'mnuTest
        Me.mnuTest.Index = 3
        Me.mnuTest.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTestCommTest, Me.mnuTestSaveData, Me.mnuTestLoadData})
        Me.mnuTest.Text = "Test"
        'mnuTestCommTest
        Me.mnuTestCommTest.Index = 0
        Me.mnuTestCommTest.Text = "CommTest"
        'mnuTestSaveData
        Me.mnuTestSaveData.Index = 1
        Me.mnuTestSaveData.Text = "SaveData"
        'mnuTestLoadData
        Me.mnuTestLoadData.Index = 2
        Me.mnuTestLoadData.Text = "LoadData"
        'stbMain
        Me.stbMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.stbMain.Location = New System.Drawing.Point(0, 601)
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stbpConnection})
        Me.stbMain.ShowPanels = True
        Me.stbMain.Size = New System.Drawing.Size(533, 24)
        Me.stbMain.TabIndex = 16
        'stbpConnection
        Me.stbpConnection.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbpConnection.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.stbpConnection.Name = "stbpConnection"
        Me.stbpConnection.Text = "Disconnect"
        Me.stbpConnection.Width = 72
        'Label3
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(24, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "シリアル番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtSerialNo
        Me.txtSerialNo.Location = New System.Drawing.Point(112, 24)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(100, 19)
        Me.txtSerialNo.TabIndex = 0
        Me.txtSerialNo.Text = "0"
        'nudZeroOut
        Me.nudZeroOut.Location = New System.Drawing.Point(104, 64)
        Me.nudZeroOut.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudZeroOut.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudZeroOut.Name = "nudZeroOut"
        Me.nudZeroOut.Size = New System.Drawing.Size(80, 19)
        Me.nudZeroOut.TabIndex = 2
        Me.nudZeroOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudZeroOut.ThousandsSeparator = True
        'Label26
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(32, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 23)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "ゼロ時出力"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudFullOut
        Me.nudFullOut.Location = New System.Drawing.Point(104, 96)
        Me.nudFullOut.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudFullOut.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudFullOut.Name = "nudFullOut"
        Me.nudFullOut.Size = New System.Drawing.Size(80, 19)
        Me.nudFullOut.TabIndex = 3
        Me.nudFullOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFullOut.ThousandsSeparator = True
        Me.nudFullOut.Value = New Decimal(New Integer() {300000, 0, 0, 0})
        'Label29
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(32, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 23)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "フル時出力"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'OpenFileDialog1
        Me.OpenFileDialog1.DefaultExt = "gy"
        Me.OpenFileDialog1.Filter = "GY設定ファイル(*.gy) | *.gy||"
        'SaveFileDialog1
        Me.SaveFileDialog1.DefaultExt = "gy"
        Me.SaveFileDialog1.Filter = "GY設定ファイル(*.gy) | *.gy||"
        'Label1
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(22, 171)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "フル点"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudFullGY
        Me.nudFullGY.Location = New System.Drawing.Point(112, 174)
        Me.nudFullGY.Maximum = New Decimal(New Integer() {-2147483648, 0, 0, 0})
        Me.nudFullGY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFullGY.Name = "nudFullGY"
        Me.nudFullGY.Size = New System.Drawing.Size(102, 19)
        Me.nudFullGY.TabIndex = 29
        Me.nudFullGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFullGY.ThousandsSeparator = True
        Me.nudFullGY.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        'nudZeroGY
        Me.nudZeroGY.Location = New System.Drawing.Point(112, 150)
        Me.nudZeroGY.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudZeroGY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudZeroGY.Name = "nudZeroGY"
        Me.nudZeroGY.Size = New System.Drawing.Size(102, 19)
        Me.nudZeroGY.TabIndex = 28
        Me.nudZeroGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudZeroGY.ThousandsSeparator = True
        Me.nudZeroGY.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        'Label4
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(22, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "ゼロ点"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'msgCommError
        Me.msgCommError.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgCommError.Location = New System.Drawing.Point(632, 208)
        Me.msgCommError.Name = "msgCommError"
        Me.msgCommError.Size = New System.Drawing.Size(100, 23)
        Me.msgCommError.TabIndex = 52
        Me.msgCommError.Text = "Communication Error. Please retry."
        Me.msgCommError.Visible = False
        'msgCommComplete
        Me.msgCommComplete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgCommComplete.Location = New System.Drawing.Point(632, 160)
        Me.msgCommComplete.Name = "msgCommComplete"
        Me.msgCommComplete.Size = New System.Drawing.Size(100, 23)
        Me.msgCommComplete.TabIndex = 51
        Me.msgCommComplete.Text = "Complete"
        Me.msgCommComplete.Visible = False
        'msgConnect
        Me.msgConnect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgConnect.Location = New System.Drawing.Point(632, 144)
        Me.msgConnect.Name = "msgConnect"
        Me.msgConnect.Size = New System.Drawing.Size(100, 23)
        Me.msgConnect.TabIndex = 50
        Me.msgConnect.Text = "Connect"
        Me.msgConnect.Visible = False
        'msgDisconnect
        Me.msgDisconnect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgDisconnect.Location = New System.Drawing.Point(632, 128)
        Me.msgDisconnect.Name = "msgDisconnect"
        Me.msgDisconnect.Size = New System.Drawing.Size(100, 23)
        Me.msgDisconnect.TabIndex = 49
        Me.msgDisconnect.Text = "Disconnect"
        Me.msgDisconnect.Visible = False
        'msgLineNotFound
        Me.msgLineNotFound.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgLineNotFound.Location = New System.Drawing.Point(632, 184)
        Me.msgLineNotFound.Name = "msgLineNotFound"
        Me.msgLineNotFound.Size = New System.Drawing.Size(100, 23)
        Me.msgLineNotFound.TabIndex = 48
        Me.msgLineNotFound.Text = "Line not found."
        Me.msgLineNotFound.Visible = False
        'msgSlaveNotFound
        Me.msgSlaveNotFound.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgSlaveNotFound.Location = New System.Drawing.Point(632, 96)
        Me.msgSlaveNotFound.Name = "msgSlaveNotFound"
        Me.msgSlaveNotFound.Size = New System.Drawing.Size(100, 23)
        Me.msgSlaveNotFound.TabIndex = 47
        Me.msgSlaveNotFound.Text = "Slave not found."
        Me.msgSlaveNotFound.Visible = False
        'lblAnalog2
        Me.lblAnalog2.BackColor = System.Drawing.Color.Black
        Me.lblAnalog2.Enabled = False
        Me.lblAnalog2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblAnalog2.ForeColor = System.Drawing.Color.Lime
        Me.lblAnalog2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAnalog2.Location = New System.Drawing.Point(125, 114)
        Me.lblAnalog2.Name = "lblAnalog2"
        Me.lblAnalog2.Size = New System.Drawing.Size(104, 32)
        Me.lblAnalog2.TabIndex = 46
        Me.lblAnalog2.Text = "0"
        Me.lblAnalog2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblAnalog1
        Me.lblAnalog1.BackColor = System.Drawing.Color.Black
        Me.lblAnalog1.Enabled = False
        Me.lblAnalog1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblAnalog1.ForeColor = System.Drawing.Color.Lime
        Me.lblAnalog1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAnalog1.Location = New System.Drawing.Point(125, 74)
        Me.lblAnalog1.Name = "lblAnalog1"
        Me.lblAnalog1.Size = New System.Drawing.Size(104, 32)
        Me.lblAnalog1.TabIndex = 45
        Me.lblAnalog1.Text = "0"
        Me.lblAnalog1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label33
        Me.Label33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label33.Location = New System.Drawing.Point(37, 218)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(104, 16)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "マグネット1データ"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label32
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(229, 242)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "×2^(-17)[us]"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Visible = False
        'Label24
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(229, 218)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = "×2^(-17)[us]"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Visible = False
        'lblSpl2
        Me.lblSpl2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSpl2.Location = New System.Drawing.Point(149, 242)
        Me.lblSpl2.Name = "lblSpl2"
        Me.lblSpl2.Size = New System.Drawing.Size(80, 16)
        Me.lblSpl2.TabIndex = 32
        Me.lblSpl2.Text = "0"
        Me.lblSpl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblSpl1
        Me.lblSpl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSpl1.Location = New System.Drawing.Point(149, 218)
        Me.lblSpl1.Name = "lblSpl1"
        Me.lblSpl1.Size = New System.Drawing.Size(80, 16)
        Me.lblSpl1.TabIndex = 31
        Me.lblSpl1.Text = "0"
        Me.lblSpl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkErrorChecksum
        Me.chkErrorChecksum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkErrorChecksum.Location = New System.Drawing.Point(301, 52)
        Me.chkErrorChecksum.Name = "chkErrorChecksum"
        Me.chkErrorChecksum.Size = New System.Drawing.Size(135, 24)
        Me.chkErrorChecksum.TabIndex = 30
        Me.chkErrorChecksum.Text = "保存チェックサムエラー"
        'chkErrorWire
        Me.chkErrorWire.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkErrorWire.Location = New System.Drawing.Point(301, 82)
        Me.chkErrorWire.Name = "chkErrorWire"
        Me.chkErrorWire.Size = New System.Drawing.Size(144, 16)
        Me.chkErrorWire.TabIndex = 29
        Me.chkErrorWire.Text = "断線/誤配線"
        'chkErrorMagnet
        Me.chkErrorMagnet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkErrorMagnet.Location = New System.Drawing.Point(301, 98)
        Me.chkErrorMagnet.Name = "chkErrorMagnet"
        Me.chkErrorMagnet.Size = New System.Drawing.Size(144, 24)
        Me.chkErrorMagnet.TabIndex = 28
        Me.chkErrorMagnet.Text = "マグネット検出異常"
        'Label27
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(37, 170)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 16)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "ディジタル出力"
        'lblMoniU1
        Me.lblMoniU1.BackColor = System.Drawing.Color.Black
        Me.lblMoniU1.Enabled = False
        Me.lblMoniU1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblMoniU1.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniU1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMoniU1.Location = New System.Drawing.Point(229, 162)
        Me.lblMoniU1.Name = "lblMoniU1"
        Me.lblMoniU1.Size = New System.Drawing.Size(40, 32)
        Me.lblMoniU1.TabIndex = 24
        Me.lblMoniU1.Text = "mm"
        Me.lblMoniU1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblMoni1
        Me.lblMoni1.BackColor = System.Drawing.Color.Black
        Me.lblMoni1.Enabled = False
        Me.lblMoni1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.lblMoni1.ForeColor = System.Drawing.Color.Lime
        Me.lblMoni1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMoni1.Location = New System.Drawing.Point(125, 162)
        Me.lblMoni1.Name = "lblMoni1"
        Me.lblMoni1.Size = New System.Drawing.Size(104, 32)
        Me.lblMoni1.TabIndex = 22
        Me.lblMoni1.Text = "0.000"
        Me.lblMoni1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label35
        Me.Label35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label35.Location = New System.Drawing.Point(37, 122)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 16)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "アナログ 2ch"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label34
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(37, 82)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 16)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "アナログ 1ch"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label28
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(37, 242)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 16)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "マグネット2データ"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblSmpRate
        Me.lblSmpRate.ForeColor = System.Drawing.Color.Red
        Me.lblSmpRate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSmpRate.Location = New System.Drawing.Point(37, 282)
        Me.lblSmpRate.Name = "lblSmpRate"
        Me.lblSmpRate.Size = New System.Drawing.Size(304, 16)
        Me.lblSmpRate.TabIndex = 44
        Me.lblSmpRate.Text = "通信中はサンプリングが約7Hzになります。"
        'nudUaZero2
        Me.nudUaZero2.Location = New System.Drawing.Point(309, 18)
        Me.nudUaZero2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUaZero2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUaZero2.Name = "nudUaZero2"
        Me.nudUaZero2.Size = New System.Drawing.Size(72, 19)
        Me.nudUaZero2.TabIndex = 53
        Me.nudUaZero2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUaZero2.ThousandsSeparator = True
        Me.nudUaZero2.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        'Label43
        Me.Label43.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label43.Location = New System.Drawing.Point(226, 18)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 19)
        Me.Label43.TabIndex = 55
        Me.Label43.Text = "アナログゼロ2"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudUaFull2
        Me.nudUaFull2.Location = New System.Drawing.Point(309, 42)
        Me.nudUaFull2.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUaFull2.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUaFull2.Name = "nudUaFull2"
        Me.nudUaFull2.Size = New System.Drawing.Size(72, 19)
        Me.nudUaFull2.TabIndex = 54
        Me.nudUaFull2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUaFull2.ThousandsSeparator = True
        Me.nudUaFull2.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        'Label44
        Me.Label44.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label44.Location = New System.Drawing.Point(226, 42)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 19)
        Me.Label44.TabIndex = 56
        Me.Label44.Text = "アナログフル2"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudUaZero1
        Me.nudUaZero1.Location = New System.Drawing.Point(95, 18)
        Me.nudUaZero1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUaZero1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUaZero1.Name = "nudUaZero1"
        Me.nudUaZero1.Size = New System.Drawing.Size(76, 19)
        Me.nudUaZero1.TabIndex = 49
        Me.nudUaZero1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUaZero1.ThousandsSeparator = True
        Me.nudUaZero1.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        'Label42
        Me.Label42.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label42.Location = New System.Drawing.Point(7, 18)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(72, 16)
        Me.Label42.TabIndex = 51
        Me.Label42.Text = "アナログゼロ1"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudUaFull1
        Me.nudUaFull1.Location = New System.Drawing.Point(95, 42)
        Me.nudUaFull1.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUaFull1.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUaFull1.Name = "nudUaFull1"
        Me.nudUaFull1.Size = New System.Drawing.Size(76, 19)
        Me.nudUaFull1.TabIndex = 50
        Me.nudUaFull1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUaFull1.ThousandsSeparator = True
        Me.nudUaFull1.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        'Label41
        Me.Label41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label41.Location = New System.Drawing.Point(7, 42)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 19)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "アナログフル1"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'chkUserAlarmPol
        Me.chkUserAlarmPol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUserAlarmPol.Location = New System.Drawing.Point(248, 90)
        Me.chkUserAlarmPol.Name = "chkUserAlarmPol"
        Me.chkUserAlarmPol.Size = New System.Drawing.Size(53, 24)
        Me.chkUserAlarmPol.TabIndex = 48
        Me.chkUserAlarmPol.Text = "反転"
        'Label30
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(169, 91)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 23)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "アラーム極性"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.chkOutUART)
        Me.GroupBox1.Controls.Add(Me.chkOutDigital)
        Me.GroupBox1.Controls.Add(Me.chkOutAnalog)
        Me.GroupBox1.Location = New System.Drawing.Point(102, 358)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 48)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        'chkOutUART
        Me.chkOutUART.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOutUART.Location = New System.Drawing.Point(152, 16)
        Me.chkOutUART.Name = "chkOutUART"
        Me.chkOutUART.Size = New System.Drawing.Size(56, 24)
        Me.chkOutUART.TabIndex = 3
        Me.chkOutUART.Text = "UART"
        'chkOutDigital
        Me.chkOutDigital.AutoSize = True
        Me.chkOutDigital.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOutDigital.Location = New System.Drawing.Point(78, 20)
        Me.chkOutDigital.Name = "chkOutDigital"
        Me.chkOutDigital.Size = New System.Drawing.Size(69, 16)
        Me.chkOutDigital.TabIndex = 1
        Me.chkOutDigital.Text = "ディジタル"
        'chkOutAnalog
        Me.chkOutAnalog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOutAnalog.Location = New System.Drawing.Point(8, 16)
        Me.chkOutAnalog.Name = "chkOutAnalog"
        Me.chkOutAnalog.Size = New System.Drawing.Size(64, 24)
        Me.chkOutAnalog.TabIndex = 0
        Me.chkOutAnalog.Text = "アナログ"
        'Label40
        Me.Label40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label40.Location = New System.Drawing.Point(22, 207)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(88, 23)
        Me.Label40.TabIndex = 45
        Me.Label40.Text = "マスク幅"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label39
        Me.Label39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label39.Location = New System.Drawing.Point(216, 209)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(24, 17)
        Me.Label39.TabIndex = 44
        Me.Label39.Text = "us"
        'nudStartMASK
        Me.nudStartMASK.Location = New System.Drawing.Point(110, 207)
        Me.nudStartMASK.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudStartMASK.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartMASK.Name = "nudStartMASK"
        Me.nudStartMASK.Size = New System.Drawing.Size(100, 19)
        Me.nudStartMASK.TabIndex = 43
        Me.nudStartMASK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudStartMASK.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label31
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(24, 373)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 23)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "出力"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnSetFull
        Me.btnSetFull.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetFull.Location = New System.Drawing.Point(224, 174)
        Me.btnSetFull.Name = "btnSetFull"
        Me.btnSetFull.Size = New System.Drawing.Size(144, 24)
        Me.btnSetFull.TabIndex = 40
        Me.btnSetFull.Text = "フル設定"
        'btnSetZero
        Me.btnSetZero.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetZero.Location = New System.Drawing.Point(224, 147)
        Me.btnSetZero.Name = "btnSetZero"
        Me.btnSetZero.Size = New System.Drawing.Size(144, 24)
        Me.btnSetZero.TabIndex = 39
        Me.btnSetZero.Text = "ゼロ設定"
        'Label22
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(190, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 20)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "um"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'gpbQuad
        Me.gpbQuad.Controls.Add(Me.chkInitAbsOut)
        Me.gpbQuad.Controls.Add(Me.Label46)
        Me.gpbQuad.Controls.Add(Me.cmbQuadFreq)
        Me.gpbQuad.Controls.Add(Me.Label5)
        Me.gpbQuad.Enabled = False
        Me.gpbQuad.Location = New System.Drawing.Point(218, 64)
        Me.gpbQuad.Name = "gpbQuad"
        Me.gpbQuad.Size = New System.Drawing.Size(225, 109)
        Me.gpbQuad.TabIndex = 32
        Me.gpbQuad.TabStop = False
        Me.gpbQuad.Text = "インクリメンタル出力オプション"
        'chkInitAbsOut
        Me.chkInitAbsOut.AutoSize = True
        Me.chkInitAbsOut.Location = New System.Drawing.Point(18, 31)
        Me.chkInitAbsOut.Name = "chkInitAbsOut"
        Me.chkInitAbsOut.Size = New System.Drawing.Size(147, 16)
        Me.chkInitAbsOut.TabIndex = 23
        Me.chkInitAbsOut.Text = "現在値出力なし(起動時)"
        Me.chkInitAbsOut.UseVisualStyleBackColor = True
        'Label46
        Me.Label46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label46.Location = New System.Drawing.Point(12, 83)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(207, 23)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "分解能によって自動的に設定されます。"
        'cmbQuadFreq
        Me.cmbQuadFreq.ItemHeight = 12
        Me.cmbQuadFreq.Items.AddRange(New Object() {"8kHz", "15kHz(7)", "31kHz(6)", "62kHz(5)", "125kHz(4)", "250kHz(3)", "500kHz(2)", "1MHz(1)"})
        Me.cmbQuadFreq.Location = New System.Drawing.Point(132, 57)
        Me.cmbQuadFreq.Name = "cmbQuadFreq"
        Me.cmbQuadFreq.Size = New System.Drawing.Size(87, 20)
        Me.cmbQuadFreq.TabIndex = 21
        Me.cmbQuadFreq.Text = "250kHz(3)"
        'Label5
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(16, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "インクリパルス周波数"
        'Label19
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(32, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 20)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "データソース"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cmbDD_Func
        Me.cmbDD_Func.ItemHeight = 12
        Me.cmbDD_Func.Items.AddRange(New Object() {"チャンネル1", "チャンネル2"})
        Me.cmbDD_Func.Location = New System.Drawing.Point(104, 32)
        Me.cmbDD_Func.Name = "cmbDD_Func"
        Me.cmbDD_Func.Size = New System.Drawing.Size(80, 20)
        Me.cmbDD_Func.TabIndex = 30
        Me.cmbDD_Func.Text = "チャンネル1"
        'msgSamplingLimit
        Me.msgSamplingLimit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msgSamplingLimit.Location = New System.Drawing.Point(632, 32)
        Me.msgSamplingLimit.Name = "msgSamplingLimit"
        Me.msgSamplingLimit.Size = New System.Drawing.Size(160, 48)
        Me.msgSamplingLimit.TabIndex = 47
        Me.msgSamplingLimit.Text = "The sampling period should be 125Hz or less to put the moving average on the analo" & _
            "g output. "
        Me.msgSamplingLimit.Visible = False
        'tmSync
        Me.tmSync.Interval = 1000
        'chkHasConnection
        Me.chkHasConnection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkHasConnection.Location = New System.Drawing.Point(104, 456)
        Me.chkHasConnection.Name = "chkHasConnection"
        Me.chkHasConnection.Size = New System.Drawing.Size(112, 24)
        Me.chkHasConnection.TabIndex = 45
        Me.chkHasConnection.Text = "HasConnection"
        Me.chkHasConnection.Visible = False
        'nudUZeroOUT
        Me.nudUZeroOUT.Location = New System.Drawing.Point(95, 22)
        Me.nudUZeroOUT.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUZeroOUT.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUZeroOUT.Name = "nudUZeroOUT"
        Me.nudUZeroOUT.Size = New System.Drawing.Size(76, 19)
        Me.nudUZeroOUT.TabIndex = 57
        Me.nudUZeroOUT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUZeroOUT.ThousandsSeparator = True
        Me.nudUZeroOUT.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        'lblCalDZero
        Me.lblCalDZero.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCalDZero.Location = New System.Drawing.Point(7, 22)
        Me.lblCalDZero.Name = "lblCalDZero"
        Me.lblCalDZero.Size = New System.Drawing.Size(72, 19)
        Me.lblCalDZero.TabIndex = 59
        Me.lblCalDZero.Text = "ゼロ時出力"
        Me.lblCalDZero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudUFullOUT
        Me.nudUFullOUT.Location = New System.Drawing.Point(95, 46)
        Me.nudUFullOUT.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUFullOUT.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudUFullOUT.Name = "nudUFullOUT"
        Me.nudUFullOUT.Size = New System.Drawing.Size(76, 19)
        Me.nudUFullOUT.TabIndex = 58
        Me.nudUFullOUT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUFullOUT.ThousandsSeparator = True
        Me.nudUFullOUT.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        'lblCalDFull
        Me.lblCalDFull.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCalDFull.Location = New System.Drawing.Point(7, 46)
        Me.lblCalDFull.Name = "lblCalDFull"
        Me.lblCalDFull.Size = New System.Drawing.Size(72, 19)
        Me.lblCalDFull.TabIndex = 60
        Me.lblCalDFull.Text = "フル時出力"
        Me.lblCalDFull.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabControl2
        Me.TabControl2.Controls.Add(Me.tbMonitor)
        Me.TabControl2.Controls.Add(Me.tbFactory)
        Me.TabControl2.Controls.Add(Me.tbUser)
        Me.TabControl2.ItemSize = New System.Drawing.Size(50, 17)
        Me.TabControl2.Location = New System.Drawing.Point(12, 12)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(506, 583)
        Me.TabControl2.TabIndex = 49
        'tbMonitor
        Me.tbMonitor.Controls.Add(Me.chkErrorAC)
        Me.tbMonitor.Controls.Add(Me.lblFirmware)
        Me.tbMonitor.Controls.Add(Me.Label60)
        Me.tbMonitor.Controls.Add(Me.chkErrorTDC)
        Me.tbMonitor.Controls.Add(Me.lblLispversion)
        Me.tbMonitor.Controls.Add(Me.Label45)
        Me.tbMonitor.Controls.Add(Me.chkErrorWire)
        Me.tbMonitor.Controls.Add(Me.chkErrorMagnet)
        Me.tbMonitor.Controls.Add(Me.Label27)
        Me.tbMonitor.Controls.Add(Me.lblMoniU1)
        Me.tbMonitor.Controls.Add(Me.Label35)
        Me.tbMonitor.Controls.Add(Me.Label34)
        Me.tbMonitor.Controls.Add(Me.Label28)
        Me.tbMonitor.Controls.Add(Me.lblAnalog2)
        Me.tbMonitor.Controls.Add(Me.lblAnalog1)
        Me.tbMonitor.Controls.Add(Me.Label33)
        Me.tbMonitor.Controls.Add(Me.Label32)
        Me.tbMonitor.Controls.Add(Me.Label24)
        Me.tbMonitor.Controls.Add(Me.lblSpl2)
        Me.tbMonitor.Controls.Add(Me.lblSpl1)
        Me.tbMonitor.Controls.Add(Me.chkErrorChecksum)
        Me.tbMonitor.Controls.Add(Me.lblMoni1)
        Me.tbMonitor.Controls.Add(Me.lblSmpRate)
        Me.tbMonitor.Location = New System.Drawing.Point(4, 21)
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.Size = New System.Drawing.Size(498, 558)
        Me.tbMonitor.TabIndex = 2
        Me.tbMonitor.Text = "モニタ"
        'chkErrorAC
        Me.chkErrorAC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkErrorAC.Location = New System.Drawing.Point(301, 139)
        Me.chkErrorAC.Name = "chkErrorAC"
        Me.chkErrorAC.Size = New System.Drawing.Size(144, 24)
        Me.chkErrorAC.TabIndex = 57
        Me.chkErrorAC.Text = "オートキャル異常"
        'lblFirmware
        Me.lblFirmware.Location = New System.Drawing.Point(301, 195)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(100, 23)
        Me.lblFirmware.TabIndex = 56
        'Label60
        Me.Label60.Location = New System.Drawing.Point(301, 209)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(100, 23)
        Me.Label60.TabIndex = 55
        'chkErrorTDC
        Me.chkErrorTDC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkErrorTDC.Location = New System.Drawing.Point(301, 119)
        Me.chkErrorTDC.Name = "chkErrorTDC"
        Me.chkErrorTDC.Size = New System.Drawing.Size(144, 24)
        Me.chkErrorTDC.TabIndex = 54
        Me.chkErrorTDC.Text = "TDC異常"
        'lblLispversion
        Me.lblLispversion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLispversion.Location = New System.Drawing.Point(301, 218)
        Me.lblLispversion.Name = "lblLispversion"
        Me.lblLispversion.Size = New System.Drawing.Size(117, 40)
        Me.lblLispversion.TabIndex = 53
        'Label45
        Me.Label45.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label45.Location = New System.Drawing.Point(299, 170)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(119, 12)
        Me.Label45.TabIndex = 52
        Me.Label45.Text = "ファームウェアバージョン"
        'tbFactory
        Me.tbFactory.Controls.Add(Me.TabControl3)
        Me.tbFactory.Location = New System.Drawing.Point(4, 21)
        Me.tbFactory.Name = "tbFactory"
        Me.tbFactory.Size = New System.Drawing.Size(498, 558)
        Me.tbFactory.TabIndex = 0
        Me.tbFactory.Text = "工場設定"
        'TabControl3
        Me.TabControl3.Controls.Add(Me.tbBasic)
        Me.TabControl3.Controls.Add(Me.tbAnalog)
        Me.TabControl3.Controls.Add(Me.tbDigital)
        Me.TabControl3.ItemSize = New System.Drawing.Size(42, 17)
        Me.TabControl3.Location = New System.Drawing.Point(24, 20)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(464, 482)
        Me.TabControl3.TabIndex = 0
        'tbBasic
        Me.tbBasic.Controls.Add(Me.Label82)
        Me.tbBasic.Controls.Add(Me.Label81)
        Me.tbBasic.Controls.Add(Me.chkFTipMask)
        Me.tbBasic.Controls.Add(Me.IC_MCB)
        Me.tbBasic.Controls.Add(Me.chkZeroR5check)
        Me.tbBasic.Controls.Add(Me.chkZeroR2check)
        Me.tbBasic.Controls.Add(Me.Label76)
        Me.tbBasic.Controls.Add(Me.Label75)
        Me.tbBasic.Controls.Add(Me.Label72)
        Me.tbBasic.Controls.Add(Me.chkZeroR1check)
        Me.tbBasic.Controls.Add(Me.chkVelretiaCheck)
        Me.tbBasic.Controls.Add(Me.Label70)
        Me.tbBasic.Controls.Add(Me.Label59)
        Me.tbBasic.Controls.Add(Me.chkEnableLinearity)
        Me.tbBasic.Controls.Add(Me.Label58)
        Me.tbBasic.Controls.Add(Me.chkIgnoreAC)
        Me.tbBasic.Controls.Add(Me.chkFactoryAlarmPol)
        Me.tbBasic.Controls.Add(Me.Label55)
        Me.tbBasic.Controls.Add(Me.Label53)
        Me.tbBasic.Controls.Add(Me.chkNoiseCancel)
        Me.tbBasic.Controls.Add(Me.txtSerialNo)
        Me.tbBasic.Controls.Add(Me.GroupBox1)
        Me.tbBasic.Controls.Add(Me.Label40)
        Me.tbBasic.Controls.Add(Me.Label39)
        Me.tbBasic.Controls.Add(Me.nudStartMASK)
        Me.tbBasic.Controls.Add(Me.Label31)
        Me.tbBasic.Controls.Add(Me.Label16)
        Me.tbBasic.Controls.Add(Me.btnSetZero)
        Me.tbBasic.Controls.Add(Me.Label23)
        Me.tbBasic.Controls.Add(Me.cmbFunction2)
        Me.tbBasic.Controls.Add(Me.cmbMagnet)
        Me.tbBasic.Controls.Add(Me.Label25)
        Me.tbBasic.Controls.Add(Me.cmbSamplingRate)
        Me.tbBasic.Controls.Add(Me.Label2)
        Me.tbBasic.Controls.Add(Me.cmbFunction1)
        Me.tbBasic.Controls.Add(Me.cmbAnalogAVG2)
        Me.tbBasic.Controls.Add(Me.btnSetFull)
        Me.tbBasic.Controls.Add(Me.cmbAnalogAVG1)
        Me.tbBasic.Controls.Add(Me.Label12)
        Me.tbBasic.Controls.Add(Me.Label1)
        Me.tbBasic.Controls.Add(Me.nudFullGY)
        Me.tbBasic.Controls.Add(Me.nudZeroGY)
        Me.tbBasic.Controls.Add(Me.Label4)
        Me.tbBasic.Controls.Add(Me.Label3)
        Me.tbBasic.Controls.Add(Me.Label15)
        Me.tbBasic.Controls.Add(Me.Label20)
        Me.tbBasic.Location = New System.Drawing.Point(4, 21)
        Me.tbBasic.Name = "tbBasic"
        Me.tbBasic.Size = New System.Drawing.Size(456, 457)
        Me.tbBasic.TabIndex = 0
        Me.tbBasic.Text = "基本設定"
        'Label82
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(24, 261)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(305, 12)
        Me.Label82.TabIndex = 97
        Me.Label82.Text = "(キャリブレーション値とセンサーフル値が違う場合チェックを入れる)"
        'Label81
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(24, 242)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(138, 12)
        Me.Label81.TabIndex = 96
        Me.Label81.Text = "先端反射波マスクキャンセル"
        'chkFTipMask
        Me.chkFTipMask.AutoSize = True
        Me.chkFTipMask.Location = New System.Drawing.Point(183, 242)
        Me.chkFTipMask.Name = "chkFTipMask"
        Me.chkFTipMask.Size = New System.Drawing.Size(48, 16)
        Me.chkFTipMask.TabIndex = 95
        Me.chkFTipMask.Text = "無効"
        Me.chkFTipMask.UseVisualStyleBackColor = True
        'IC_MCB
        Me.IC_MCB.AutoSize = True
        Me.IC_MCB.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.IC_MCB.Location = New System.Drawing.Point(20, 424)
        Me.IC_MCB.Name = "IC_MCB"
        Me.IC_MCB.Size = New System.Drawing.Size(76, 19)
        Me.IC_MCB.TabIndex = 58
        Me.IC_MCB.Text = "IC_MCB"
        Me.IC_MCB.UseVisualStyleBackColor = True
        'chkZeroR5check
        Me.chkZeroR5check.AutoSize = True
        Me.chkZeroR5check.Location = New System.Drawing.Point(384, 332)
        Me.chkZeroR5check.Name = "chkZeroR5check"
        Me.chkZeroR5check.Size = New System.Drawing.Size(48, 16)
        Me.chkZeroR5check.TabIndex = 94
        Me.chkZeroR5check.Text = "有効"
        Me.chkZeroR5check.UseVisualStyleBackColor = True
        'chkZeroR2check
        Me.chkZeroR2check.AutoSize = True
        Me.chkZeroR2check.Location = New System.Drawing.Point(384, 309)
        Me.chkZeroR2check.Name = "chkZeroR2check"
        Me.chkZeroR2check.Size = New System.Drawing.Size(48, 16)
        Me.chkZeroR2check.TabIndex = 93
        Me.chkZeroR2check.Text = "有効"
        Me.chkZeroR2check.UseVisualStyleBackColor = True
        'Label76
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(310, 310)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(70, 12)
        Me.Label76.TabIndex = 92
        Me.Label76.Text = "分解能0.2um"
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(310, 333)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(70, 12)
        Me.Label75.TabIndex = 91
        Me.Label75.Text = "分解能0.5um"
        'Label72
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(310, 289)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 12)
        Me.Label72.TabIndex = 89
        Me.Label72.Text = "分解能0.1um"
        'chkZeroR1check
        Me.chkZeroR1check.AutoSize = True
        Me.chkZeroR1check.Location = New System.Drawing.Point(384, 285)
        Me.chkZeroR1check.Name = "chkZeroR1check"
        Me.chkZeroR1check.Size = New System.Drawing.Size(48, 16)
        Me.chkZeroR1check.TabIndex = 90
        Me.chkZeroR1check.Text = "有効"
        Me.chkZeroR1check.UseVisualStyleBackColor = True
        'chkVelretiaCheck
        Me.chkVelretiaCheck.AutoSize = True
        Me.chkVelretiaCheck.Location = New System.Drawing.Point(110, 332)
        Me.chkVelretiaCheck.Name = "chkVelretiaCheck"
        Me.chkVelretiaCheck.Size = New System.Drawing.Size(48, 16)
        Me.chkVelretiaCheck.TabIndex = 59
        Me.chkVelretiaCheck.Text = "有効"
        Me.chkVelretiaCheck.UseVisualStyleBackColor = True
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(24, 333)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(60, 12)
        Me.Label70.TabIndex = 58
        Me.Label70.Text = "青葉チェック"
        'Label59
        Me.Label59.Location = New System.Drawing.Point(24, 310)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(78, 19)
        Me.Label59.TabIndex = 57
        Me.Label59.Text = "オートキャル"
        'chkEnableLinearity
        Me.chkEnableLinearity.Enabled = False
        Me.chkEnableLinearity.Location = New System.Drawing.Point(248, 305)
        Me.chkEnableLinearity.Name = "chkEnableLinearity"
        Me.chkEnableLinearity.Size = New System.Drawing.Size(48, 24)
        Me.chkEnableLinearity.TabIndex = 56
        Me.chkEnableLinearity.Text = "有効"
        'Label58
        Me.Label58.Location = New System.Drawing.Point(178, 310)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(78, 23)
        Me.Label58.TabIndex = 55
        Me.Label58.Text = "線形化"
        'chkIgnoreAC
        Me.chkIgnoreAC.Location = New System.Drawing.Point(110, 305)
        Me.chkIgnoreAC.Name = "chkIgnoreAC"
        Me.chkIgnoreAC.Size = New System.Drawing.Size(72, 24)
        Me.chkIgnoreAC.TabIndex = 53
        Me.chkIgnoreAC.Text = "無効"
        'chkFactoryAlarmPol
        Me.chkFactoryAlarmPol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFactoryAlarmPol.Location = New System.Drawing.Point(248, 277)
        Me.chkFactoryAlarmPol.Name = "chkFactoryAlarmPol"
        Me.chkFactoryAlarmPol.Size = New System.Drawing.Size(48, 38)
        Me.chkFactoryAlarmPol.TabIndex = 50
        Me.chkFactoryAlarmPol.Text = "反転"
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label55.Location = New System.Drawing.Point(178, 289)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 51
        Me.Label55.Text = "警報極性"
        'Label53
        Me.Label53.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label53.Location = New System.Drawing.Point(24, 289)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 16)
        Me.Label53.TabIndex = 48
        Me.Label53.Text = "ノイズキャンセル"
        'chkNoiseCancel
        Me.chkNoiseCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkNoiseCancel.Location = New System.Drawing.Point(110, 284)
        Me.chkNoiseCancel.Name = "chkNoiseCancel"
        Me.chkNoiseCancel.Size = New System.Drawing.Size(72, 24)
        Me.chkNoiseCancel.TabIndex = 47
        Me.chkNoiseCancel.Text = "有効"
        'tbAnalog
        Me.tbAnalog.Controls.Add(Me.gpbChannel1)
        Me.tbAnalog.Controls.Add(Me.gpbChannel2)
        Me.tbAnalog.Location = New System.Drawing.Point(4, 21)
        Me.tbAnalog.Name = "tbAnalog"
        Me.tbAnalog.Size = New System.Drawing.Size(456, 457)
        Me.tbAnalog.TabIndex = 1
        Me.tbAnalog.Text = "アナログ設定"
        'tbDigital
        Me.tbDigital.Controls.Add(Me.chkErrorBit)
        Me.tbDigital.Controls.Add(Me.Label79)
        Me.tbDigital.Controls.Add(Me.cmbExaParity)
        Me.tbDigital.Controls.Add(Me.chkMaxError)
        Me.tbDigital.Controls.Add(Me.txtLogicPolarity)
        Me.tbDigital.Controls.Add(Me.txtDD_Coding)
        Me.tbDigital.Controls.Add(Me.chkToggleAlarm)
        Me.tbDigital.Controls.Add(Me.Label52)
        Me.tbDigital.Controls.Add(Me.nudZeroOut)
        Me.tbDigital.Controls.Add(Me.Label26)
        Me.tbDigital.Controls.Add(Me.nudFullOut)
        Me.tbDigital.Controls.Add(Me.Label29)
        Me.tbDigital.Controls.Add(Me.Label36)
        Me.tbDigital.Controls.Add(Me.Label37)
        Me.tbDigital.Controls.Add(Me.cmbResolution)
        Me.tbDigital.Controls.Add(Me.Label22)
        Me.tbDigital.Controls.Add(Me.Label19)
        Me.tbDigital.Controls.Add(Me.cmbDD_Func)
        Me.tbDigital.Controls.Add(Me.cmbLogicPolarity)
        Me.tbDigital.Controls.Add(Me.lblLogicPolarity)
        Me.tbDigital.Controls.Add(Me.cmbDD_Coding)
        Me.tbDigital.Controls.Add(Me.Label13)
        Me.tbDigital.Controls.Add(Me.chkSSI)
        Me.tbDigital.Controls.Add(Me.gpbSSI)
        Me.tbDigital.Controls.Add(Me.chkQuadEncoder)
        Me.tbDigital.Controls.Add(Me.gpbQuad)
        Me.tbDigital.Controls.Add(Me.chkZeroOnError)
        Me.tbDigital.Location = New System.Drawing.Point(4, 21)
        Me.tbDigital.Name = "tbDigital"
        Me.tbDigital.Size = New System.Drawing.Size(456, 457)
        Me.tbDigital.TabIndex = 2
        Me.tbDigital.Text = "ディジタル設定"
        'chkErrorBit
        Me.chkErrorBit.AutoSize = True
        Me.chkErrorBit.Location = New System.Drawing.Point(43, 304)
        Me.chkErrorBit.Name = "chkErrorBit"
        Me.chkErrorBit.Size = New System.Drawing.Size(92, 16)
        Me.chkErrorBit.TabIndex = 60
        Me.chkErrorBit.Text = "エラービットあり"
        Me.chkErrorBit.UseVisualStyleBackColor = True
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(34, 213)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(62, 12)
        Me.Label79.TabIndex = 59
        Me.Label79.Text = "パリティ検査"
        'cmbExaParity
        Me.cmbExaParity.FormattingEnabled = True
        Me.cmbExaParity.Items.AddRange(New Object() {"なし", "奇数パリティ", "偶数パリティ"})
        Me.cmbExaParity.Location = New System.Drawing.Point(104, 210)
        Me.cmbExaParity.Name = "cmbExaParity"
        Me.cmbExaParity.Size = New System.Drawing.Size(94, 20)
        Me.cmbExaParity.TabIndex = 58
        Me.cmbExaParity.Text = "なし"
        'chkMaxError
        Me.chkMaxError.Location = New System.Drawing.Point(43, 282)
        Me.chkMaxError.Name = "chkMaxError"
        Me.chkMaxError.Size = New System.Drawing.Size(155, 16)
        Me.chkMaxError.TabIndex = 57
        Me.chkMaxError.Text = "エラー時フル出力"
        Me.chkMaxError.UseVisualStyleBackColor = True
        'txtLogicPolarity
        Me.txtLogicPolarity.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogicPolarity.Location = New System.Drawing.Point(104, 180)
        Me.txtLogicPolarity.Name = "txtLogicPolarity"
        Me.txtLogicPolarity.ReadOnly = True
        Me.txtLogicPolarity.Size = New System.Drawing.Size(75, 19)
        Me.txtLogicPolarity.TabIndex = 56
        Me.txtLogicPolarity.Text = "Negative"
        Me.txtLogicPolarity.Visible = False
        'txtDD_Coding
        Me.txtDD_Coding.BackColor = System.Drawing.SystemColors.Window
        Me.txtDD_Coding.Location = New System.Drawing.Point(104, 154)
        Me.txtDD_Coding.Name = "txtDD_Coding"
        Me.txtDD_Coding.ReadOnly = True
        Me.txtDD_Coding.Size = New System.Drawing.Size(75, 19)
        Me.txtDD_Coding.TabIndex = 55
        Me.txtDD_Coding.Text = "Binaly"
        Me.txtDD_Coding.Visible = False
        'chkToggleAlarm
        Me.chkToggleAlarm.AutoSize = True
        Me.chkToggleAlarm.Location = New System.Drawing.Point(43, 326)
        Me.chkToggleAlarm.Name = "chkToggleAlarm"
        Me.chkToggleAlarm.Size = New System.Drawing.Size(155, 16)
        Me.chkToggleAlarm.TabIndex = 54
        Me.chkToggleAlarm.Text = "トグル警報（緑山工機KY1）"
        Me.chkToggleAlarm.UseVisualStyleBackColor = True
        'Label52
        Me.Label52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label52.Location = New System.Drawing.Point(190, 63)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(22, 20)
        Me.Label52.TabIndex = 38
        Me.Label52.Text = "um"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'tbUser
        Me.tbUser.Controls.Add(Me.UGYfile)
        Me.tbUser.Controls.Add(Me.gpbUCommon)
        Me.tbUser.Controls.Add(Me.gpbUDigital)
        Me.tbUser.Controls.Add(Me.gpbUAnalog)
        Me.tbUser.Controls.Add(Me.btnCopyF2U)
        Me.tbUser.Location = New System.Drawing.Point(4, 21)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(498, 558)
        Me.tbUser.TabIndex = 1
        Me.tbUser.Text = "ユーザ設定"
        'UGYfile
        Me.UGYfile.Location = New System.Drawing.Point(333, 14)
        Me.UGYfile.Name = "UGYfile"
        Me.UGYfile.Size = New System.Drawing.Size(141, 23)
        Me.UGYfile.TabIndex = 78
        Me.UGYfile.Text = "客先用GYファイルを作成"
        Me.UGYfile.UseVisualStyleBackColor = True
        'gpbUCommon
        Me.gpbUCommon.Controls.Add(Me.Label83)
        Me.gpbUCommon.Controls.Add(Me.chkUTipMask)
        Me.gpbUCommon.Controls.Add(Me.chkUZeroR5check)
        Me.gpbUCommon.Controls.Add(Me.chkUZeroR2check)
        Me.gpbUCommon.Controls.Add(Me.Label78)
        Me.gpbUCommon.Controls.Add(Me.Label77)
        Me.gpbUCommon.Controls.Add(Me.chkUZeroR1check)
        Me.gpbUCommon.Controls.Add(Me.Label21)
        Me.gpbUCommon.Controls.Add(Me.chkUVelretiaCheck)
        Me.gpbUCommon.Controls.Add(Me.Label71)
        Me.gpbUCommon.Controls.Add(Me.cmbUSampling)
        Me.gpbUCommon.Controls.Add(Me.Label54)
        Me.gpbUCommon.Controls.Add(Me.Label64)
        Me.gpbUCommon.Controls.Add(Me.nudPreset)
        Me.gpbUCommon.Controls.Add(Me.Label62)
        Me.gpbUCommon.Controls.Add(Me.nudUFullGY)
        Me.gpbUCommon.Controls.Add(Me.Label61)
        Me.gpbUCommon.Controls.Add(Me.chkUEnableLinearity)
        Me.gpbUCommon.Controls.Add(Me.Label30)
        Me.gpbUCommon.Controls.Add(Me.chkUserAlarmPol)
        Me.gpbUCommon.Controls.Add(Me.chkUIgnoreAC)
        Me.gpbUCommon.Controls.Add(Me.nudUZeroGY)
        Me.gpbUCommon.Controls.Add(Me.chkUNoiseCancel)
        Me.gpbUCommon.Controls.Add(Me.Label63)
        Me.gpbUCommon.Controls.Add(Me.Label65)
        Me.gpbUCommon.Controls.Add(Me.Label47)
        Me.gpbUCommon.Location = New System.Drawing.Point(22, 43)
        Me.gpbUCommon.Name = "gpbUCommon"
        Me.gpbUCommon.Size = New System.Drawing.Size(471, 159)
        Me.gpbUCommon.TabIndex = 77
        Me.gpbUCommon.TabStop = False
        Me.gpbUCommon.Text = "共通設定"
        'Label83
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(6, 96)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(138, 12)
        Me.Label83.TabIndex = 97
        Me.Label83.Text = "先端反射波マスクキャンセル"
        'chkUTipMask
        Me.chkUTipMask.AutoSize = True
        Me.chkUTipMask.Location = New System.Drawing.Point(8, 111)
        Me.chkUTipMask.Name = "chkUTipMask"
        Me.chkUTipMask.Size = New System.Drawing.Size(48, 16)
        Me.chkUTipMask.TabIndex = 95
        Me.chkUTipMask.Text = "無効"
        Me.chkUTipMask.UseVisualStyleBackColor = True
        'chkUZeroR5check
        Me.chkUZeroR5check.AutoSize = True
        Me.chkUZeroR5check.Location = New System.Drawing.Point(383, 95)
        Me.chkUZeroR5check.Name = "chkUZeroR5check"
        Me.chkUZeroR5check.Size = New System.Drawing.Size(48, 16)
        Me.chkUZeroR5check.TabIndex = 94
        Me.chkUZeroR5check.Text = "有効"
        Me.chkUZeroR5check.UseVisualStyleBackColor = True
        'chkUZeroR2check
        Me.chkUZeroR2check.AutoSize = True
        Me.chkUZeroR2check.Location = New System.Drawing.Point(383, 69)
        Me.chkUZeroR2check.Name = "chkUZeroR2check"
        Me.chkUZeroR2check.Size = New System.Drawing.Size(48, 16)
        Me.chkUZeroR2check.TabIndex = 93
        Me.chkUZeroR2check.Text = "有効"
        Me.chkUZeroR2check.UseVisualStyleBackColor = True
        'Label78
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(309, 96)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(70, 12)
        Me.Label78.TabIndex = 92
        Me.Label78.Text = "分解能0.5um"
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(309, 70)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(70, 12)
        Me.Label77.TabIndex = 91
        Me.Label77.Text = "分解能0.2um"
        'chkUZeroR1check
        Me.chkUZeroR1check.AutoSize = True
        Me.chkUZeroR1check.Location = New System.Drawing.Point(383, 46)
        Me.chkUZeroR1check.Name = "chkUZeroR1check"
        Me.chkUZeroR1check.Size = New System.Drawing.Size(48, 16)
        Me.chkUZeroR1check.TabIndex = 90
        Me.chkUZeroR1check.Text = "有効"
        Me.chkUZeroR1check.UseVisualStyleBackColor = True
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(309, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 12)
        Me.Label21.TabIndex = 89
        Me.Label21.Text = "分解能0.1um"
        'chkUVelretiaCheck
        Me.chkUVelretiaCheck.AutoSize = True
        Me.chkUVelretiaCheck.Location = New System.Drawing.Point(248, 68)
        Me.chkUVelretiaCheck.Name = "chkUVelretiaCheck"
        Me.chkUVelretiaCheck.Size = New System.Drawing.Size(48, 16)
        Me.chkUVelretiaCheck.TabIndex = 88
        Me.chkUVelretiaCheck.Text = "有効"
        Me.chkUVelretiaCheck.UseVisualStyleBackColor = True
        'Label71
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(170, 70)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(60, 12)
        Me.Label71.TabIndex = 87
        Me.Label71.Text = "青葉チェック"
        'cmbUSampling
        Me.cmbUSampling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbUSampling.Enabled = False
        Me.cmbUSampling.ItemHeight = 12
        Me.cmbUSampling.Items.AddRange(New Object() {"3.75k Hz", "3k Hz", "2k Hz", "1k Hz", "500 Hz", "250 Hz", "125 Hz", "62 Hz", "31 Hz", "15 Hz", "8 Hz"})
        Me.cmbUSampling.Location = New System.Drawing.Point(291, 131)
        Me.cmbUSampling.Name = "cmbUSampling"
        Me.cmbUSampling.Size = New System.Drawing.Size(104, 20)
        Me.cmbUSampling.TabIndex = 86
        Me.cmbUSampling.Text = "1kHz"
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label54.Location = New System.Drawing.Point(170, 134)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(111, 12)
        Me.Label54.TabIndex = 85
        Me.Label54.Text = "サンプリング(表示のみ)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label64.Location = New System.Drawing.Point(6, 70)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(46, 12)
        Me.Label64.TabIndex = 84
        Me.Label64.Text = "プリセット"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudPreset
        Me.nudPreset.Enabled = False
        Me.nudPreset.Location = New System.Drawing.Point(54, 68)
        Me.nudPreset.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudPreset.Minimum = New Decimal(New Integer() {374500000, 0, 0, -2147483648})
        Me.nudPreset.Name = "nudPreset"
        Me.nudPreset.Size = New System.Drawing.Size(102, 19)
        Me.nudPreset.TabIndex = 83
        Me.nudPreset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPreset.ThousandsSeparator = True
        'Label62
        Me.Label62.Location = New System.Drawing.Point(170, 47)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(76, 19)
        Me.Label62.TabIndex = 82
        Me.Label62.Text = "オートキャル"
        'nudUFullGY
        Me.nudUFullGY.Enabled = False
        Me.nudUFullGY.Location = New System.Drawing.Point(54, 43)
        Me.nudUFullGY.Maximum = New Decimal(New Integer() {-2147483648, 0, 0, 0})
        Me.nudUFullGY.Name = "nudUFullGY"
        Me.nudUFullGY.Size = New System.Drawing.Size(102, 19)
        Me.nudUFullGY.TabIndex = 72
        Me.nudUFullGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUFullGY.ThousandsSeparator = True
        Me.nudUFullGY.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        'Label61
        Me.Label61.AutoSize = True
        Me.Label61.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label61.Location = New System.Drawing.Point(6, 22)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(36, 12)
        Me.Label61.TabIndex = 73
        Me.Label61.Text = "ゼロ点"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'chkUEnableLinearity
        Me.chkUEnableLinearity.Enabled = False
        Me.chkUEnableLinearity.Location = New System.Drawing.Point(383, 18)
        Me.chkUEnableLinearity.Name = "chkUEnableLinearity"
        Me.chkUEnableLinearity.Size = New System.Drawing.Size(49, 24)
        Me.chkUEnableLinearity.TabIndex = 81
        Me.chkUEnableLinearity.Text = "有効"
        'chkUIgnoreAC
        Me.chkUIgnoreAC.Enabled = False
        Me.chkUIgnoreAC.Location = New System.Drawing.Point(248, 41)
        Me.chkUIgnoreAC.Name = "chkUIgnoreAC"
        Me.chkUIgnoreAC.Size = New System.Drawing.Size(55, 24)
        Me.chkUIgnoreAC.TabIndex = 79
        Me.chkUIgnoreAC.Text = "無効"
        'nudUZeroGY
        Me.nudUZeroGY.Enabled = False
        Me.nudUZeroGY.Location = New System.Drawing.Point(54, 19)
        Me.nudUZeroGY.Maximum = New Decimal(New Integer() {374500000, 0, 0, 0})
        Me.nudUZeroGY.Name = "nudUZeroGY"
        Me.nudUZeroGY.Size = New System.Drawing.Size(102, 19)
        Me.nudUZeroGY.TabIndex = 71
        Me.nudUZeroGY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUZeroGY.ThousandsSeparator = True
        Me.nudUZeroGY.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        'chkUNoiseCancel
        Me.chkUNoiseCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUNoiseCancel.Location = New System.Drawing.Point(248, 18)
        Me.chkUNoiseCancel.Name = "chkUNoiseCancel"
        Me.chkUNoiseCancel.Size = New System.Drawing.Size(52, 24)
        Me.chkUNoiseCancel.TabIndex = 75
        Me.chkUNoiseCancel.Text = "有効"
        'Label63
        Me.Label63.Location = New System.Drawing.Point(309, 22)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(50, 15)
        Me.Label63.TabIndex = 80
        Me.Label63.Text = "線形化"
        'Label65
        Me.Label65.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label65.Location = New System.Drawing.Point(169, 22)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(80, 16)
        Me.Label65.TabIndex = 76
        Me.Label65.Text = "ノイズキャンセル"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label47.Location = New System.Drawing.Point(6, 46)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 12)
        Me.Label47.TabIndex = 74
        Me.Label47.Text = "フル点"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'gpbUDigital
        Me.gpbUDigital.Controls.Add(Me.chkUErrorBit)
        Me.gpbUDigital.Controls.Add(Me.Label80)
        Me.gpbUDigital.Controls.Add(Me.chkUMaxError)
        Me.gpbUDigital.Controls.Add(Me.cmbUssibit)
        Me.gpbUDigital.Controls.Add(Me.Label50)
        Me.gpbUDigital.Controls.Add(Me.chkUInitAbsOut)
        Me.gpbUDigital.Controls.Add(Me.txtULogicPolarity)
        Me.gpbUDigital.Controls.Add(Me.txtUDD_Coding)
        Me.gpbUDigital.Controls.Add(Me.chkUToggleAlarm)
        Me.gpbUDigital.Controls.Add(Me.chkUZeroOnError)
        Me.gpbUDigital.Controls.Add(Me.Label66)
        Me.gpbUDigital.Controls.Add(Me.Label67)
        Me.gpbUDigital.Controls.Add(Me.nudUZeroOUT)
        Me.gpbUDigital.Controls.Add(Me.nudUFullOUT)
        Me.gpbUDigital.Controls.Add(Me.lblCalDZero)
        Me.gpbUDigital.Controls.Add(Me.lblCalDFull)
        Me.gpbUDigital.Controls.Add(Me.cmbUResolution)
        Me.gpbUDigital.Controls.Add(Me.Label51)
        Me.gpbUDigital.Controls.Add(Me.cmbUQuadFreq)
        Me.gpbUDigital.Controls.Add(Me.chkUQuadEnable)
        Me.gpbUDigital.Controls.Add(Me.Label57)
        Me.gpbUDigital.Controls.Add(Me.Label48)
        Me.gpbUDigital.Controls.Add(Me.cmbUSync)
        Me.gpbUDigital.Controls.Add(Me.chkUSSI_Enable)
        Me.gpbUDigital.Controls.Add(Me.Label56)
        Me.gpbUDigital.Controls.Add(Me.cmbUDD_Coding)
        Me.gpbUDigital.Controls.Add(Me.Label49)
        Me.gpbUDigital.Controls.Add(Me.lblULogicPolarity)
        Me.gpbUDigital.Controls.Add(Me.cmbULogicPolarity)
        Me.gpbUDigital.Controls.Add(Me.cmbUExaParity)
        Me.gpbUDigital.Enabled = False
        Me.gpbUDigital.Location = New System.Drawing.Point(24, 308)
        Me.gpbUDigital.Name = "gpbUDigital"
        Me.gpbUDigital.Size = New System.Drawing.Size(471, 247)
        Me.gpbUDigital.TabIndex = 76
        Me.gpbUDigital.TabStop = False
        Me.gpbUDigital.Text = "ディジタル"
        'chkUErrorBit
        Me.chkUErrorBit.AutoSize = True
        Me.chkUErrorBit.Location = New System.Drawing.Point(220, 203)
        Me.chkUErrorBit.Name = "chkUErrorBit"
        Me.chkUErrorBit.Size = New System.Drawing.Size(92, 16)
        Me.chkUErrorBit.TabIndex = 82
        Me.chkUErrorBit.Text = "エラービットあり"
        Me.chkUErrorBit.UseVisualStyleBackColor = True
        'Label80
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 156)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(62, 12)
        Me.Label80.TabIndex = 81
        Me.Label80.Text = "パリティ検査"
        'chkUMaxError
        Me.chkUMaxError.Location = New System.Drawing.Point(220, 173)
        Me.chkUMaxError.Name = "chkUMaxError"
        Me.chkUMaxError.Size = New System.Drawing.Size(112, 24)
        Me.chkUMaxError.TabIndex = 73
        Me.chkUMaxError.Text = "エラー時フル出力"
        Me.chkUMaxError.UseVisualStyleBackColor = True
        'cmbUssibit
        Me.cmbUssibit.FormattingEnabled = True
        Me.cmbUssibit.Items.AddRange(New Object() {"24ビット(標準)(4)", "25ビット(5)", "26ビット(6)", "27ビット(7)"})
        Me.cmbUssibit.Location = New System.Drawing.Point(309, 53)
        Me.cmbUssibit.Name = "cmbUssibit"
        Me.cmbUssibit.Size = New System.Drawing.Size(116, 20)
        Me.cmbUssibit.TabIndex = 79
        Me.cmbUssibit.Text = "24ビット(標準)(4)"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(244, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 12)
        Me.Label50.TabIndex = 78
        Me.Label50.Text = "ビット選択"
        'chkUInitAbsOut
        Me.chkUInitAbsOut.AutoSize = True
        Me.chkUInitAbsOut.Location = New System.Drawing.Point(246, 126)
        Me.chkUInitAbsOut.Name = "chkUInitAbsOut"
        Me.chkUInitAbsOut.Size = New System.Drawing.Size(147, 16)
        Me.chkUInitAbsOut.TabIndex = 77
        Me.chkUInitAbsOut.Text = "現在値出力なし(起動時)"
        Me.chkUInitAbsOut.UseVisualStyleBackColor = True
        'txtULogicPolarity
        Me.txtULogicPolarity.BackColor = System.Drawing.SystemColors.Window
        Me.txtULogicPolarity.Location = New System.Drawing.Point(95, 127)
        Me.txtULogicPolarity.Name = "txtULogicPolarity"
        Me.txtULogicPolarity.ReadOnly = True
        Me.txtULogicPolarity.Size = New System.Drawing.Size(76, 19)
        Me.txtULogicPolarity.TabIndex = 76
        Me.txtULogicPolarity.Text = "Negative"
        Me.txtULogicPolarity.Visible = False
        'txtUDD_Coding
        Me.txtUDD_Coding.BackColor = System.Drawing.SystemColors.Window
        Me.txtUDD_Coding.Location = New System.Drawing.Point(95, 102)
        Me.txtUDD_Coding.Name = "txtUDD_Coding"
        Me.txtUDD_Coding.ReadOnly = True
        Me.txtUDD_Coding.Size = New System.Drawing.Size(76, 19)
        Me.txtUDD_Coding.TabIndex = 75
        Me.txtUDD_Coding.Text = "Binary"
        Me.txtUDD_Coding.Visible = False
        'chkUToggleAlarm
        Me.chkUToggleAlarm.AutoSize = True
        Me.chkUToggleAlarm.Location = New System.Drawing.Point(220, 225)
        Me.chkUToggleAlarm.Name = "chkUToggleAlarm"
        Me.chkUToggleAlarm.Size = New System.Drawing.Size(155, 16)
        Me.chkUToggleAlarm.TabIndex = 74
        Me.chkUToggleAlarm.Text = "トグル警報（緑山工機KY1）"
        Me.chkUToggleAlarm.UseVisualStyleBackColor = True
        'chkUZeroOnError
        Me.chkUZeroOnError.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUZeroOnError.Location = New System.Drawing.Point(220, 148)
        Me.chkUZeroOnError.Name = "chkUZeroOnError"
        Me.chkUZeroOnError.Size = New System.Drawing.Size(150, 24)
        Me.chkUZeroOnError.TabIndex = 73
        Me.chkUZeroOnError.Text = "エラー時ゼロ出力有効"
        'Label66
        Me.Label66.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label66.Location = New System.Drawing.Point(177, 21)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(32, 16)
        Me.Label66.TabIndex = 72
        Me.Label66.Text = "um"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'Label67
        Me.Label67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label67.Location = New System.Drawing.Point(177, 46)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(32, 16)
        Me.Label67.TabIndex = 71
        Me.Label67.Text = "um"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'cmbUResolution
        Me.cmbUResolution.ItemHeight = 12
        Me.cmbUResolution.Items.AddRange(New Object() {"0.1(D2)", "0.05(D3)", "0.0125", "0.01(D4)", "0.00625", "0.005(D5)", "0.002(D7)", "0.001(D8)"})
        Me.cmbUResolution.Location = New System.Drawing.Point(95, 75)
        Me.cmbUResolution.Name = "cmbUResolution"
        Me.cmbUResolution.Size = New System.Drawing.Size(76, 20)
        Me.cmbUResolution.TabIndex = 64
        Me.cmbUResolution.Text = "0.01(D4)"
        'Label51
        Me.Label51.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label51.Location = New System.Drawing.Point(173, 75)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 16)
        Me.Label51.TabIndex = 63
        Me.Label51.Text = "mm"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'cmbUQuadFreq
        Me.cmbUQuadFreq.ItemHeight = 12
        Me.cmbUQuadFreq.Items.AddRange(New Object() {"8kHz", "15kHz(7)", "31kHz(6)", "62kHz(5)", "125kHz(4)", "250kHz(3)", "500kHz(2)", "1MHz(1)"})
        Me.cmbUQuadFreq.Location = New System.Drawing.Point(353, 101)
        Me.cmbUQuadFreq.Name = "cmbUQuadFreq"
        Me.cmbUQuadFreq.Size = New System.Drawing.Size(77, 20)
        Me.cmbUQuadFreq.TabIndex = 68
        Me.cmbUQuadFreq.Text = "250kHz(3)"
        'chkUQuadEnable
        Me.chkUQuadEnable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUQuadEnable.Location = New System.Drawing.Point(220, 75)
        Me.chkUQuadEnable.Name = "chkUQuadEnable"
        Me.chkUQuadEnable.Size = New System.Drawing.Size(156, 24)
        Me.chkUQuadEnable.TabIndex = 70
        Me.chkUQuadEnable.Text = "インクリメンタル出力追加"
        'Label57
        Me.Label57.AutoSize = True
        Me.Label57.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label57.Location = New System.Drawing.Point(244, 104)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(103, 12)
        Me.Label57.TabIndex = 67
        Me.Label57.Text = "インクリパルス周波数"
        'Label48
        Me.Label48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label48.Location = New System.Drawing.Point(7, 78)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(64, 23)
        Me.Label48.TabIndex = 62
        Me.Label48.Text = "分解能"
        'cmbUSync
        Me.cmbUSync.ItemHeight = 12
        Me.cmbUSync.Items.AddRange(New Object() {"非同期(標準)(5A)", "同期(5S)"})
        Me.cmbUSync.Location = New System.Drawing.Point(309, 32)
        Me.cmbUSync.Name = "cmbUSync"
        Me.cmbUSync.Size = New System.Drawing.Size(116, 20)
        Me.cmbUSync.TabIndex = 66
        Me.cmbUSync.Text = "非同期(標準)(5A)"
        'chkUSSI_Enable
        Me.chkUSSI_Enable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUSSI_Enable.Location = New System.Drawing.Point(220, 8)
        Me.chkUSSI_Enable.Name = "chkUSSI_Enable"
        Me.chkUSSI_Enable.Size = New System.Drawing.Size(104, 24)
        Me.chkUSSI_Enable.TabIndex = 69
        Me.chkUSSI_Enable.Text = "SSI出力追加"
        'Label56
        Me.Label56.AutoSize = True
        Me.Label56.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label56.Location = New System.Drawing.Point(244, 35)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 65
        Me.Label56.Text = "計測"
        'cmbUDD_Coding
        Me.cmbUDD_Coding.ItemHeight = 12
        Me.cmbUDD_Coding.Items.AddRange(New Object() {"バイナリ(B)", "グレイ(G)"})
        Me.cmbUDD_Coding.Location = New System.Drawing.Point(95, 101)
        Me.cmbUDD_Coding.Name = "cmbUDD_Coding"
        Me.cmbUDD_Coding.Size = New System.Drawing.Size(94, 20)
        Me.cmbUDD_Coding.TabIndex = 20
        Me.cmbUDD_Coding.Text = "バイナリ(B)"
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label49.Location = New System.Drawing.Point(7, 104)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(56, 12)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "出力コード"
        'lblULogicPolarity
        Me.lblULogicPolarity.AutoSize = True
        Me.lblULogicPolarity.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblULogicPolarity.Location = New System.Drawing.Point(7, 130)
        Me.lblULogicPolarity.Name = "lblULogicPolarity"
        Me.lblULogicPolarity.Size = New System.Drawing.Size(47, 12)
        Me.lblULogicPolarity.TabIndex = 5
        Me.lblULogicPolarity.Text = "PIO極性"
        'cmbULogicPolarity
        Me.cmbULogicPolarity.ItemHeight = 12
        Me.cmbULogicPolarity.Items.AddRange(New Object() {"負論理(標準)", "正論理"})
        Me.cmbULogicPolarity.Location = New System.Drawing.Point(95, 127)
        Me.cmbULogicPolarity.Name = "cmbULogicPolarity"
        Me.cmbULogicPolarity.Size = New System.Drawing.Size(94, 20)
        Me.cmbULogicPolarity.TabIndex = 21
        Me.cmbULogicPolarity.Text = "負論理(標準)"
        'cmbUExaParity
        Me.cmbUExaParity.FormattingEnabled = True
        Me.cmbUExaParity.Items.AddRange(New Object() {"なし", "奇数パリティ", "偶数パリティ"})
        Me.cmbUExaParity.Location = New System.Drawing.Point(95, 153)
        Me.cmbUExaParity.Name = "cmbUExaParity"
        Me.cmbUExaParity.Size = New System.Drawing.Size(94, 20)
        Me.cmbUExaParity.TabIndex = 80
        Me.cmbUExaParity.Text = "なし"
        'gpbUAnalog
        Me.gpbUAnalog.Controls.Add(Me.nudUVel2)
        Me.gpbUAnalog.Controls.Add(Me.Label69)
        Me.gpbUAnalog.Controls.Add(Me.nudUVel1)
        Me.gpbUAnalog.Controls.Add(Me.Label68)
        Me.gpbUAnalog.Controls.Add(Me.nudUaZero1)
        Me.gpbUAnalog.Controls.Add(Me.Label42)
        Me.gpbUAnalog.Controls.Add(Me.Label44)
        Me.gpbUAnalog.Controls.Add(Me.nudUaFull2)
        Me.gpbUAnalog.Controls.Add(Me.Label43)
        Me.gpbUAnalog.Controls.Add(Me.nudUaZero2)
        Me.gpbUAnalog.Controls.Add(Me.nudUaFull1)
        Me.gpbUAnalog.Controls.Add(Me.Label41)
        Me.gpbUAnalog.Enabled = False
        Me.gpbUAnalog.Location = New System.Drawing.Point(24, 208)
        Me.gpbUAnalog.Name = "gpbUAnalog"
        Me.gpbUAnalog.Size = New System.Drawing.Size(471, 94)
        Me.gpbUAnalog.TabIndex = 75
        Me.gpbUAnalog.TabStop = False
        Me.gpbUAnalog.Text = "アナログ"
        'nudUVel2
        Me.nudUVel2.Enabled = False
        Me.nudUVel2.Location = New System.Drawing.Point(309, 68)
        Me.nudUVel2.Maximum = New Decimal(New Integer() {50000000, 0, 0, 0})
        Me.nudUVel2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudUVel2.Name = "nudUVel2"
        Me.nudUVel2.Size = New System.Drawing.Size(72, 19)
        Me.nudUVel2.TabIndex = 59
        Me.nudUVel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUVel2.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        'Label69
        Me.Label69.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label69.Location = New System.Drawing.Point(229, 65)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(64, 23)
        Me.Label69.TabIndex = 60
        Me.Label69.Text = "速度係数"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudUVel1
        Me.nudUVel1.Enabled = False
        Me.nudUVel1.Location = New System.Drawing.Point(95, 67)
        Me.nudUVel1.Maximum = New Decimal(New Integer() {50000000, 0, 0, 0})
        Me.nudUVel1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudUVel1.Name = "nudUVel1"
        Me.nudUVel1.Size = New System.Drawing.Size(76, 19)
        Me.nudUVel1.TabIndex = 57
        Me.nudUVel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUVel1.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        'Label68
        Me.Label68.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label68.Location = New System.Drawing.Point(7, 64)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(64, 23)
        Me.Label68.TabIndex = 58
        Me.Label68.Text = "速度係数"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnCopyF2U
        Me.btnCopyF2U.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCopyF2U.Location = New System.Drawing.Point(22, 12)
        Me.btnCopyF2U.Name = "btnCopyF2U"
        Me.btnCopyF2U.Size = New System.Drawing.Size(128, 25)
        Me.btnCopyF2U.TabIndex = 61
        Me.btnCopyF2U.Text = "工場設定からコピー"
        'DataSet1
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.tblSampling})
        'tblSampling
        Me.tblSampling.Columns.AddRange(New System.Data.DataColumn() {Me.ID, Me.Sampling})
        Me.tblSampling.TableName = "Table1"
        'ID
        Me.ID.ColumnName = "ID"
        Me.ID.DataType = GetType(System.Int32)
        'Sampling
        Me.Sampling.ColumnName = "Sampling"
        'nudZeroOffset1
        Me.nudZeroOffset1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.nudZeroOffset1.Location = New System.Drawing.Point(104, 146)
        Me.nudZeroOffset1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudZeroOffset1.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudZeroOffset1.Name = "nudZeroOffset1"
        Me.nudZeroOffset1.Size = New System.Drawing.Size(85, 20)
        Me.nudZeroOffset1.TabIndex = 87
        Me.nudZeroOffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'nudFullOffset1
        Me.nudFullOffset1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.nudFullOffset1.Location = New System.Drawing.Point(104, 172)
        Me.nudFullOffset1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudFullOffset1.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudFullOffset1.Name = "nudFullOffset1"
        Me.nudFullOffset1.Size = New System.Drawing.Size(85, 20)
        Me.nudFullOffset1.TabIndex = 90
        Me.nudFullOffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'nudFullOffset2
        Me.nudFullOffset2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.nudFullOffset2.Location = New System.Drawing.Point(104, 224)
        Me.nudFullOffset2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudFullOffset2.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudFullOffset2.Name = "nudFullOffset2"
        Me.nudFullOffset2.Size = New System.Drawing.Size(85, 20)
        Me.nudFullOffset2.TabIndex = 93
        Me.nudFullOffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'nudZeroOffset2
        Me.nudZeroOffset2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.nudZeroOffset2.Location = New System.Drawing.Point(104, 198)
        Me.nudZeroOffset2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudZeroOffset2.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nudZeroOffset2.Name = "nudZeroOffset2"
        Me.nudZeroOffset2.Size = New System.Drawing.Size(85, 20)
        Me.nudZeroOffset2.TabIndex = 94
        Me.nudZeroOffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'frmHome
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(533, 625)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.chkHasConnection)
        Me.Controls.Add(Me.stbMain)
        Me.Controls.Add(Me.msgSamplingLimit)
        Me.Controls.Add(Me.msgCommError)
        Me.Controls.Add(Me.msgCommComplete)
        Me.Controls.Add(Me.msgConnect)
        Me.Controls.Add(Me.msgDisconnect)
        Me.Controls.Add(Me.msgLineNotFound)
        Me.Controls.Add(Me.msgSlaveNotFound)
        Me.Controls.Add(Me.nudZeroOffset1)
        Me.Controls.Add(Me.nudFullOffset1)
        Me.Controls.Add(Me.nudFullOffset2)
        Me.Controls.Add(Me.nudZeroOffset2)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmHome"
        Me.gpbChannel1.ResumeLayout(False)
        CType(Me.nudVel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaGain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaZero1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbChannel2.ResumeLayout(False)
        CType(Me.nudaGain2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudaZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSSI.ResumeLayout(False)
        Me.gpbSSI.PerformLayout()
        CType(Me.stbpConnection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaFull2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUaFull1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudStartMASK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbQuad.ResumeLayout(False)
        Me.gpbQuad.PerformLayout()
        CType(Me.nudUZeroOUT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUFullOUT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.tbMonitor.ResumeLayout(False)
        Me.tbFactory.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.tbBasic.ResumeLayout(False)
        Me.tbBasic.PerformLayout()
        Me.tbAnalog.ResumeLayout(False)
        Me.tbDigital.ResumeLayout(False)
        Me.tbDigital.PerformLayout()
        Me.tbUser.ResumeLayout(False)
        Me.gpbUCommon.ResumeLayout(False)
        Me.gpbUCommon.PerformLayout()
        CType(Me.nudPreset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbUDigital.ResumeLayout(False)
        Me.gpbUDigital.PerformLayout()
        Me.gpbUAnalog.ResumeLayout(False)
        CType(Me.nudUVel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUVel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblSampling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroOffset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOffset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOffset2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroOffset2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
