Imports System
Imports VELNELIO.LiSP.USB
Imports System.IO.StreamWriter
Imports System.Threading
Imports System.Globalization
Imports System.Windows.Forms.DialogResult

Partial Public Class frmUserView
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents. Handlers written with a Handles clause attach to
    ''' whatever object the field holds, and they move with it if the field is reassigned. The
    ''' fields are Nothing until InitializeComponent fills them, so no handler or other code may
    ''' touch them earlier in the constructor.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents stbMain As System.Windows.Forms.StatusBar
    Friend WithEvents stbpConnection As System.Windows.Forms.StatusBarPanel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkErrorChecksum As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrorMagnet As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblMoniU1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop. Its handler can
    ''' update controls directly without Invoke. A slow tick, however, also stalls the interface,
    ''' and ticks do not overlap.
    ''' </summary>
    Friend WithEvents tmSync As System.Windows.Forms.Timer
    Friend WithEvents chkHasConnection As System.Windows.Forms.CheckBox
    Friend WithEvents lblAnalog1 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog2 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label

#Region "Variables"
    'Identifies if there is still a communication line with the device.
    Public IsConnect As Boolean = False
    'Serial Number of the connected device.
    Private Serial As String

    'Object which allows to communicate with the device's functionalities.
    Private GYcfg As VELNELIO.LiSP.USB = New VELNELIO.LiSP.USB

    'Identifies the type of change of the opened file. If it is true, use Chief Settings file 
    Private UpdateParam As Boolean = False

    'Sampling Rate speed(Hz zero)
    Private SmpRate As Integer = 1000

    'Identifies if the read file if from GY-Format (Standard File created by HOST) 
    Private OrgFileName As String = "GYFile.gy"

    'Verify Controls
    Public VerifyControls As New ArrayList
    'Verify
    Public check As Short = Nothing
    Private VerifyControls_count As Short

    'conec = flag if connection has been established with LISP
    Dim conec As Boolean = False

    'cable checking
    Public CommCableType As CommHardware

    'Version Checking
    Dim version As Long = 0

    'Stream variable for saving and Reading Files
    Dim sw As System.IO.StreamWriter

    'skip the valid value setting check for Set button
    Dim Skip As Integer

    'Version
    Public FirmVersion As Decimal = -1

    'Delay for reconnect
    Dim Disconnect_Delay As Integer = 0

    'Version of LISP HOST
    Public LispVersion As Long = -1

    'Ignore TextChanged event before Startup of screen
    Dim startup As Boolean = False

    'FS
    Dim FS As Decimal
#End Region

#Region "Initialize"
    ''' <summary>
    ''' Runs before InitializeComponent so the designer code loads its text from the resources of
    ''' the chosen culture. Moving the culture change after InitializeComponent would leave this
    ''' form in the previous language until it is next built.
    ''' </summary>
    Public Sub New()
        'get language information
        My.Settings.Reload()
        ' A setting of 1 selects English and 2 selects Japanese. Any other value leaves the
        ' thread's UI culture as it already was, so the form follows the operating system
        ' language.
        If My.Settings.language = 1 Then
            ' Only CurrentUICulture is changed. CurrentCulture keeps its value, so number and date
            ' formatting is unaffected by the language choice.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en")
        ElseIf My.Settings.language = 2 Then
            ' The change applies only to the calling thread. Forms created later on this same
            ' thread use it too, but work started on other threads does not.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ja-JP")
        End If

        InitializeComponent()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is created only when the designer adds a non-visual component, so it can be
        ' Nothing here. Managed members are released only when disposing is True, not during
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, whichever way disposing is set, so the base Form frees its window handle
        ' and child controls on both paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
