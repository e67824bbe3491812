' Holds application-wide settings in module fields and copies them from and back to My.Settings,
' alongside helpers for WinForms controls and a file comparison. LoadConfig fills the fields at
' startup, and SaveConfig writes them back and persists them. ExtractValue and SetValue use the
' same string form for each control type, so a value read by one can be restored by the other.
' RemovePrefix turns a control's name into a key by dropping its type prefix.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Module globals
    Public Const regBehaviour As String = "StartupBehaviour"
    Public Const regLang As String = "Lang"
    Public Const regAutoLang As String = "AutoLang"
    Public Const regAutoSave As String = "AutoSave"
    Public Const regSavePath As String = "SavePath"
    Public Const regRecPath As String = "RecPath"
    Public Const regPbSimComPort As String = "PbSimComPort"

    Public StartUpBehaviour As Integer = 0
    Public Enlang As Boolean = False
    Public AutoSave As Boolean = True
    ''' <summary>
    ''' Until LoadConfig runs, both path fields hold the executable's file path rather than a
    ''' folder.
    ''' </summary>
    Public SavePath As String = Application.ExecutablePath
    Public AutoLang As Boolean = True
    Public RecordFilePath As String = Application.ExecutablePath
    Public PbSimComPort As Integer = 4
    Public SamplingList As New Hashtable

    Public Sub LoadConfig()

        'Load Config
        AutoLang = My.Settings.AutoLang
        AutoSave = My.Settings.AutoSave
        ' A stored path that was deleted or is empty fails Directory.Exists, so the field falls
        ' back to the per-user application data folder, which LocalUserAppDataPath creates if it
        ' is missing.
        If Directory.Exists(My.Settings.SavePath) Then
            SavePath = My.Settings.SavePath
        Else
            SavePath = Application.LocalUserAppDataPath
        End If
        If Directory.Exists(My.Settings.RecordFilePath) Then
            RecordFilePath = My.Settings.RecordFilePath
        Else
            RecordFilePath = Application.LocalUserAppDataPath
        End If
        PbSimComPort = My.Settings.PbSimPort
        ' 1 is English, as in frmUserView's language menu (2 Japanese, 0 the system's).
        Enlang = (My.Settings.language = 1)
        StartUpBehaviour = My.Settings.StartUpBehaviour
    End Sub

    ''' <summary>
    ''' A stored language of 0 loads as Enlang False and is written back as 2, so saving after
    ''' LoadConfig replaces the system choice with Japanese.
    ''' </summary>
    Public Sub SaveConfig()
        My.Settings.AutoLang = AutoLang
        My.Settings.AutoSave = AutoSave
        My.Settings.SavePath = SavePath
        My.Settings.RecordFilePath = RecordFilePath
        My.Settings.PbSimPort = PbSimComPort
        ' Stored as frmUserView reads it: 1 English, 2 Japanese.
        My.Settings.language = If(Enlang, 1, 2)
        My.Settings.StartUpBehaviour = StartUpBehaviour
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Types are matched exactly with Is, so a subclass of a listed control returns Nothing. A
    ''' combo box gives its index rather than its text: the third item gives "2", and no selection
    ''' gives "-1". Check boxes and radio buttons give "True" or "False".
    ''' </summary>
    Public Function ExtractValue(ByVal Ctrl As Control) As String
        Dim Str As String

        If Ctrl.GetType Is GetType(TextBox) Then
            Str = Ctrl.Text
        ElseIf Ctrl.GetType Is GetType(ComboBox) Then
            Str = CStr(DirectCast(Ctrl, ComboBox).SelectedIndex)
        ElseIf Ctrl.GetType Is GetType(CheckBox) Then
            Str = CStr(DirectCast(Ctrl, CheckBox).Checked)
        ElseIf Ctrl.GetType Is GetType(RadioButton) Then
            Str = CStr(DirectCast(Ctrl, RadioButton).Checked)
        ElseIf Ctrl.GetType Is GetType(NumericUpDown) Then
            ' CStr here and CDec in SetValue both use the current culture, so the decimal
            ' separator must match between saving and restoring.
            Str = CStr(DirectCast(Ctrl, NumericUpDown).Value)
        ElseIf Ctrl.GetType Is GetType(Label) Then
            Str = Ctrl.Text
        Else
            Return Nothing
        End If

        Return Str
    End Function

    ''' <summary>
    ''' Reverses ExtractValue for the same exact types and silently ignores any other type. An index
    ''' of -1 clears a combo box, and an index past the item count throws.
    ''' </summary>
    Public Sub SetValue(ByVal Ctrl As Control, ByVal Value As String)
        If Ctrl.GetType Is GetType(TextBox) Then
            Ctrl.Text = Value
        ElseIf Ctrl.GetType Is GetType(ComboBox) Then
            DirectCast(Ctrl, ComboBox).SelectedIndex = CInt(Value)
        ElseIf Ctrl.GetType Is GetType(CheckBox) Then
            DirectCast(Ctrl, CheckBox).Checked = CBool(Value)
        ElseIf Ctrl.GetType Is GetType(RadioButton) Then
            DirectCast(Ctrl, RadioButton).Checked = CBool(Value)
        ElseIf Ctrl.GetType Is GetType(NumericUpDown) Then
            ' CDec keeps the decimal places ExtractValue wrote. A value outside the control's
            ' Minimum and Maximum throws.
            DirectCast(Ctrl, NumericUpDown).Value = CDec(Value)
        ElseIf Ctrl.GetType Is GetType(Label) Then
            Ctrl.Text = Value
        End If
    End Sub

    ''' <summary>
    ''' Replace removes every occurrence of the prefix, not just the leading one, and is
    ''' case-sensitive: a TextBox named "txtPathtxt" gives "Path", while "TxtPath" stays unchanged.
    ''' </summary>
    Public Function RemovePrefix(ByVal Ctrl As Control) As String
        Dim preString As String

        If Ctrl.GetType Is GetType(TextBox) Then
            preString = "txt"
        ElseIf Ctrl.GetType Is GetType(ComboBox) Then
            preString = "cmb"
        ElseIf Ctrl.GetType Is GetType(CheckBox) Then
            preString = "chk"
        ElseIf Ctrl.GetType Is GetType(RadioButton) Then
            preString = "rdb"
        ElseIf Ctrl.GetType Is GetType(NumericUpDown) Then
            preString = "nud"
        ElseIf Ctrl.GetType Is GetType(Label) Then
            preString = "lab"
        Else
            Return Nothing
        End If

        Return Ctrl.Name.Replace(preString, "")
    End Function

    ''' <summary>
    ''' The Single is widened to Double, rounded to four places with midpoints going to even, and
    ''' narrowed again, so 1.23456 gives 1.2346.
    ''' </summary>
    Public Function UserCeiling(ByVal Orig As Single) As Single
        Return CSng(Math.Round(Orig, 4))
    End Function

    ''' <summary>
    ''' The result is True only when both files' whole texts, read as UTF-8, are equal.
    ''' </summary>
    Public Function FileDiff(ByVal OrigFile As String, ByVal CopyFile As String) As Boolean
        Dim sr_Orig As New StreamReader(OrigFile, System.Text.Encoding.UTF8)
        Dim sr_Copy As New StreamReader(CopyFile, System.Text.Encoding.UTF8)

        If Not sr_Orig.ReadToEnd = sr_Copy.ReadToEnd Then
            FileDiff = False
        Else
            FileDiff = True
        End If

        sr_Orig.Close()
        sr_Copy.Close()

        ' Once the files differ, the result is already False; the second pass walks both files
        ' line by line in step until the original ends.
        If Not FileDiff Then
            sr_Orig = New StreamReader(OrigFile, System.Text.Encoding.UTF8)
            sr_Copy = New StreamReader(CopyFile, System.Text.Encoding.UTF8)
            Dim strOrig, strCopy As String
            Dim temp() As String
            Do While sr_Orig.Peek <> -1
                strOrig = sr_Orig.ReadLine()
                strCopy = sr_Copy.ReadLine()
                If Not strOrig = strCopy Then
                    temp = strOrig.Split(","c)
                End If
            Loop
            sr_Orig.Close()
            sr_Copy.Close()
            Return False
        End If

        Return True
    End Function

End Module
