<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserView_AB937J
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserView_AB937J))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.chkErrorChecksum1 = New System.Windows.Forms.CheckBox
        Me.chkErrorMagnet1 = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblMoniU1 = New System.Windows.Forms.Label
        Me.lblDigital1 = New System.Windows.Forms.Label
        Me.tmSync = New System.Windows.Forms.Timer(Me.components)
        Me.chkHasConnection = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbUResolution1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudUdFull1 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.gpbMonitor1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSensorBin1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkChEnable1 = New System.Windows.Forms.CheckBox
        Me.chkDirection1 = New System.Windows.Forms.CheckBox
        Me.chkACEnable1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkErrorTDC1 = New System.Windows.Forms.CheckBox
        Me.chkErrorAC1 = New System.Windows.Forms.CheckBox
        Me.chkWireFault1 = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbMonitor = New System.Windows.Forms.TabPage
        Me.gpbMonitor2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkChEnable2 = New System.Windows.Forms.CheckBox
        Me.chkDirection2 = New System.Windows.Forms.CheckBox
        Me.chkACEnable2 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkErrorTDC2 = New System.Windows.Forms.CheckBox
        Me.chkErrorAC2 = New System.Windows.Forms.CheckBox
        Me.chkErrorChecksum2 = New System.Windows.Forms.CheckBox
        Me.chkWireFault2 = New System.Windows.Forms.CheckBox
        Me.chkErrorMagnet2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblSensorBin2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMoniU2 = New System.Windows.Forms.Label
        Me.lblDigital2 = New System.Windows.Forms.Label
        Me.tbDigital = New System.Windows.Forms.TabPage
        Me.pnlDigital = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.nudUSerialNo2 = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudUCZero2 = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbUResolution2 = New System.Windows.Forms.ComboBox
        Me.nudUCFull2 = New System.Windows.Forms.NumericUpDown
        Me.nudUdFull2 = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.nudUSerialNo1 = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudUCZero1 = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudUCFull1 = New System.Windows.Forms.NumericUpDown
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.nudSerialNo = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.nudFMask2 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.nudFCZero2 = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudFCFull2 = New System.Windows.Forms.NumericUpDown
        Me.nudFdFull2 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.nudFMask1 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudFCZero1 = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.nudFCFull1 = New System.Windows.Forms.NumericUpDown
        Me.nudFdFull1 = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.AB937J_Lib1 = New AB937J_CommLibrary.AB937J_Lib
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        CType(Me.nudUdFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbMonitor1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbMonitor.SuspendLayout()
        Me.gpbMonitor2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbDigital.SuspendLayout()
        Me.pnlDigital.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudUSerialNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUCZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUCFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudUSerialNo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUCZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUCFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudSerialNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudFMask2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFCZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFCFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFdFull2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudFMask1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFCZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFCFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFdFull1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem7, Me.MenuItem2, Me.MenuItem8})
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        '
        'chkErrorChecksum1
        '
        resources.ApplyResources(Me.chkErrorChecksum1, "chkErrorChecksum1")
        Me.chkErrorChecksum1.Name = "chkErrorChecksum1"
        '
        'chkErrorMagnet1
        '
        resources.ApplyResources(Me.chkErrorMagnet1, "chkErrorMagnet1")
        Me.chkErrorMagnet1.Name = "chkErrorMagnet1"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'lblMoniU1
        '
        Me.lblMoniU1.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblMoniU1, "lblMoniU1")
        Me.lblMoniU1.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniU1.Name = "lblMoniU1"
        '
        'lblDigital1
        '
        Me.lblDigital1.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblDigital1, "lblDigital1")
        Me.lblDigital1.ForeColor = System.Drawing.Color.Lime
        Me.lblDigital1.Name = "lblDigital1"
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
        'cmbUResolution1
        '
        resources.ApplyResources(Me.cmbUResolution1, "cmbUResolution1")
        Me.cmbUResolution1.Items.AddRange(New Object() {resources.GetString("cmbUResolution1.Items"), resources.GetString("cmbUResolution1.Items1"), resources.GetString("cmbUResolution1.Items2"), resources.GetString("cmbUResolution1.Items3"), resources.GetString("cmbUResolution1.Items4"), resources.GetString("cmbUResolution1.Items5"), resources.GetString("cmbUResolution1.Items6"), resources.GetString("cmbUResolution1.Items7")})
        Me.cmbUResolution1.Name = "cmbUResolution1"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'nudUdFull1
        '
        resources.ApplyResources(Me.nudUdFull1, "nudUdFull1")
        Me.nudUdFull1.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudUdFull1.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudUdFull1.Name = "nudUdFull1"
        Me.nudUdFull1.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'gpbMonitor1
        '
        Me.gpbMonitor1.Controls.Add(Me.Label1)
        Me.gpbMonitor1.Controls.Add(Me.lblSensorBin1)
        Me.gpbMonitor1.Controls.Add(Me.GroupBox2)
        Me.gpbMonitor1.Controls.Add(Me.GroupBox1)
        Me.gpbMonitor1.Controls.Add(Me.Label27)
        Me.gpbMonitor1.Controls.Add(Me.lblMoniU1)
        Me.gpbMonitor1.Controls.Add(Me.lblDigital1)
        resources.ApplyResources(Me.gpbMonitor1, "gpbMonitor1")
        Me.gpbMonitor1.Name = "gpbMonitor1"
        Me.gpbMonitor1.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblSensorBin1
        '
        Me.lblSensorBin1.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSensorBin1, "lblSensorBin1")
        Me.lblSensorBin1.ForeColor = System.Drawing.Color.Lime
        Me.lblSensorBin1.Name = "lblSensorBin1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkChEnable1)
        Me.GroupBox2.Controls.Add(Me.chkDirection1)
        Me.GroupBox2.Controls.Add(Me.chkACEnable1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkChEnable1
        '
        resources.ApplyResources(Me.chkChEnable1, "chkChEnable1")
        Me.chkChEnable1.Name = "chkChEnable1"
        '
        'chkDirection1
        '
        resources.ApplyResources(Me.chkDirection1, "chkDirection1")
        Me.chkDirection1.Name = "chkDirection1"
        '
        'chkACEnable1
        '
        resources.ApplyResources(Me.chkACEnable1, "chkACEnable1")
        Me.chkACEnable1.Name = "chkACEnable1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkErrorTDC1)
        Me.GroupBox1.Controls.Add(Me.chkErrorAC1)
        Me.GroupBox1.Controls.Add(Me.chkErrorChecksum1)
        Me.GroupBox1.Controls.Add(Me.chkWireFault1)
        Me.GroupBox1.Controls.Add(Me.chkErrorMagnet1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkErrorTDC1
        '
        resources.ApplyResources(Me.chkErrorTDC1, "chkErrorTDC1")
        Me.chkErrorTDC1.Name = "chkErrorTDC1"
        '
        'chkErrorAC1
        '
        resources.ApplyResources(Me.chkErrorAC1, "chkErrorAC1")
        Me.chkErrorAC1.Name = "chkErrorAC1"
        '
        'chkWireFault1
        '
        resources.ApplyResources(Me.chkWireFault1, "chkWireFault1")
        Me.chkWireFault1.Name = "chkWireFault1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbMonitor)
        Me.TabControl1.Controls.Add(Me.tbDigital)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tbMonitor
        '
        Me.tbMonitor.Controls.Add(Me.gpbMonitor2)
        Me.tbMonitor.Controls.Add(Me.gpbMonitor1)
        resources.ApplyResources(Me.tbMonitor, "tbMonitor")
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.UseVisualStyleBackColor = True
        '
        'gpbMonitor2
        '
        Me.gpbMonitor2.Controls.Add(Me.GroupBox4)
        Me.gpbMonitor2.Controls.Add(Me.GroupBox5)
        Me.gpbMonitor2.Controls.Add(Me.Label5)
        Me.gpbMonitor2.Controls.Add(Me.lblSensorBin2)
        Me.gpbMonitor2.Controls.Add(Me.Label4)
        Me.gpbMonitor2.Controls.Add(Me.lblMoniU2)
        Me.gpbMonitor2.Controls.Add(Me.lblDigital2)
        resources.ApplyResources(Me.gpbMonitor2, "gpbMonitor2")
        Me.gpbMonitor2.Name = "gpbMonitor2"
        Me.gpbMonitor2.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkChEnable2)
        Me.GroupBox4.Controls.Add(Me.chkDirection2)
        Me.GroupBox4.Controls.Add(Me.chkACEnable2)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkChEnable2
        '
        resources.ApplyResources(Me.chkChEnable2, "chkChEnable2")
        Me.chkChEnable2.Name = "chkChEnable2"
        '
        'chkDirection2
        '
        resources.ApplyResources(Me.chkDirection2, "chkDirection2")
        Me.chkDirection2.Name = "chkDirection2"
        '
        'chkACEnable2
        '
        resources.ApplyResources(Me.chkACEnable2, "chkACEnable2")
        Me.chkACEnable2.Name = "chkACEnable2"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkErrorTDC2)
        Me.GroupBox5.Controls.Add(Me.chkErrorAC2)
        Me.GroupBox5.Controls.Add(Me.chkErrorChecksum2)
        Me.GroupBox5.Controls.Add(Me.chkWireFault2)
        Me.GroupBox5.Controls.Add(Me.chkErrorMagnet2)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkErrorTDC2
        '
        resources.ApplyResources(Me.chkErrorTDC2, "chkErrorTDC2")
        Me.chkErrorTDC2.Name = "chkErrorTDC2"
        '
        'chkErrorAC2
        '
        resources.ApplyResources(Me.chkErrorAC2, "chkErrorAC2")
        Me.chkErrorAC2.Name = "chkErrorAC2"
        '
        'chkErrorChecksum2
        '
        resources.ApplyResources(Me.chkErrorChecksum2, "chkErrorChecksum2")
        Me.chkErrorChecksum2.Name = "chkErrorChecksum2"
        '
        'chkWireFault2
        '
        resources.ApplyResources(Me.chkWireFault2, "chkWireFault2")
        Me.chkWireFault2.Name = "chkWireFault2"
        '
        'chkErrorMagnet2
        '
        resources.ApplyResources(Me.chkErrorMagnet2, "chkErrorMagnet2")
        Me.chkErrorMagnet2.Name = "chkErrorMagnet2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblSensorBin2
        '
        Me.lblSensorBin2.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSensorBin2, "lblSensorBin2")
        Me.lblSensorBin2.ForeColor = System.Drawing.Color.Lime
        Me.lblSensorBin2.Name = "lblSensorBin2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblMoniU2
        '
        Me.lblMoniU2.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblMoniU2, "lblMoniU2")
        Me.lblMoniU2.ForeColor = System.Drawing.Color.Lime
        Me.lblMoniU2.Name = "lblMoniU2"
        '
        'lblDigital2
        '
        Me.lblDigital2.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblDigital2, "lblDigital2")
        Me.lblDigital2.ForeColor = System.Drawing.Color.Lime
        Me.lblDigital2.Name = "lblDigital2"
        '
        'tbDigital
        '
        Me.tbDigital.Controls.Add(Me.pnlDigital)
        resources.ApplyResources(Me.tbDigital, "tbDigital")
        Me.tbDigital.Name = "tbDigital"
        Me.tbDigital.UseVisualStyleBackColor = True
        '
        'pnlDigital
        '
        Me.pnlDigital.Controls.Add(Me.GroupBox6)
        Me.pnlDigital.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.pnlDigital, "pnlDigital")
        Me.pnlDigital.Name = "pnlDigital"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.nudUSerialNo2)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.nudUCZero2)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.cmbUResolution2)
        Me.GroupBox6.Controls.Add(Me.nudUCFull2)
        Me.GroupBox6.Controls.Add(Me.nudUdFull2)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label28)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'nudUSerialNo2
        '
        resources.ApplyResources(Me.nudUSerialNo2, "nudUSerialNo2")
        Me.nudUSerialNo2.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUSerialNo2.Minimum = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.nudUSerialNo2.Name = "nudUSerialNo2"
        Me.nudUSerialNo2.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'nudUCZero2
        '
        resources.ApplyResources(Me.nudUCZero2, "nudUCZero2")
        Me.nudUCZero2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudUCZero2.Name = "nudUCZero2"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'cmbUResolution2
        '
        resources.ApplyResources(Me.cmbUResolution2, "cmbUResolution2")
        Me.cmbUResolution2.Items.AddRange(New Object() {resources.GetString("cmbUResolution2.Items"), resources.GetString("cmbUResolution2.Items1"), resources.GetString("cmbUResolution2.Items2"), resources.GetString("cmbUResolution2.Items3"), resources.GetString("cmbUResolution2.Items4"), resources.GetString("cmbUResolution2.Items5"), resources.GetString("cmbUResolution2.Items6"), resources.GetString("cmbUResolution2.Items7")})
        Me.cmbUResolution2.Name = "cmbUResolution2"
        '
        'nudUCFull2
        '
        resources.ApplyResources(Me.nudUCFull2, "nudUCFull2")
        Me.nudUCFull2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudUCFull2.Name = "nudUCFull2"
        '
        'nudUdFull2
        '
        resources.ApplyResources(Me.nudUdFull2, "nudUdFull2")
        Me.nudUdFull2.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudUdFull2.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudUdFull2.Name = "nudUdFull2"
        Me.nudUdFull2.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudUSerialNo1)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.nudUCZero1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.cmbUResolution1)
        Me.GroupBox3.Controls.Add(Me.nudUCFull1)
        Me.GroupBox3.Controls.Add(Me.nudUdFull1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudUSerialNo1
        '
        resources.ApplyResources(Me.nudUSerialNo1, "nudUSerialNo1")
        Me.nudUSerialNo1.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudUSerialNo1.Minimum = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.nudUSerialNo1.Name = "nudUSerialNo1"
        Me.nudUSerialNo1.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'nudUCZero1
        '
        resources.ApplyResources(Me.nudUCZero1, "nudUCZero1")
        Me.nudUCZero1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudUCZero1.Name = "nudUCZero1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'nudUCFull1
        '
        resources.ApplyResources(Me.nudUCFull1, "nudUCFull1")
        Me.nudUCFull1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudUCFull1.Name = "nudUCFull1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudSerialNo)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudSerialNo
        '
        resources.ApplyResources(Me.nudSerialNo, "nudSerialNo")
        Me.nudSerialNo.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudSerialNo.Name = "nudSerialNo"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.nudFMask2)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.nudFCZero2)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.nudFCFull2)
        Me.GroupBox7.Controls.Add(Me.nudFdFull2)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'nudFMask2
        '
        resources.ApplyResources(Me.nudFMask2, "nudFMask2")
        Me.nudFMask2.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFMask2.Name = "nudFMask2"
        Me.nudFMask2.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'nudFCZero2
        '
        resources.ApplyResources(Me.nudFCZero2, "nudFCZero2")
        Me.nudFCZero2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFCZero2.Name = "nudFCZero2"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'nudFCFull2
        '
        resources.ApplyResources(Me.nudFCFull2, "nudFCFull2")
        Me.nudFCFull2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFCFull2.Name = "nudFCFull2"
        '
        'nudFdFull2
        '
        resources.ApplyResources(Me.nudFdFull2, "nudFdFull2")
        Me.nudFdFull2.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFdFull2.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudFdFull2.Name = "nudFdFull2"
        Me.nudFdFull2.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.nudFMask1)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.nudFCZero1)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.nudFCFull1)
        Me.GroupBox8.Controls.Add(Me.nudFdFull1)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.Label34)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'nudFMask1
        '
        resources.ApplyResources(Me.nudFMask1, "nudFMask1")
        Me.nudFMask1.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFMask1.Name = "nudFMask1"
        Me.nudFMask1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'nudFCZero1
        '
        resources.ApplyResources(Me.nudFCZero1, "nudFCZero1")
        Me.nudFCZero1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFCZero1.Name = "nudFCZero1"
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
        'nudFCFull1
        '
        resources.ApplyResources(Me.nudFCFull1, "nudFCFull1")
        Me.nudFCFull1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFCFull1.Name = "nudFCFull1"
        '
        'nudFdFull1
        '
        resources.ApplyResources(Me.nudFdFull1, "nudFdFull1")
        Me.nudFdFull1.Maximum = New Decimal(New Integer() {8000000, 0, 0, 0})
        Me.nudFdFull1.Minimum = New Decimal(New Integer() {8000000, 0, 0, -2147483648})
        Me.nudFdFull1.Name = "nudFdFull1"
        Me.nudFdFull1.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'AB937J_Lib1
        '
        Me.AB937J_Lib1.ComPortNumber = "COM1"
        resources.ApplyResources(Me.AB937J_Lib1, "AB937J_Lib1")
        Me.AB937J_Lib1.Name = "AB937J_Lib1"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'frmUserView_AB937J
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AB937J_Lib1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.chkHasConnection)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmUserView_AB937J"
        CType(Me.nudUdFull1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbMonitor1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbMonitor.ResumeLayout(False)
        Me.gpbMonitor2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.tbDigital.ResumeLayout(False)
        Me.pnlDigital.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudUSerialNo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUCZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUCFull2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdFull2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudUSerialNo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUCZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUCFull1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.nudSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudFMask2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFCZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFCFull2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFdFull2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudFMask1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFCZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFCFull1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFdFull1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents chkErrorChecksum1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorMagnet1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblMoniU1 As System.Windows.Forms.Label
    Friend WithEvents tmSync As System.Windows.Forms.Timer
    Friend WithEvents chkHasConnection As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gpbMonitor1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDigital1 As System.Windows.Forms.Label
    Private WithEvents nudUdFull1 As System.Windows.Forms.NumericUpDown
    Private WithEvents cmbUResolution1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbMonitor As System.Windows.Forms.TabPage
    Friend WithEvents tbDigital As System.Windows.Forms.TabPage
    Friend WithEvents pnlDigital As System.Windows.Forms.Panel
    Friend WithEvents nudUCFull1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUCZero1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkWireFault1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorAC1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkChEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirection1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkACEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gpbMonitor2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMoniU2 As System.Windows.Forms.Label
    Friend WithEvents lblDigital2 As System.Windows.Forms.Label
    Friend WithEvents AB937J_Lib1 As AB937J_CommLibrary.AB937J_Lib
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents lblSensorBin1 As System.Windows.Forms.Label
    Friend WithEvents lblSensorBin2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents nudUSerialNo1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents nudUSerialNo2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudUCZero2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents cmbUResolution2 As System.Windows.Forms.ComboBox
    Friend WithEvents nudUCFull2 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudUdFull2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkErrorTDC1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkChEnable2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirection2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkACEnable2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkErrorTDC2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorAC2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorChecksum2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWireFault2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorMagnet2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents nudFCZero2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudFCFull2 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFdFull2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents nudFCZero1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudFCFull1 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFdFull1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudSerialNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents nudFMask2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents nudFMask1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
