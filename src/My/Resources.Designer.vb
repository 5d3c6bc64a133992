Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property addfav() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addfav"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property favDock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("favDock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Star() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Star"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString("String1")
            End Get
        End Property
    End Module
End Namespace
