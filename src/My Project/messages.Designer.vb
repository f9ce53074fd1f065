Namespace My.Resources

    ' The program's messages (messages.resx, Russian, and messages.en.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module messages

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("zennezo.messages", GetType(messages).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property error_cplus() As String
            Get
                Return ResourceManager.GetString("error_cplus")
            End Get
        End Property

        Friend ReadOnly Property error_old_version() As String
            Get
                Return ResourceManager.GetString("error_old_version")
            End Get
        End Property

        Friend ReadOnly Property error_inet_connection() As String
            Get
                Return ResourceManager.GetString("error_inet_connection")
            End Get
        End Property

        Friend ReadOnly Property items_alghoritm() As String
            Get
                Return ResourceManager.GetString("items_alghoritm")
            End Get
        End Property
    End Module
End Namespace
