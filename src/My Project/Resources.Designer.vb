Namespace My.Resources

    'A strongly-typed resource module for looking up the pictures in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        'Returns the cached ResourceManager instance used by this module.
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Dorririo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Dorririo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DrameTo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DrameTo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Windows_Xp_Startup_Screen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Windows_Xp_Startup_Screen"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Windows_Xp_Startup_Screen2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Windows_Xp_Startup_Screen2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Windows_Xp_Startup_Screen3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Windows_Xp_Startup_Screen3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Windows_Xp_Startup_ScreenLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Windows_Xp_Startup_ScreenLogo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
