' Runs the main window of a host tool for a sensor reached through VELNELIO.LiSP.USB. On load it
' searches the RS232c line for a device, opens it, and starts tmSync. Each tick pings the sensor.
' On the first answer after a loss, it reads the versions, rebuilds the control lists for that
' firmware and downloads all parameters, then it refreshes the monitor labels from live status.
' GYcfg, IsConnect, UpdateParam and the tmSync interval are shared by the tick and the button
' handlers. A handler that writes several values stops the timer and sets UpdateParam first, so
' polling cannot interleave with the write.
Imports System.IO.Ports
Imports System.Threading
Imports VELNELIO.LiSP.USB
Imports System.IO
Imports VELNELIO.LiSP
Imports VELNELIO.LiSP.Common

Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public ForceJapanese As Boolean

    ''' <summary>
    ''' Holds designer-created components that need disposal; Dispose releases them only when called
    ''' with disposing True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' LoadConfig has to run before InitializeComponent because the designer code loads localized
    ''' texts for whatever UI culture is current at that moment; setting the culture afterwards
    ''' would leave the already created controls in the old language.
    ''' </summary>
    Public Sub New()
        'Load Config (SavePath, the language, ...)
        LoadConfig()
        ' Without AutoLang the texts follow the language of the options; with it, the system's.
        If Not AutoLang Then
            ' Only CurrentUICulture changes, so resource lookup follows Enlang while number and
            ' date formatting in Format calls keep the thread's regional culture.
            Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(If(Enlang, "en", "ja-JP"))
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is False, only the base class cleanup runs and the component container is
    ''' left alone.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    Friend WithEvents cmbSamplingRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents gpbChannel2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents gpbChannel1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMagnet As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents stbMain As System.Windows.Forms.StatusBar
    Friend WithEvents stbpConnection As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileLoad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileQuit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuComm As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbSync As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gpbSSI As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblLogicPolarity As System.Windows.Forms.Label
    Friend WithEvents cmbLogicPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents chkQuadEncoder As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSI As System.Windows.Forms.CheckBox
    Friend WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents mnuCommReset As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDD_Coding As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDD_Func As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudZeroOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFullOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblSpl2 As System.Windows.Forms.Label
    Friend WithEvents lblSpl1 As System.Windows.Forms.Label
    Friend WithEvents chkErrorChecksum As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorWire As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorMagnet As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblMoniU1 As System.Windows.Forms.Label
    Friend WithEvents lblMoni1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its Interval is both the sampling period, copied into SmpRate on load, and the 100 ms retry
    ''' period used while the sensor does not answer.
    ''' </summary>
    Friend WithEvents tmSync As System.Windows.Forms.Timer
    Friend WithEvents chkHasConnection As System.Windows.Forms.CheckBox
    Friend WithEvents lblSmpRate As System.Windows.Forms.Label
    Friend WithEvents mnuCommAllUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents btnSetZero As System.Windows.Forms.Button
    Friend WithEvents btnSetFull As System.Windows.Forms.Button
    Friend WithEvents mnuSetting As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gpbQuad As System.Windows.Forms.GroupBox
    Friend WithEvents cmbQuadFreq As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAnalogAVG1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAnalogAVG2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudStartMASK As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog1 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOutAnalog As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutDigital As System.Windows.Forms.CheckBox
    Friend WithEvents nudFullGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZeroGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudaZero1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudaGain1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudaGain2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudaZero2 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The msg labels are never shown as monitors; their localized Text is the message source for
    ''' MsgBox and the status bar panel.
    ''' </summary>
    Friend WithEvents msgSamplingLimit As System.Windows.Forms.Label
    Friend WithEvents msgSlaveNotFound As System.Windows.Forms.Label
    Friend WithEvents msgLineNotFound As System.Windows.Forms.Label
    Friend WithEvents msgConnect As System.Windows.Forms.Label
    Friend WithEvents msgDisconnect As System.Windows.Forms.Label
    Friend WithEvents msgCommError As System.Windows.Forms.Label
    Friend WithEvents msgCommComplete As System.Windows.Forms.Label
    Friend WithEvents mnuTestCommTest As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTest As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTestSaveData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTestLoadData As System.Windows.Forms.MenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudVel1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVel2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbFunction1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFunction2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudUaFull1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUaZero1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUaZero2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudUaFull2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents lblULogicPolarity As System.Windows.Forms.Label
    Friend WithEvents tbFactory As System.Windows.Forms.TabPage
    Friend WithEvents tbUser As System.Windows.Forms.TabPage
    Friend WithEvents tbMonitor As System.Windows.Forms.TabPage
    Friend WithEvents tbBasic As System.Windows.Forms.TabPage
    Friend WithEvents tbAnalog As System.Windows.Forms.TabPage
    Friend WithEvents tbDigital As System.Windows.Forms.TabPage
    Friend WithEvents cmbULogicPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents nudUZeroOUT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUFullOUT As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbUDD_Coding As System.Windows.Forms.ComboBox
    Friend WithEvents mnuCommAllDownload As System.Windows.Forms.MenuItem
    Friend WithEvents btnCopyF2U As System.Windows.Forms.Button
    Friend WithEvents lblCalDZero As System.Windows.Forms.Label
    Friend WithEvents lblCalDFull As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblLispversion As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cmbUResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents chkNoiseCancel As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents chkZeroOnError As System.Windows.Forms.CheckBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents chkErrorTDC As System.Windows.Forms.CheckBox
    Friend WithEvents cmbUSync As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cmbUQuadFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents chkUSSI_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents chkUQuadEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableLinearity As System.Windows.Forms.CheckBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkFactoryAlarmPol As System.Windows.Forms.CheckBox
    Friend WithEvents lblFirmware As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents chkErrorAC As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents nudUFullGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUZeroGY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents gpbUCommon As System.Windows.Forms.GroupBox
    Friend WithEvents gpbUDigital As System.Windows.Forms.GroupBox
    Friend WithEvents gpbUAnalog As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents chkUEnableLinearity As System.Windows.Forms.CheckBox
    Friend WithEvents chkUIgnoreAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkUNoiseCancel As System.Windows.Forms.CheckBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents chkUZeroOnError As System.Windows.Forms.CheckBox
    Friend WithEvents cmbUSampling As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents tblSampling As System.Data.DataTable
    Friend WithEvents ID As System.Data.DataColumn
    Friend WithEvents Sampling As System.Data.DataColumn
    Friend WithEvents chkToggleAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents chkUToggleAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents txtDD_Coding As System.Windows.Forms.TextBox
    Friend WithEvents txtLogicPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtULogicPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtUDD_Coding As System.Windows.Forms.TextBox
    Friend WithEvents mnuReport As System.Windows.Forms.MenuItem
    Friend WithEvents chkInitAbsOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkUInitAbsOut As System.Windows.Forms.CheckBox
    Friend WithEvents cmbssibit As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbUssibit As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents chkVelretiaCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents chkUVelretiaCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents chkUserAlarmPol As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkUZeroR1check As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents chkZeroR1check As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents chkZeroR5check As System.Windows.Forms.CheckBox
    Friend WithEvents chkZeroR2check As System.Windows.Forms.CheckBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents chkUZeroR5check As System.Windows.Forms.CheckBox
    Friend WithEvents chkUZeroR2check As System.Windows.Forms.CheckBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents IC_MCB As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaxError As System.Windows.Forms.CheckBox
    Friend WithEvents chkUMaxError As System.Windows.Forms.CheckBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmbExaParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cmbUExaParity As System.Windows.Forms.ComboBox
    Friend WithEvents chkErrorBit As System.Windows.Forms.CheckBox
    Friend WithEvents chkUErrorBit As System.Windows.Forms.CheckBox
    Friend WithEvents LinRead As System.Windows.Forms.MenuItem
    Friend WithEvents LinWrite As System.Windows.Forms.MenuItem
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents chkFTipMask As System.Windows.Forms.CheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents chkUTipMask As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutUART As System.Windows.Forms.CheckBox
    Friend WithEvents UGYfile As System.Windows.Forms.Button
    Friend WithEvents Label73 As System.Windows.Forms.Label

    ''' <summary>
    ''' False until the first successful ping. The change from False to True in tmSync_Tick triggers
    ''' the firmware-dependent rebuild and the full download, so setting it from outside changes
    ''' when that happens.
    ''' </summary>
    Public IsConnect As Boolean   'Variable for connected status
    Private Serial As String      'Serial no of the device connected
    ''' <summary>
    ''' Created in frmHome_Load; every read and write of sensor data in this form goes through it,
    ''' and frmHome_Closing resets and disposes it.
    ''' </summary>
    Private GYcfg As VELNELIO.LiSP.USB 'USB comm. Object instance

    ''' <summary>
    ''' While True, tmSync_Tick returns at once, so no ping or monitor read is sent between the
    ''' steps of a write such as btnCopyF2U_Click.
    ''' </summary>
    Private UpdateParam As Boolean
    ''' <summary>
    ''' Holds the designer's tmSync interval, because the disconnected branch overwrites the
    ''' interval with 100 and the connected branch needs the original value back.
    ''' </summary>
    Dim SmpRate As Integer        'Sampling Rate

    Dim OrgFileName As String
    ''' <summary>
    ''' Rebuilt on every reconnection because its contents depend on FirmVersion, which is only
    ''' known after a successful ping.
    ''' </summary>
    Dim VerifyControls As ArrayList
    Dim UVerifyControls As ArrayList

    Public GUI As Boolean 'True when Comm through USB
    Public CommCableType As VELNELIO.LiSP.USB.CommHardware
    Public FirmVersion As Decimal
    ''' <summary>
    ''' Set back to 0 on every successful ping.
    ''' </summary>
    Dim Disconnect_Delay As Integer 'Time delay (counter) before Form Disconnect checking
    ''' <summary>
    ''' Compared against 20 in lispver to decide whether a firmware version can be read at all.
    ''' </summary>
    Public LispVersion As Long
    Dim sw As StreamWriter

    Dim Skip As Integer
    Public uPitch As Long
    Public uaddPitch As Long
    Public uaddsto As Long
    ''' <summary>
    ''' Both tables get 100 entries (indexes 0 to 99) in frmHome_Load.
    ''' </summary>
    Public lin_tab_COMP() As Integer
    Public lin_tab_BASE() As Integer
    Public dtSet As DataSet1

    Dim lispResolution As Boolean  'used for checking of LiSP Resolution
    Dim zeroR1 As Boolean  'used for checking the status of zeroing the reserved bits in TabPage Logic Polarity
    Dim zeroR2 As Boolean  'used for checking the status of zeroing the reserved bits in TabPage Logic Polarity
    Dim zeroR5 As Boolean  'used for checking the status of zeroing the reserved bits in TabPage Logic Polarity
    Dim zeroUresolution As Boolean  'used for checking of LiSP Absolute Resolution
    Dim zeroU2resolution As Boolean  'used for checking of LiSP Absolute Resolution
    Dim zeroU5resolution As Boolean  'used for checking of LiSP Absolute Resolution

    ''' <summary>
    ''' Factory-side counterparts of the user flags above; zeroFreso fills them from chkZeroR1check,
    ''' chkZeroR2check and chkZeroR5check.
    ''' </summary>
    Dim zeroFresolution As Boolean  'used for checking of LiSP Absolute Resolution
    Dim zeroF2resolution As Boolean  'used for checking of LiSP Absolute Resolution
    Dim zeroF5resolution As Boolean  'used for checking of LiSP Absolute Resolution

    Private Sub frmHome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GUI = True
        ' Captured before the first tick, because a tick without an answer lowers tmSync.Interval
        ' to 100.
        SmpRate = tmSync.Interval
        GYcfg = New VELNELIO.LiSP.USB
        VerifyControls = New ArrayList
        UVerifyControls = New ArrayList
        dtSet = New DataSet1
        ' ReDim with upper bound 99 gives 100 elements, index 0 included.
        ReDim lin_tab_BASE(99)
        ReDim lin_tab_COMP(99)
        ' FirmVersion is still 0 here, so only the base list is built; the first connected tick
        ' rebuilds it after lispver has read the real version.
        InitVerifyControls()

        ' With no sensor found the form is disposed; a failed open leaves it up without polling.
        CommCableType = CommHardware.RS232c
        ' A Nothing result means no device answered on the chosen hardware; otherwise the serial
        ' number returned is what OpenGY opens.
        Serial = GYcfg.DeviceSearch(CommCableType)
        If Serial Is Nothing Then
            MsgBox(msgLineNotFound.Text)
            ' Exit Sub is needed after disposing so that no open attempt is made on a form that is
            ' already gone.
            Me.Dispose()
            Exit Sub
        End If
        If Not GYcfg.OpenGY(Serial, CommCableType) Then
            MsgBox(msgDisconnect.Text)
        Else
            tmSync.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Polls the sensor. On the first answer, and again after a loss, the verify controls are built
    ''' for the firmware read, then factory and user parameters are read into the form before the
    ''' monitor runs. Skipped while UpdateParam is set.
    ''' </summary>
    Private Sub tmSync_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmSync.Tick
        ' Returning here keeps a tick from sending requests to the sensor in the middle of a
        ' multi-step write.
        If UpdateParam Then Exit Sub

        ' The checkbox both shows the link state and serves as the value the branch below tests,
        ' so the result of PING is read only once per tick.
        chkHasConnection.Checked = GYcfg.PING(10)
        If chkHasConnection.Checked Then
            Disconnect_Delay = 0
            ' Runs before InitVerifyControls so that the lists are built for the firmware version
            ' just read, not the one from the previous connection.
            lispver()
            ' Only on the tick after a loss, or on the first tick after load, is the full download
            ' done; setting IsConnect afterwards makes later ticks skip it until the next failed
            ' ping.
            If Not IsConnect Then
                InitVerifyControls()
                mnuCommAllDownload_Click(sender, e)
            End If
            IsConnect = True
            ' Restores the sampling period after the 100 ms retry interval of a disconnected
            ' phase.
            tmSync.Interval = SmpRate
            stbpConnection.Text = msgConnect.Text
            UpdateMonitor()
        Else
            ' While disconnected the line is polled every 100 ms.
            IsConnect = False
            tmSync.Interval = 100
            stbpConnection.Text = msgDisconnect.Text
        End If

        ' A checked zero-check range locks the resolution at index 7.
        chkzeroFresolution()
        ' Both checks run on every tick, connected or not, so the resolution lock follows the
        ' zero-check boxes even without a sensor.
        chkzeroUresolution()
    End Sub

    ''' <summary>
    ''' Samples of both magnets, analog outputs in percent of the factory analog zero to full, the
    ''' digital output (ZeroMoni) and the error flags.
    ''' </summary>
    Private Sub UpdateMonitor()
        ' The array lets the loop index pick both the label and the sensor channel (0 or 1).
        Dim Analog() As Label = {lblAnalog1, lblAnalog2}
        Dim Errors As SysErrorBit

        lblSpl1.Text = Status.sample(GYcfg, 0)
        lblSpl2.Text = Status.sample(GYcfg, 1)
        If chkOutAnalog.Checked Then
            For i As Integer = 0 To 1
                Dim AOZero As Long = FactoryConfig.aZero(GYcfg, i)
                ' Example: aZero 1000, aFull 5000 and an output of 3000 give (3000 - 1000) / (5000
                ' - 1000) * 100 = 50.000. The Long operands are divided as Double, so equal zero
                ' and full give an infinite or NaN value instead of an exception.
                Analog(i).Text = Format((Status.AnalogOut(GYcfg, i) - AOZero) / (FactoryConfig.aFull(GYcfg, i) - AOZero) * 100, "0.000")
            Next
        End If
        ' The digital monitor is refreshed when either output type is enabled, matching the enable
        ' rule in chkOutUART_CheckedChanged.
        If chkOutDigital.Checked Or chkOutUART.Checked Then
            ZeroMoni()
        End If

        ' The error register is read once, so all five boxes reflect the same sample.
        Errors = SysError2(GYcfg)
        chkErrorChecksum.Checked = Errors.ChecksumError
        chkErrorWire.Checked = Errors.WireError
        chkErrorMagnet.Checked = Errors.MagnetError
        chkErrorTDC.Checked = Errors.TDCError
        chkErrorAC.Checked = Errors.AutoCalError
    End Sub

    ''' <summary>
    ''' Shows the digital output in mm in lblMoni1, in the unit of the sensor's user resolution; a
    ''' checked user zero-check range (0.0001, 0.0002, 0.0005) replaces it.
    ''' </summary>
    Private Sub ZeroMoni()
        ' Indexed by the user resolution code 0 to 7 read from the sensor; a code outside that
        ' range throws IndexOutOfRangeException.
        Dim DOAlertBand As Integer() = New Integer() {100, 50, 20, 10, 6, 5, 2, 1}
        Dim DigOut As Long = Status.DigitalOut(GYcfg)

        ' Checked in order R1, R2, R5, so if several boxes are checked the first one wins.
        ' Example: DigOut 12345 with R1 gives 12345 / 10000 = 1.2345.
        If chkUZeroR1check.Checked Then
            lblMoni1.Text = Format(DigOut / 10000.0, "0.0000")
        ElseIf chkUZeroR2check.Checked Then
            lblMoni1.Text = Format(DigOut / 5000.0, "0.0000")
        ElseIf chkUZeroR5check.Checked Then
            lblMoni1.Text = Format(DigOut / 2000.0, "0.0000")
        Else
            ' Example: resolution code 2 selects 20, so DigOut 12345 gives 12345 * 20 / 1000 =
            ' 246.900.
            lblMoni1.Text = Format(DigOut * DOAlertBand(User_Standard_DO_Config(GYcfg).Resolution) / 1000, "0.000")
        End If
    End Sub

    ''' <summary>
    ''' Reads the protocol version (LispVersion) and, above 20, the firmware version (FirmVersion)
    ''' of the sensor and shows them.
    ''' </summary>
    Private Sub lispver()
        ' Read on every successful tick, so the labels follow a sensor that was swapped while the
        ' form was open.
        LispVersion = GYcfg.VERSION
        ' At 20 or below FirmVersion keeps its previous value, 0 on a first connection, and the
        ' firmware thresholds in the verify lists then leave out all optional controls.
        If LispVersion > 20 Then
            FirmVersion = GYcfg.FirmWareVersion
        End If
        ' Long and Decimal are converted to String implicitly for the label texts.
        lblLispversion.Text = LispVersion
        lblFirmware.Text = FirmVersion
    End Sub

    ''' <summary>
    ''' Takes the user zero-check boxes into the flags the next chkzeroUresolution applies.
    ''' </summary>
    Private Sub zeroUreso()
        ' The flags are snapshots: later clicks on the boxes take effect only after this runs
        ' again.
        zeroUresolution = chkUZeroR1check.Checked
        zeroU2resolution = chkUZeroR2check.Checked
        zeroU5resolution = chkUZeroR5check.Checked
    End Sub

    ''' <summary>
    ''' Takes the factory zero-check boxes into the flags the next chkzeroFresolution applies.
    ''' </summary>
    Private Sub zeroFreso()
        zeroFresolution = chkZeroR1check.Checked
        zeroF2resolution = chkZeroR2check.Checked
        zeroF5resolution = chkZeroR5check.Checked
    End Sub

    ''' <summary>
    ''' The controls a .gy file keeps (SaveFile, LoadFile) and an update verifies: the ones the
    ''' factory and user updates write and the downloads read back.
    ''' </summary>
    Private Sub InitVerifyControls()
        ' Cleared first because the list is rebuilt on each reconnection; without it every
        ' reconnection would append duplicate entries.
        VerifyControls.Clear()
        VerifyControls.AddRange(New Control() {txtSerialNo, cmbMagnet, cmbFunction1, cmbFunction2, cmbSamplingRate, nudStartMASK,
            nudZeroGY, nudFullGY, chkNoiseCancel, chkZeroOnError, chkFactoryAlarmPol, chkIgnoreAC, chkEnableLinearity,
            chkVelretiaCheck, chkZeroR1check, chkZeroR2check, chkZeroR5check, IC_MCB, chkMaxError, chkFTipMask,
            chkOutAnalog, chkOutDigital, chkOutUART, cmbAnalogAVG1, cmbAnalogAVG2, nudaZero1, nudaZero2, nudaGain1, nudaGain2,
            nudVel1, nudVel2, nudZeroOut, nudFullOut, cmbDD_Coding, chkQuadEncoder, chkInitAbsOut, chkSSI, cmbLogicPolarity,
            cmbSync, cmbssibit, cmbQuadFreq, cmbDD_Func, chkToggleAlarm, chkErrorBit, cmbExaParity, cmbResolution,
            nudUZeroOUT, nudUFullOUT, nudUaZero1, nudUaZero2, nudUaFull1, nudUaFull2, chkUserAlarmPol, chkUZeroOnError,
            cmbUDD_Coding, cmbULogicPolarity, cmbUSync, cmbUQuadFreq, cmbUssibit, cmbUResolution, cmbUExaParity,
            chkUToggleAlarm, chkUErrorBit})
        ' The sensor keeps these user values only above firmware 399 (UserUpdate, UserDownload).
        If FirmVersion > 399 Then
            ' The firmware-dependent controls are appended after the base set, so the base entries
            ' keep the same positions for every firmware.
            VerifyControls.AddRange(New Control() {chkUNoiseCancel, chkUIgnoreAC, chkUEnableLinearity, chkUVelretiaCheck,
                chkUTipMask, chkUZeroR1check, chkUZeroR2check, chkUZeroR5check, chkUMaxError, nudUZeroGY, nudUFullGY,
                nudPreset, nudUVel1, nudUVel2})
        End If
    End Sub

    ''' <summary>
    ''' The controls of the customer .gy file (UGYfile): the ones the user tool's LoadFile
    ''' (frmUserView) reads, for the firmware of the sensor.
    ''' </summary>
    Private Sub UInitVerifyControls()
        ' Cleared for the same reason as VerifyControls: rebuilding must not duplicate entries.
        UVerifyControls.Clear()
        UVerifyControls.AddRange(New Control() {nudStartMASK, chkOutAnalog, chkOutDigital, chkOutUART, cmbSamplingRate,
            chkUserAlarmPol, nudUZeroGY, nudUFullGY, nudUaZero1, nudUaZero2, nudUaFull1, nudUaFull2, nudaZero1, nudaGain1,
            nudaZero2, nudaGain2, nudZeroOffset1, nudZeroOffset2, nudFullOffset1, nudFullOffset2, nudUZeroOUT, nudUFullOUT,
            nudZeroOut, nudFullOut, cmbUResolution, cmbUDD_Coding, cmbULogicPolarity, cmbUSync, cmbUQuadFreq})
        ' Example: the base list has 29 controls; firmware 413 brings it to 33 (three zero-check
        ' boxes plus chkUZeroOnError), 415 to 36, and 400 to 30.
        If FirmVersion > 412 Then
            UVerifyControls.AddRange(New Control() {chkUZeroR1check, chkUZeroR2check, chkUZeroR5check})
        End If
        ' Added unconditionally between the two optional groups, so its position in the list
        ' depends on the firmware.
        UVerifyControls.Add(chkUZeroOnError)
        If FirmVersion > 414 Then
            UVerifyControls.AddRange(New Control() {chkUMaxError, cmbUExaParity, chkUErrorBit})
        End If
    End Sub

    ''' <summary>
    ''' Resets the sensor and releases the link on quitting.
    ''' </summary>
    Private Sub frmHome_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Skipped when the link was never opened, for example when OpenGY failed in frmHome_Load.
        ' RESET has to come before Dispose, since Dispose releases the link it would need.
        If GYcfg.IsOpen() Then
            GYcfg.RESET()
            GYcfg.Dispose()
        End If
    End Sub

    Private Sub mnuFileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileLoad.Click
        LoadFile()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        SaveFile()
    End Sub

    ''' <summary>
    ''' Close raises Closing, so quitting from the menu also resets the sensor and releases the
    ''' link.
    ''' </summary>
    Private Sub mnuFileQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileQuit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Zero and full point from the live sample of what output function 1 measures: magnet 1
    ''' (indexes 0-2, Func 0), magnet 2 (3-5, Func 1), or the distance of the two magnets (Func 2).
    ''' </summary>
    Private Sub btnSetZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetZero.Click
        ' Integer division maps indexes 0-2 to 0, 3-5 to 1 and 6 upwards to 2. With no selection,
        ' -1 \ 3 truncates to 0, which acts as magnet 1.
        SetGYZero(cmbFunction1.SelectedIndex \ 3)
    End Sub

    Private Sub btnSetFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFull.Click
        ' Uses the same index mapping as btnSetZero_Click.
        SetGYFull(cmbFunction1.SelectedIndex \ 3)
    End Sub

    ''' <summary>
    ''' The sensor's factory values into the user controls, which UserUpdate then writes. Polling
    ''' waits meanwhile.
    ''' </summary>
    Private Sub btnCopyF2U_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyF2U.Click
        ' Both guards are used: the stopped timer prevents new ticks, and the flag makes a tick
        ' that is already queued return at once.
        tmSync.Enabled = False
        UpdateParam = True
        ' Each register set is read once, so all user controls below come from the same reading.
        Dim Config As Std_DO_Config = Factory_Standard_DO_Config(GYcfg)
        Dim General As General_Reg = Factory_General_Reg_Config(GYcfg)

        ' NumericUpDown.Value rejects values outside the control's Minimum..Maximum range with
        ' ArgumentOutOfRangeException, which would leave the handler before UserUpdate runs.
        nudUZeroGY.Value = FactoryConfig.ZeroGY(GYcfg)
        nudUFullGY.Value = FactoryConfig.FullGY(GYcfg)
        nudUaZero1.Value = FactoryConfig.aZero(GYcfg, 0)
        nudUaZero2.Value = FactoryConfig.aZero(GYcfg, 1)
        nudUaFull1.Value = FactoryConfig.aFull(GYcfg, 0)
        nudUaFull2.Value = FactoryConfig.aFull(GYcfg, 1)
        nudUZeroOUT.Value = FactoryConfig.ZeroOut(GYcfg)
        nudUFullOUT.Value = FactoryConfig.FullOut(GYcfg)

        ' The sensor stores a disable bit, so its value is inverted: NC_Disable True leaves the
        ' noise-cancel box unchecked.
        chkUNoiseCancel.Checked = Not General.NC_Disable
        chkUIgnoreAC.Checked = General.IgnoreAutoCal
        chkUVelretiaCheck.Checked = General.VelretiaCheck
        chkUEnableLinearity.Checked = General.EnableLinearity
        chkUZeroOnError.Checked = General.ZeroOnError
        chkUMaxError.Checked = General.MaxError
        chkUTipMask.Checked = General.TipMask
        ' Two bits encode the range: L alone gives R1, H alone gives R2, both give R5, and neither
        ' gives none, so at most one box ends up checked.
        chkUZeroR1check.Checked = General.ZerocheckL And Not General.ZerocheckH
        chkUZeroR2check.Checked = General.ZerocheckH And Not General.ZerocheckL
        chkUZeroR5check.Checked = General.ZerocheckH And General.ZerocheckL

        cmbUDD_Coding.SelectedIndex = Config.DD_Code
        cmbULogicPolarity.SelectedIndex = Config.DD_Polarity
        cmbUResolution.SelectedIndex = Config.Resolution
        cmbUSync.SelectedIndex = Config.SSI_Sync
        cmbUssibit.SelectedIndex = Config.SSIBitSel
        cmbUExaParity.SelectedIndex = Config.Exa_Parity
        ' Same packing of the quad frequency as UserDownload.
        cmbUQuadFreq.SelectedIndex = Config.Quad_Freq + IIf(Config.Low_Freq = eLowFreq.LowFreq, 0, 4)
        ' Only eAlarmPolarity.Reverse checks the box; any other polarity leaves it unchecked.
        chkUserAlarmPol.Checked = (Config.Alarm = eAlarmPolarity.Reverse)
        chkUToggleAlarm.Checked = Config.ToggleAlarm <> 0
        chkUErrorBit.Checked = Config.Error_Bit <> 0

        ' Runs while UpdateParam is still True, so the sensor write is not interleaved with a
        ' poll.
        UserUpdate()

        ' Released only after the write, so the next tick reads back the values just written.
        UpdateParam = False
        tmSync.Enabled = True
    End Sub

    Private Sub chkOutAnalog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutAnalog.CheckedChanged
        ' The user analog group follows the same switch, so user analog values can be edited only
        ' while the analog output is enabled.
        lblAnalog1.Enabled = chkOutAnalog.Checked
        lblAnalog2.Enabled = chkOutAnalog.Checked
        gpbUAnalog.Enabled = chkOutAnalog.Checked
    End Sub

    Private Sub chkOutDigital_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutDigital.CheckedChanged
        ' The UART handler is called directly because the digital monitor's enable state depends
        ' on both this box and chkOutUART.
        gpbUDigital.Enabled = chkOutDigital.Checked
        chkOutUART_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The digital monitor shows the position for the digital output and for the UART one.
    ''' </summary>
    Private Sub chkOutUART_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutUART.CheckedChanged
        lblMoni1.Enabled = chkOutDigital.Checked Or chkOutUART.Checked
        ' The UART monitor label is enabled and disabled together with the digital one.
        lblMoniU1.Enabled = lblMoni1.Enabled
    End Sub

End Class
