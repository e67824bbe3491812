Imports System.IO
Imports System.Threading

' The stand-ins are single devices and the programs search every port: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts a socat pty pair (the program's end at /dev/ttyUSB{n}, the device's at /dev/standin{n+1},
''' which Mono's port list leaves out) and, when given, a stand-in device program from stubs/ on the
''' device's end. Dispose ends both.
''' </summary>
Public Class PtyLine
    Implements IDisposable

    Public ReadOnly Port As String
    Public ReadOnly DevicePort As String
    Private ReadOnly Procs As New List(Of Process)

    Public Sub New(ByVal n As Integer, Optional ByVal Device As String = Nothing, Optional ByVal DeviceArgs As String = "")
        Port = "/dev/ttyUSB" & n
        DevicePort = "/dev/standin" & (n + 1)
        RemoveLinks()
        Procs.Add(Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", Port, DevicePort)))
        Dim Until As DateTime = DateTime.Now.AddSeconds(10)
        While Not (File.Exists(Port) AndAlso File.Exists(DevicePort)) AndAlso DateTime.Now < Until
            Thread.Sleep(50)
        End While
        If Device IsNot Nothing Then
            Procs.Add(Process.Start("mono", String.Format("""{0}"" {1} {2}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Device), DevicePort, DeviceArgs)))
            Thread.Sleep(1500)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Procs.Reverse()
        For Each p As Process In Procs
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        Procs.Clear()
        RemoveLinks()
    End Sub

    ''' <summary>A killed socat leaves its links behind.</summary>
    Private Sub RemoveLinks()
        File.Delete(Port)
        File.Delete(DevicePort)
    End Sub
End Class

''' <summary>
''' The stand-in sensor on /dev/ttyUSB40 (or the number in SENSOR_PTY) for every test of the sensor
''' collection.
''' </summary>
Public Class SensorFixture
    Inherits PtyLine
    Public Sub New()
        MyBase.New(If(Environ("SENSOR_PTY") = "", 40, CInt(Environ("SENSOR_PTY"))), "SensorStandIn.exe")
    End Sub
End Class

<CollectionDefinition("Sensor")>
Public Class SensorCollection
    Implements ICollectionFixture(Of SensorFixture)
End Class

Public Module UI
    ''' <summary>Lets the form's message loop run for the given time.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim Until As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < Until
    End Sub
End Module

''' <summary>
''' Answers every modal window the code under test opens while it is alive: message boxes with
''' Answer, other dialogs through OnDialog. Shown lists their types in order.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private WithEvents Poll As New System.Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Shown As New List(Of String)
    Public Answer As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.OK
    Public OnDialog As Action(Of System.Windows.Forms.Form)
    ''' <summary>How long (ms) a window stays open before it is answered, as a user takes time to read it.</summary>
    Public Hold As Integer
    Private ReadOnly Opened As New Dictionary(Of System.Windows.Forms.Form, DateTime)

    Public Sub New()
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
            If Not f.Modal OrElse f.DialogResult <> System.Windows.Forms.DialogResult.None Then Continue For
            If Not Opened.ContainsKey(f) Then Opened(f) = DateTime.Now
            If DateTime.Now < Opened(f).AddMilliseconds(Hold) Then Continue For
            Shown.Add(f.GetType().Name)
            If OnDialog IsNot Nothing AndAlso Not f.GetType().Name.Contains("MessageBox") Then OnDialog(f) Else f.DialogResult = Answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
