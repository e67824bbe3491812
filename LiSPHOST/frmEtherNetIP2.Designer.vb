Partial Class frmEtherNetIP2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEtherNetIP2))
        Me.btnStart = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbMonitor = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnlMonitor = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblTemperature = New System.Windows.Forms.Label
        Me.lblMACAddress = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkXTDC2 = New System.Windows.Forms.CheckBox
        Me.chkXTDC1 = New System.Windows.Forms.CheckBox
        Me.chkXFactory = New System.Windows.Forms.CheckBox
        Me.chkXCommState = New System.Windows.Forms.CheckBox
        Me.chkXMagnetError = New System.Windows.Forms.CheckBox
        Me.lblPositionValue = New System.Windows.Forms.Label
        Me.lblGYTime = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSpeedValue = New System.Windows.Forms.Label
        Me.tpFactory = New System.Windows.Forms.TabPage
        Me.gpbTC = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudTC3 = New System.Windows.Forms.NumericUpDown
        Me.nudTC0 = New System.Windows.Forms.NumericUpDown
        Me.nudTC2 = New System.Windows.Forms.NumericUpDown
        Me.nudTC1 = New System.Windows.Forms.NumericUpDown
        Me.pnlFactory = New System.Windows.Forms.Panel
        Me.btnZeroSet = New System.Windows.Forms.Button
        Me.btnFullSet = New System.Windows.Forms.Button
        Me.btnSendFactory = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkDiffMeasurement = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkZeroOutonError = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkEnableLinearity = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudZeroOut = New System.Windows.Forms.NumericUpDown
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
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudSerial = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudFullOut = New System.Windows.Forms.NumericUpDown
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudvTf = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudMagnetNum = New System.Windows.Forms.NumericUpDown
        Me.nudResolution = New System.Windows.Forms.NumericUpDown
        Me.cmbPolarity = New System.Windows.Forms.ComboBox
        Me.cmbDataFormat = New System.Windows.Forms.ComboBox
        Me.btnSendApp = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.IndexDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.位置DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.オフセットDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.Position = New System.Data.DataColumn
        Me.Offset = New System.Data.DataColumn
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataTable2 = New System.Data.DataTable
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataTable3 = New System.Data.DataTable
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.pnlLinearity = New System.Windows.Forms.Panel
        Me.btnReadLinTable = New System.Windows.Forms.Button
        Me.btnWriteLinTable = New System.Windows.Forms.Button
        Me.btnMakeLinTable = New System.Windows.Forms.Button
        Me.btnSaveLinTable = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.IndexDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TempDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PosumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PostimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlLog = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudCycle = New System.Windows.Forms.NumericUpDown
        Me.chkEnableLog = New System.Windows.Forms.CheckBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSearchSlave = New System.Windows.Forms.Button
        Me.lblConnection = New System.Windows.Forms.Label
        Me.pnlPrm = New System.Windows.Forms.Panel
        Me.cmbDiagResolution = New System.Windows.Forms.ComboBox
        Me.tbMonitor.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlMonitor.SuspendLayout()
        Me.tpFactory.SuspendLayout()
        Me.gpbTC.SuspendLayout()
        CType(Me.nudTC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTC0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFactory.SuspendLayout()
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDefaultMask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudvTf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMagnetNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLinearity.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLog.SuspendLayout()
        CType(Me.nudCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrm.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'tbMonitor
        '
        resources.ApplyResources(Me.tbMonitor, "tbMonitor")
        Me.tbMonitor.Controls.Add(Me.TabPage1)
        Me.tbMonitor.Controls.Add(Me.tpFactory)
        Me.tbMonitor.Controls.Add(Me.TabPage4)
        Me.tbMonitor.Controls.Add(Me.TabPage2)
        Me.tbMonitor.Controls.Add(Me.TabPage3)
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.pnlMonitor)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlMonitor
        '
        resources.ApplyResources(Me.pnlMonitor, "pnlMonitor")
        Me.pnlMonitor.Controls.Add(Me.Label9)
        Me.pnlMonitor.Controls.Add(Me.lblTemperature)
        Me.pnlMonitor.Controls.Add(Me.lblMACAddress)
        Me.pnlMonitor.Controls.Add(Me.Label7)
        Me.pnlMonitor.Controls.Add(Me.chkXTDC2)
        Me.pnlMonitor.Controls.Add(Me.chkXTDC1)
        Me.pnlMonitor.Controls.Add(Me.chkXFactory)
        Me.pnlMonitor.Controls.Add(Me.chkXCommState)
        Me.pnlMonitor.Controls.Add(Me.chkXMagnetError)
        Me.pnlMonitor.Controls.Add(Me.lblPositionValue)
        Me.pnlMonitor.Controls.Add(Me.lblGYTime)
        Me.pnlMonitor.Controls.Add(Me.Label3)
        Me.pnlMonitor.Controls.Add(Me.Label27)
        Me.pnlMonitor.Controls.Add(Me.Label1)
        Me.pnlMonitor.Controls.Add(Me.lblSpeedValue)
        Me.pnlMonitor.Name = "pnlMonitor"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblTemperature
        '
        resources.ApplyResources(Me.lblTemperature, "lblTemperature")
        Me.lblTemperature.BackColor = System.Drawing.Color.Black
        Me.lblTemperature.ForeColor = System.Drawing.Color.Lime
        Me.lblTemperature.Name = "lblTemperature"
        '
        'lblMACAddress
        '
        resources.ApplyResources(Me.lblMACAddress, "lblMACAddress")
        Me.lblMACAddress.BackColor = System.Drawing.Color.Black
        Me.lblMACAddress.ForeColor = System.Drawing.Color.Lime
        Me.lblMACAddress.Name = "lblMACAddress"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkXTDC2
        '
        resources.ApplyResources(Me.chkXTDC2, "chkXTDC2")
        Me.chkXTDC2.Name = "chkXTDC2"
        Me.chkXTDC2.UseVisualStyleBackColor = True
        '
        'chkXTDC1
        '
        resources.ApplyResources(Me.chkXTDC1, "chkXTDC1")
        Me.chkXTDC1.Name = "chkXTDC1"
        Me.chkXTDC1.UseVisualStyleBackColor = True
        '
        'chkXFactory
        '
        resources.ApplyResources(Me.chkXFactory, "chkXFactory")
        Me.chkXFactory.Name = "chkXFactory"
        Me.chkXFactory.UseVisualStyleBackColor = True
        '
        'chkXCommState
        '
        resources.ApplyResources(Me.chkXCommState, "chkXCommState")
        Me.chkXCommState.Name = "chkXCommState"
        Me.chkXCommState.UseVisualStyleBackColor = True
        '
        'chkXMagnetError
        '
        resources.ApplyResources(Me.chkXMagnetError, "chkXMagnetError")
        Me.chkXMagnetError.Name = "chkXMagnetError"
        Me.chkXMagnetError.UseVisualStyleBackColor = True
        '
        'lblPositionValue
        '
        resources.ApplyResources(Me.lblPositionValue, "lblPositionValue")
        Me.lblPositionValue.BackColor = System.Drawing.Color.Black
        Me.lblPositionValue.ForeColor = System.Drawing.Color.Lime
        Me.lblPositionValue.Name = "lblPositionValue"
        '
        'lblGYTime
        '
        resources.ApplyResources(Me.lblGYTime, "lblGYTime")
        Me.lblGYTime.BackColor = System.Drawing.Color.Black
        Me.lblGYTime.ForeColor = System.Drawing.Color.Lime
        Me.lblGYTime.Name = "lblGYTime"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblSpeedValue
        '
        resources.ApplyResources(Me.lblSpeedValue, "lblSpeedValue")
        Me.lblSpeedValue.BackColor = System.Drawing.Color.Black
        Me.lblSpeedValue.ForeColor = System.Drawing.Color.Lime
        Me.lblSpeedValue.Name = "lblSpeedValue"
        '
        'tpFactory
        '
        resources.ApplyResources(Me.tpFactory, "tpFactory")
        Me.tpFactory.BackColor = System.Drawing.Color.Transparent
        Me.tpFactory.Controls.Add(Me.gpbTC)
        Me.tpFactory.Controls.Add(Me.pnlFactory)
        Me.tpFactory.Controls.Add(Me.Label10)
        Me.tpFactory.Controls.Add(Me.Label8)
        Me.tpFactory.Controls.Add(Me.Label6)
        Me.tpFactory.Controls.Add(Me.chkDiffMeasurement)
        Me.tpFactory.Controls.Add(Me.Label5)
        Me.tpFactory.Controls.Add(Me.chkZeroOutonError)
        Me.tpFactory.Controls.Add(Me.Label4)
        Me.tpFactory.Controls.Add(Me.chkEnableLinearity)
        Me.tpFactory.Controls.Add(Me.Label2)
        Me.tpFactory.Controls.Add(Me.nudZeroOut)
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
        Me.tpFactory.Controls.Add(Me.Label16)
        Me.tpFactory.Controls.Add(Me.nudSerial)
        Me.tpFactory.Controls.Add(Me.Label15)
        Me.tpFactory.Controls.Add(Me.nudFullOut)
        Me.tpFactory.Name = "tpFactory"
        '
        'gpbTC
        '
        resources.ApplyResources(Me.gpbTC, "gpbTC")
        Me.gpbTC.Controls.Add(Me.Label20)
        Me.gpbTC.Controls.Add(Me.Label19)
        Me.gpbTC.Controls.Add(Me.Label18)
        Me.gpbTC.Controls.Add(Me.Label14)
        Me.gpbTC.Controls.Add(Me.nudTC3)
        Me.gpbTC.Controls.Add(Me.nudTC0)
        Me.gpbTC.Controls.Add(Me.nudTC2)
        Me.gpbTC.Controls.Add(Me.nudTC1)
        Me.gpbTC.Name = "gpbTC"
        Me.gpbTC.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'nudTC3
        '
        resources.ApplyResources(Me.nudTC3, "nudTC3")
        Me.nudTC3.DecimalPlaces = 4
        Me.nudTC3.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudTC3.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudTC3.Name = "nudTC3"
        '
        'nudTC0
        '
        resources.ApplyResources(Me.nudTC0, "nudTC0")
        Me.nudTC0.DecimalPlaces = 4
        Me.nudTC0.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudTC0.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudTC0.Name = "nudTC0"
        '
        'nudTC2
        '
        resources.ApplyResources(Me.nudTC2, "nudTC2")
        Me.nudTC2.DecimalPlaces = 4
        Me.nudTC2.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudTC2.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudTC2.Name = "nudTC2"
        '
        'nudTC1
        '
        resources.ApplyResources(Me.nudTC1, "nudTC1")
        Me.nudTC1.DecimalPlaces = 4
        Me.nudTC1.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudTC1.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudTC1.Name = "nudTC1"
        '
        'pnlFactory
        '
        resources.ApplyResources(Me.pnlFactory, "pnlFactory")
        Me.pnlFactory.Controls.Add(Me.btnZeroSet)
        Me.pnlFactory.Controls.Add(Me.btnFullSet)
        Me.pnlFactory.Controls.Add(Me.btnSendFactory)
        Me.pnlFactory.Name = "pnlFactory"
        '
        'btnZeroSet
        '
        resources.ApplyResources(Me.btnZeroSet, "btnZeroSet")
        Me.btnZeroSet.Name = "btnZeroSet"
        '
        'btnFullSet
        '
        resources.ApplyResources(Me.btnFullSet, "btnFullSet")
        Me.btnFullSet.Name = "btnFullSet"
        '
        'btnSendFactory
        '
        resources.ApplyResources(Me.btnSendFactory, "btnSendFactory")
        Me.btnSendFactory.Name = "btnSendFactory"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chkDiffMeasurement
        '
        resources.ApplyResources(Me.chkDiffMeasurement, "chkDiffMeasurement")
        Me.chkDiffMeasurement.Name = "chkDiffMeasurement"
        Me.chkDiffMeasurement.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'chkZeroOutonError
        '
        resources.ApplyResources(Me.chkZeroOutonError, "chkZeroOutonError")
        Me.chkZeroOutonError.Name = "chkZeroOutonError"
        Me.chkZeroOutonError.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chkEnableLinearity
        '
        resources.ApplyResources(Me.chkEnableLinearity, "chkEnableLinearity")
        Me.chkEnableLinearity.Name = "chkEnableLinearity"
        Me.chkEnableLinearity.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'nudZeroOut
        '
        resources.ApplyResources(Me.nudZeroOut, "nudZeroOut")
        Me.nudZeroOut.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudZeroOut.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudZeroOut.Name = "nudZeroOut"
        Me.nudZeroOut.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        '
        'cmbSampling
        '
        resources.ApplyResources(Me.cmbSampling, "cmbSampling")
        Me.cmbSampling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbSampling.Items.AddRange(New Object() {resources.GetString("cmbSampling.Items"), resources.GetString("cmbSampling.Items1"), resources.GetString("cmbSampling.Items2"), resources.GetString("cmbSampling.Items3"), resources.GetString("cmbSampling.Items4")})
        Me.cmbSampling.Name = "cmbSampling"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblEstStroke
        '
        resources.ApplyResources(Me.lblEstStroke, "lblEstStroke")
        Me.lblEstStroke.Name = "lblEstStroke"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'nudFullGY
        '
        resources.ApplyResources(Me.nudFullGY, "nudFullGY")
        Me.nudFullGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudFullGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudFullGY.Name = "nudFullGY"
        Me.nudFullGY.Value = New Decimal(New Integer() {2222222, 0, 0, 0})
        '
        'nudZeroGY
        '
        resources.ApplyResources(Me.nudZeroGY, "nudZeroGY")
        Me.nudZeroGY.BackColor = System.Drawing.SystemColors.Window
        Me.nudZeroGY.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudZeroGY.Name = "nudZeroGY"
        Me.nudZeroGY.Value = New Decimal(New Integer() {3333, 0, 0, 0})
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'nudDefaultMask
        '
        resources.ApplyResources(Me.nudDefaultMask, "nudDefaultMask")
        Me.nudDefaultMask.Name = "nudDefaultMask"
        Me.nudDefaultMask.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'nudSerial
        '
        resources.ApplyResources(Me.nudSerial, "nudSerial")
        Me.nudSerial.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudSerial.Name = "nudSerial"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'nudFullOut
        '
        resources.ApplyResources(Me.nudFullOut, "nudFullOut")
        Me.nudFullOut.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFullOut.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudFullOut.Name = "nudFullOut"
        Me.nudFullOut.Value = New Decimal(New Integer() {350000, 0, 0, 0})
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.nudvTf)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.nudMagnetNum)
        Me.TabPage4.Controls.Add(Me.nudResolution)
        Me.TabPage4.Controls.Add(Me.cmbPolarity)
        Me.TabPage4.Controls.Add(Me.cmbDataFormat)
        Me.TabPage4.Controls.Add(Me.btnSendApp)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'nudvTf
        '
        resources.ApplyResources(Me.nudvTf, "nudvTf")
        Me.nudvTf.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudvTf.Name = "nudvTf"
        Me.nudvTf.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'nudMagnetNum
        '
        resources.ApplyResources(Me.nudMagnetNum, "nudMagnetNum")
        Me.nudMagnetNum.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudMagnetNum.Name = "nudMagnetNum"
        Me.nudMagnetNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudResolution
        '
        resources.ApplyResources(Me.nudResolution, "nudResolution")
        Me.nudResolution.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudResolution.Name = "nudResolution"
        Me.nudResolution.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbPolarity
        '
        resources.ApplyResources(Me.cmbPolarity, "cmbPolarity")
        Me.cmbPolarity.FormattingEnabled = True
        Me.cmbPolarity.Items.AddRange(New Object() {resources.GetString("cmbPolarity.Items"), resources.GetString("cmbPolarity.Items1")})
        Me.cmbPolarity.Name = "cmbPolarity"
        '
        'cmbDataFormat
        '
        resources.ApplyResources(Me.cmbDataFormat, "cmbDataFormat")
        Me.cmbDataFormat.FormattingEnabled = True
        Me.cmbDataFormat.Items.AddRange(New Object() {resources.GetString("cmbDataFormat.Items"), resources.GetString("cmbDataFormat.Items1"), resources.GetString("cmbDataFormat.Items2"), resources.GetString("cmbDataFormat.Items3")})
        Me.cmbDataFormat.Name = "cmbDataFormat"
        '
        'btnSendApp
        '
        resources.ApplyResources(Me.btnSendApp, "btnSendApp")
        Me.btnSendApp.Name = "btnSendApp"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.pnlLinearity)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexDataGridViewTextBoxColumn, Me.位置DataGridViewTextBoxColumn, Me.オフセットDataGridViewTextBoxColumn})
        Me.DataGridView1.DataMember = "tblLinTable"
        Me.DataGridView1.DataSource = Me.DataSet1
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        '
        'IndexDataGridViewTextBoxColumn
        '
        Me.IndexDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.IndexDataGridViewTextBoxColumn.DataPropertyName = "Index"
        Me.IndexDataGridViewTextBoxColumn.FillWeight = 70.0!
        resources.ApplyResources(Me.IndexDataGridViewTextBoxColumn, "IndexDataGridViewTextBoxColumn")
        Me.IndexDataGridViewTextBoxColumn.Name = "IndexDataGridViewTextBoxColumn"
        '
        '位置DataGridViewTextBoxColumn
        '
        Me.位置DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.位置DataGridViewTextBoxColumn.DataPropertyName = "位置"
        resources.ApplyResources(Me.位置DataGridViewTextBoxColumn, "位置DataGridViewTextBoxColumn")
        Me.位置DataGridViewTextBoxColumn.Name = "位置DataGridViewTextBoxColumn"
        '
        'オフセットDataGridViewTextBoxColumn
        '
        Me.オフセットDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.オフセットDataGridViewTextBoxColumn.DataPropertyName = "オフセット"
        Me.オフセットDataGridViewTextBoxColumn.FillWeight = 80.0!
        resources.ApplyResources(Me.オフセットDataGridViewTextBoxColumn, "オフセットDataGridViewTextBoxColumn")
        Me.オフセットDataGridViewTextBoxColumn.Name = "オフセットDataGridViewTextBoxColumn"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1, Me.DataTable2, Me.DataTable3})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.Position, Me.Offset, Me.DataColumn1})
        Me.DataTable1.TableName = "tblLinTable"
        '
        'Position
        '
        Me.Position.ColumnName = "位置"
        '
        'Offset
        '
        Me.Offset.ColumnName = "オフセット"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Index"
        '
        'DataTable2
        '
        Me.DataTable2.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5})
        Me.DataTable2.TableName = "tblLog"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Index"
        Me.DataColumn2.DataType = GetType(Integer)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Temp"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Pos_um"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Pos_time"
        '
        'DataTable3
        '
        Me.DataTable3.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn6, Me.DataColumn7, Me.DataColumn8})
        Me.DataTable3.TableName = "tblMonitor"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "Magnet"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "Position"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "Velocity"
        '
        'pnlLinearity
        '
        resources.ApplyResources(Me.pnlLinearity, "pnlLinearity")
        Me.pnlLinearity.Controls.Add(Me.btnReadLinTable)
        Me.pnlLinearity.Controls.Add(Me.btnWriteLinTable)
        Me.pnlLinearity.Controls.Add(Me.btnMakeLinTable)
        Me.pnlLinearity.Controls.Add(Me.btnSaveLinTable)
        Me.pnlLinearity.Name = "pnlLinearity"
        '
        'btnReadLinTable
        '
        resources.ApplyResources(Me.btnReadLinTable, "btnReadLinTable")
        Me.btnReadLinTable.Name = "btnReadLinTable"
        '
        'btnWriteLinTable
        '
        resources.ApplyResources(Me.btnWriteLinTable, "btnWriteLinTable")
        Me.btnWriteLinTable.Name = "btnWriteLinTable"
        '
        'btnMakeLinTable
        '
        resources.ApplyResources(Me.btnMakeLinTable, "btnMakeLinTable")
        Me.btnMakeLinTable.Name = "btnMakeLinTable"
        '
        'btnSaveLinTable
        '
        resources.ApplyResources(Me.btnSaveLinTable, "btnSaveLinTable")
        Me.btnSaveLinTable.Name = "btnSaveLinTable"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.DataGridView2)
        Me.TabPage3.Controls.Add(Me.pnlLog)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoGenerateColumns = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexDataGridViewTextBoxColumn1, Me.TempDataGridViewTextBoxColumn, Me.PosumDataGridViewTextBoxColumn, Me.PostimeDataGridViewTextBoxColumn})
        Me.DataGridView2.DataMember = "tblLog"
        Me.DataGridView2.DataSource = Me.DataSet1
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 21
        '
        'IndexDataGridViewTextBoxColumn1
        '
        Me.IndexDataGridViewTextBoxColumn1.DataPropertyName = "Index"
        resources.ApplyResources(Me.IndexDataGridViewTextBoxColumn1, "IndexDataGridViewTextBoxColumn1")
        Me.IndexDataGridViewTextBoxColumn1.Name = "IndexDataGridViewTextBoxColumn1"
        Me.IndexDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TempDataGridViewTextBoxColumn
        '
        Me.TempDataGridViewTextBoxColumn.DataPropertyName = "Temp"
        resources.ApplyResources(Me.TempDataGridViewTextBoxColumn, "TempDataGridViewTextBoxColumn")
        Me.TempDataGridViewTextBoxColumn.Name = "TempDataGridViewTextBoxColumn"
        Me.TempDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PosumDataGridViewTextBoxColumn
        '
        Me.PosumDataGridViewTextBoxColumn.DataPropertyName = "Pos_um"
        resources.ApplyResources(Me.PosumDataGridViewTextBoxColumn, "PosumDataGridViewTextBoxColumn")
        Me.PosumDataGridViewTextBoxColumn.Name = "PosumDataGridViewTextBoxColumn"
        Me.PosumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PostimeDataGridViewTextBoxColumn
        '
        Me.PostimeDataGridViewTextBoxColumn.DataPropertyName = "Pos_time"
        resources.ApplyResources(Me.PostimeDataGridViewTextBoxColumn, "PostimeDataGridViewTextBoxColumn")
        Me.PostimeDataGridViewTextBoxColumn.Name = "PostimeDataGridViewTextBoxColumn"
        Me.PostimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'pnlLog
        '
        resources.ApplyResources(Me.pnlLog, "pnlLog")
        Me.pnlLog.Controls.Add(Me.Label12)
        Me.pnlLog.Controls.Add(Me.Label11)
        Me.pnlLog.Controls.Add(Me.nudCycle)
        Me.pnlLog.Controls.Add(Me.chkEnableLog)
        Me.pnlLog.Name = "pnlLog"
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
        'nudCycle
        '
        resources.ApplyResources(Me.nudCycle, "nudCycle")
        Me.nudCycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCycle.Name = "nudCycle"
        Me.nudCycle.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkEnableLog
        '
        resources.ApplyResources(Me.chkEnableLog, "chkEnableLog")
        Me.chkEnableLog.Name = "chkEnableLog"
        Me.chkEnableLog.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList1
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
        resources.ApplyResources(Me.btnSearchSlave, "btnSearchSlave")
        Me.btnSearchSlave.Name = "btnSearchSlave"
        Me.btnSearchSlave.Tag = "0"
        Me.btnSearchSlave.UseVisualStyleBackColor = True
        '
        'lblConnection
        '
        resources.ApplyResources(Me.lblConnection, "lblConnection")
        Me.lblConnection.BackColor = System.Drawing.Color.LightCoral
        Me.lblConnection.Name = "lblConnection"
        '
        'pnlPrm
        '
        resources.ApplyResources(Me.pnlPrm, "pnlPrm")
        Me.pnlPrm.Controls.Add(Me.lblConnection)
        Me.pnlPrm.Controls.Add(Me.ListView1)
        Me.pnlPrm.Controls.Add(Me.btnSearchSlave)
        Me.pnlPrm.Controls.Add(Me.btnStart)
        Me.pnlPrm.Name = "pnlPrm"
        '
        'cmbDiagResolution
        '
        resources.ApplyResources(Me.cmbDiagResolution, "cmbDiagResolution")
        Me.cmbDiagResolution.Items.AddRange(New Object() {resources.GetString("cmbDiagResolution.Items"), resources.GetString("cmbDiagResolution.Items1"), resources.GetString("cmbDiagResolution.Items2"), resources.GetString("cmbDiagResolution.Items3")})
        Me.cmbDiagResolution.Name = "cmbDiagResolution"
        '
        'frmEtherNetIP
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlPrm)
        Me.Controls.Add(Me.tbMonitor)
        Me.Name = "frmEtherNetIP"
        Me.tbMonitor.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlMonitor.ResumeLayout(False)
        Me.pnlMonitor.PerformLayout()
        Me.tpFactory.ResumeLayout(False)
        Me.tpFactory.PerformLayout()
        Me.gpbTC.ResumeLayout(False)
        Me.gpbTC.PerformLayout()
        CType(Me.nudTC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTC0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFactory.ResumeLayout(False)
        CType(Me.nudZeroOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroGY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDefaultMask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSerial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFullOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudvTf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMagnetNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudResolution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLinearity.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLog.ResumeLayout(False)
        Me.pnlLog.PerformLayout()
        CType(Me.nudCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnZeroSet As System.Windows.Forms.Button
    Friend WithEvents btnFullSet As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbMonitor As System.Windows.Forms.TabControl
    Friend WithEvents tpFactory As System.Windows.Forms.TabPage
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
    Friend WithEvents cmbSampling As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblSpeedValue As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblPositionValue As System.Windows.Forms.Label
    Friend WithEvents lblGYTime As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlMonitor As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudZeroOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkDiffMeasurement As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkZeroOutonError As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkEnableLinearity As System.Windows.Forms.CheckBox
    Friend WithEvents chkXTDC2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkXTDC1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkXFactory As System.Windows.Forms.CheckBox
    Friend WithEvents chkXCommState As System.Windows.Forms.CheckBox
    Friend WithEvents chkXMagnetError As System.Windows.Forms.CheckBox
    Friend WithEvents lblMACAddress As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnMakeLinTable As System.Windows.Forms.Button
    Friend WithEvents btnSaveLinTable As System.Windows.Forms.Button
    Friend WithEvents btnWriteLinTable As System.Windows.Forms.Button
    Friend WithEvents btnReadLinTable As System.Windows.Forms.Button
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents Position As System.Data.DataColumn
    Friend WithEvents Offset As System.Data.DataColumn
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlLinearity As System.Windows.Forms.Panel
    Friend WithEvents IndexDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 位置DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents オフセットDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTemperature As System.Windows.Forms.Label
    Friend WithEvents DataTable2 As System.Data.DataTable
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents IndexDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TempDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PostimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkEnableLog As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents nudCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlFactory As System.Windows.Forms.Panel
    Friend WithEvents DataTable3 As System.Data.DataTable
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents nudTC2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTC3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTC0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTC1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbTC As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents nudMagnetNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudResolution As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDataFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnSendApp As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudvTf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
End Class
