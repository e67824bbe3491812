' Holds the shared startup setting and helpers for settings forms. LoadConfig and SaveConfig move
' StartUpBehaviour between this module's field and a Shift_JIS file of key:value lines, so a save
' followed by a load gives back the same value. ExtractValue, SetValue and RemovePrefix handle the
' same five control types, turning a control's value into a string, a string back into a value,
' and a control's name into a name without its type prefix. FileDiff compares two UTF-8 text
' files.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Module globals
    ''' <summary>
    ''' Stays 0 when the config file is absent or has no StartUpBehaviour line.
    ''' </summary>
    Public StartUpBehaviour As Integer = 0

    ''' <summary>
    ''' A relative name, so the file is read and written in the process's current directory.
    ''' </summary>
    Public ConfigFileName As String = "GYConfig.ini"

    ''' <summary>
    ''' 設定ファイルからコンフィグを読み込む
    ''' </summary>
    Public Sub LoadConfig()
        If (File.Exists(ConfigFileName)) Then
            Dim line As String
            Dim itm() As String
            Dim sr As New StreamReader(ConfigFileName, Encoding.GetEncoding("Shift_JIS"))

            ' Peek returns -1 at end of stream, so the loop reads every line. Keys other than
            ' StartUpBehaviour are ignored, and a line such as StartUpBehaviour:2 sets the field
            ' to 2.
            While 0 <= sr.Peek()
                line = sr.ReadLine()
                itm = Split(line, ":")
                Select Case itm(0)
                    Case "StartUpBehaviour"
                        StartUpBehaviour = CInt(itm(1))
                End Select
            End While
            sr.Close()
        End If
    End Sub


    ''' <summary>
    ''' 設定ファイルへコンフィグを書き込む
    ''' </summary>
    Public Sub SaveConfig()
        ' False overwrites any existing file, leaving only the single line that LoadConfig parses.
        Dim sw As New StreamWriter(ConfigFileName, False, Encoding.GetEncoding("Shift_JIS"))
        sw.WriteLine("StartUpBehaviour:" & StartUpBehaviour)
        sw.Close()
    End Sub

    ''' <summary>
    ''' コントロールの値を文字列で返す
    ''' </summary>
    ''' <param name="Ctrl">値を返したいコントロール</param>
    ''' <returns>コントロールの値(文字列)</returns>
    Public Function ExtractValue(ByVal Ctrl As Control) As String
        Dim Value As String

        ' Types are matched exactly, so a subclass of these controls reaches the Else branch and
        ' yields Nothing. Non-text values become strings, e.g. a checked CheckBox gives "True" and
        ' a ComboBox its index such as "2", which SetValue converts back.
        If Ctrl.GetType() Is GetType(TextBox) Then
            Value = Ctrl.Text
        ElseIf Ctrl.GetType() Is GetType(ComboBox) Then
            Value = CType(Ctrl, ComboBox).SelectedIndex
        ElseIf Ctrl.GetType() Is GetType(CheckBox) Then
            Value = CType(Ctrl, CheckBox).Checked
        ElseIf Ctrl.GetType() Is GetType(RadioButton) Then
            Value = CType(Ctrl, RadioButton).Checked
        ElseIf Ctrl.GetType() Is GetType(NumericUpDown) Then
            Value = CType(Ctrl, NumericUpDown).Value
        Else
            Return Nothing
        End If

        Return Value
    End Function

    ''' <summary>
    ''' コントロールに値をセットする
    ''' </summary>
    ''' <param name="Ctrl">値をセットしたいコントロール</param>
    ''' <param name="Value">セットしたい値</param>
    Public Sub SetValue(ByVal Ctrl As Control, ByVal Value As String)

        ' Expects the string forms that ExtractValue produces. Other control types are left
        ' unchanged.
        If Ctrl.GetType() Is GetType(TextBox) Then
            Ctrl.Text = Value
        ElseIf Ctrl.GetType() Is GetType(ComboBox) Then
            CType(Ctrl, ComboBox).SelectedIndex = CInt(Value)
        ElseIf Ctrl.GetType() Is GetType(CheckBox) Then
            CType(Ctrl, CheckBox).Checked = CBool(Value)
        ElseIf Ctrl.GetType() Is GetType(RadioButton) Then
            CType(Ctrl, RadioButton).Checked = CBool(Value)
        ElseIf Ctrl.GetType() Is GetType(NumericUpDown) Then
            CType(Ctrl, NumericUpDown).Value = CDec(Value)
        End If

    End Sub

    ''' <summary>
    ''' 接頭辞を取り除いたコントロール名を返す
    ''' </summary>
    ''' <param name="Ctrl">変換したいコントロール</param>
    Public Function RemovePrefix(ByVal Ctrl As Control) As String
        Dim Prefix As String
        If Ctrl.GetType() Is GetType(TextBox) Then
            Prefix = "txt"
        ElseIf Ctrl.GetType() Is GetType(ComboBox) Then
            Prefix = "cmb"
        ElseIf Ctrl.GetType() Is GetType(CheckBox) Then
            Prefix = "chk"
        ElseIf Ctrl.GetType() Is GetType(RadioButton) Then
            Prefix = "rdb"
        ElseIf Ctrl.GetType() Is GetType(NumericUpDown) Then
            Prefix = "nud"
        Else
            Return Nothing
        End If
        ' Replace removes every occurrence of the prefix, so txtName becomes Name.
        Return Ctrl.Name.Replace(Prefix, "")
    End Function

    ''' <summary>
    ''' 小数第五位で四捨五入する
    ''' </summary>
    ''' <param name="Orig">整形前の入力</param>
    Public Function UserCeiling(ByVal Orig As Single) As Single
        ' Rounds to four decimal places, e.g. 1.23456 becomes 1.2346.
        Return Math.Round(Orig, 4)
    End Function

    ''' <summary>
    ''' 2ファイルの同一性を判定
    ''' </summary>
    ''' <param name="OrigFile">ファイルパス1(AppPath\ファイル名で指定)</param>
    ''' <param name="CopyFile">ファイルパス2(AppPath\ファイル名で指定)</param>
    ''' <returns>同一なら真</returns>
    Public Function FileDiff(ByVal OrigFile As String, ByVal CopyFile As String) As Boolean
        Dim IsSame As Boolean
        Dim srS, srC As StreamReader
        Dim line, line2 As String
        Dim itm() As String

        ''まずは内容が全く異なるかをチェック
        srS = New StreamReader(OrigFile, Encoding.UTF8)
        srC = New StreamReader(CopyFile, Encoding.UTF8)

        ' The full text of both files is compared as UTF-8. Only an exact match sets IsSame to
        ' True.
        If (srS.ReadToEnd() <> srC.ReadToEnd()) Then
            IsSame = False
        Else
            IsSame = True
        End If

        srS.Close()
        srC.Close()

        ''異なっていたら，異なる行を分割する
        If (Not IsSame) Then
            srS = New StreamReader(OrigFile, Encoding.UTF8)
            srC = New StreamReader(CopyFile, Encoding.UTF8)

            ' Walks OrigFile line by line against CopyFile and splits each differing line on
            ' commas. The function still returns False after this pass.
            While (srS.Peek() <> -1)
                line = srS.ReadLine()
                line2 = srC.ReadLine()
                If (line <> line2) Then
                    itm = line.Split(",")
                End If
            End While
            srS.Close()
            srC.Close()

            Return False
        Else
            Return True
        End If


    End Function


End Module
