Namespace My

    ''' <summary>
    ''' The factory tool opens frmHome; a window's name as the first argument opens that window of
    ''' LiSPHOST or VELNELIO instead.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Dim Name As String = If(CommandLineArgs.Count > 0, CommandLineArgs(0), "frmHome")
            Dim Window As Type = If(GetType(MyApplication).Assembly.GetType("LiSPHOST." & Name), GetType(VELNELIO.Test).Assembly.GetType("VELNELIO." & Name, True))
            MainForm = CType(Activator.CreateInstance(Window), Form)
            If Name = "frmUserView_AB937J" Then CType(MainForm, frmUserView_AB937J).CommPortName = CommandLineArgs(1)
        End Sub
    End Class
End Namespace
