Namespace My.Resources

    '''<summary>Immagini dei moduli della comunicazione liquidazioni IVA, lette da Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ComunicazioniAEdll.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ComunicazioneLiquidazioneIvaDati() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ComunicazioneLiquidazioneIvaDati"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ComunicazioneLiquidazioneIvaFrontespizio() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ComunicazioneLiquidazioneIvaFrontespizio"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
