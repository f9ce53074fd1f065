Namespace My.Resources

    ' The program's version and the language flags (Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("zennezo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property version() As String
            Get
                Return ResourceManager.GetString("version")
            End Get
        End Property

        Friend ReadOnly Property en() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("en"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ru() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ru"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
