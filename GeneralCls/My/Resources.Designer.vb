Namespace My.Resources

    '''<summary>Immagini delle finestre di GeneralCls, lette da Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GeneralCls.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LogoGrande() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoGrande"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LogoGrande1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoGrande1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LogoSqlServer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoSqlServer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property windows10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("windows10"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
