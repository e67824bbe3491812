Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The strings and pictures of My/Resources.resx (Japanese) and My/Resources.en.resx (English).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("LiSPHOST.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property msgLineNotFound() As String
            Get
                Return ResourceManager.GetString("msgLineNotFound")
            End Get
        End Property

        Friend ReadOnly Property msgDisconnect() As String
            Get
                Return ResourceManager.GetString("msgDisconnect")
            End Get
        End Property

        Friend ReadOnly Property lblConnect() As String
            Get
                Return ResourceManager.GetString("lblConnect")
            End Get
        End Property

        Friend ReadOnly Property lblDisconnect() As String
            Get
                Return ResourceManager.GetString("lblDisconnect")
            End Get
        End Property

        Friend ReadOnly Property lblDirection() As String
            Get
                Return ResourceManager.GetString("lblDirection")
            End Get
        End Property

        Friend ReadOnly Property lblPolarity() As String
            Get
                Return ResourceManager.GetString("lblPolarity")
            End Get
        End Property

        Friend ReadOnly Property msgLanguageChange() As String
            Get
                Return ResourceManager.GetString("msgLanguageChange")
            End Get
        End Property

        Friend ReadOnly Property msgCommandCancel() As String
            Get
                Return ResourceManager.GetString("msgCommandCancel")
            End Get
        End Property

        Friend ReadOnly Property msgSaveComplete() As String
            Get
                Return ResourceManager.GetString("msgSaveComplete")
            End Get
        End Property

        Friend ReadOnly Property itmPositive() As String
            Get
                Return ResourceManager.GetString("itmPositive")
            End Get
        End Property

        Friend ReadOnly Property itmNegative() As String
            Get
                Return ResourceManager.GetString("itmNegative")
            End Get
        End Property

        Friend ReadOnly Property 外形図1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("外形図1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
