Namespace My.Resources

    'The program's resources (Resources.resx), looked up by name.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GPSTSYNC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Satellite_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Satellite_icon"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
