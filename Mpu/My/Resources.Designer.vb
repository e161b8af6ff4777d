Namespace My.Resources

    '''<summary>Images of the model designer's tool bar, read from Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property tray_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tray_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tray_err() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tray_err"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
