Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Quick_Icon_Hider.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property donate() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("donate"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
