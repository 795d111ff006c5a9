Namespace My.Resources

    ' Strongly typed access to My Project/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FracRisk_windows.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Open_icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open_icon1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
