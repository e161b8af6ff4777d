' Holds the controls and handlers of a user control for a periodic VAT settlement communication.
' On load it restores the output folder and a progressive file number from saved settings, and the
' folder is saved again whenever its field loses focus. A toggle button enables a group of fields,
' or disables and clears them. Leaving either the VAT-due or the VAT-deducted field recomputes the
' amounts to pay or to carry as credit.
Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Licenza As System.Windows.Forms.Label
    Public WithEvents pCreaFile As System.Windows.Forms.Button
    Public WithEvents pCaricaDati As System.Windows.Forms.Button
    Public WithEvents pSalvaDati As System.Windows.Forms.Button
    Public WithEvents Panel0 As System.Windows.Forms.Panel
    Public WithEvents FlagConferma As BrariZa.iDatiText
    Public WithEvents IdSistema As BrariZa.iDatiText
    Public WithEvents IdentificativoProdSoftware As BrariZa.iDatiText
    Public WithEvents CodiceFornitura As BrariZa.iDatiText
    Public WithEvents PCaricaDatiDaCsv As System.Windows.Forms.Button
    Public WithEvents pAbilitoDichiarante As System.Windows.Forms.Button
    Public WithEvents FirmaDichiarazione As BrariZa.iDatiText
    Public WithEvents LiquidazioneGruppo As BrariZa.iDatiText
    Public WithEvents FirmaIntermediario As BrariZa.iDatiText
    Public WithEvents CodiceCarica As BrariZa.iDatiText
    Public WithEvents CodiceFiscaleDichiarante As BrariZa.iDatiText
    Public WithEvents DataImpegno As BrariZa.iDatiText
    Public WithEvents ImpegnoPresentazione As BrariZa.iDatiText
    Public WithEvents CFIntermediario As BrariZa.iDatiText
    Public WithEvents CodiceCaricaDichiarante As BrariZa.iDatiText
    Public WithEvents CodiceFiscaleSocieta As BrariZa.iDatiText
    Public WithEvents CFDichiarante As BrariZa.iDatiText
    Public WithEvents PartitaIVA As BrariZa.iDatiText
    Public WithEvents UltimoMese As BrariZa.iDatiText
    Public WithEvents PIVAControllante As BrariZa.iDatiText
    Public WithEvents AnnoImposta As BrariZa.iDatiText
    Public WithEvents CodiceFiscale As BrariZa.iDatiText
    Public WithEvents PictureBox0 As System.Windows.Forms.PictureBox
    Public WithEvents ProgressivoUnivocoFileLiqIva As BrariZa.iDatiText
    Public WithEvents CartComunLiqIva As BrariZa.iDatiText
    Public WithEvents pSfoglia As System.Windows.Forms.Button
    Public WithEvents pStampa As System.Windows.Forms.Button
    Public WithEvents pImporta As System.Windows.Forms.Button
    Public WithEvents btnOpenFile As System.Windows.Forms.Button
    Public WithEvents L3Metodo As BrariZa.iDatiText
    Public WithEvents L1Metodo As BrariZa.iDatiText
    Public WithEvents L2Metodo As BrariZa.iDatiText

    Private Sub ComunicazPeriodicaIva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads the same settings key that the LostFocus handler below writes, so the chosen
        ' folder carries over between sessions; the default is an empty string.
        CartComunLiqIva.Value = GetSetting("TalreDor", "Cartelle", "CartComunLiqIva", "")
        ' Val of an empty setting is 0, so the first use shows 1, and a stored 7 shows 8; the
        ' incremented number is not saved here.
        ProgressivoUnivocoFileLiqIva.Value = Val(GetSetting("TalreDor", "Cartelle", "ProgressivoUnivocoFileLiqIva", "")) + 1

        ' SecurityProtocol is shared by the whole application domain, so every later HTTPS request
        ' through ServicePointManager is limited to TLS 1.2.
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
    End Sub

    Private Sub pChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudi.Click
        ' The control does not close itself; it leaves that to whoever handles Chiudi.
        RaiseEvent Chiudi()
    End Sub

    Private Sub pSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSfoglia.Click
        CartComunLiqIva.Value = Ge.SfogliaCartelle(CartComunLiqIva.Value, "")
        ' Moving focus into the field means that leaving it later fires its LostFocus handler,
        ' which saves the browsed folder.
        CartComunLiqIva.Focus()
    End Sub

    Private Sub pAbilitoDichiarante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAbilitoDichiarante.Click
        ' The enabled state of PIVAControllante stands for the state of all four fields, which
        ' always switch together.
        If PIVAControllante.Enabled = False Then
            PIVAControllante.Enabled = True
            UltimoMese.Enabled = True
            LiquidazioneGruppo.Enabled = True
            CodiceFiscaleSocieta.Enabled = True

        Else
            ' Disabling also empties the fields, so values typed while they were enabled do not
            ' stay behind; LiquidazioneGruppo is reset to False rather than to an empty string.
            PIVAControllante.Enabled = False
            PIVAControllante.Value = ""
            UltimoMese.Enabled = False
            UltimoMese.Value = ""
            LiquidazioneGruppo.Enabled = False
            LiquidazioneGruppo.Value = False
            CodiceFiscaleSocieta.Enabled = False
            CodiceFiscaleSocieta.Value = ""
        End If
    End Sub

    Private Sub CartComunicazLiqIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CartComunLiqIva.LostFocus
        ' Runs on every exit from the field, whether the value was typed or set by browsing.
        SaveSetting("TalreDor", "Cartelle", "CartComunLiqIva", CartComunLiqIva.Value)
    End Sub

    Private Sub L1IvaEsigibile_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L1IvaEsigibile.LostFocus
        Dim tmpLiquidazione As Decimal

        ' For example, 1000 minus 1200 gives -200, so due becomes 0 and credit becomes 200; a
        ' difference of exactly 0 takes the Else branch and sets both to 0.
        tmpLiquidazione = L1IvaEsigibile.Value - L1IvaDetratta.Value
        If tmpLiquidazione > 0 Then
            L1IvaDovuta.Value = tmpLiquidazione
            L1IvaCredito.Value = 0
        Else
            L1IvaDovuta.Value = 0
            L1IvaCredito.Value = tmpLiquidazione * -1
        End If
    End Sub


    Private Sub L1IvaDetratta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L1IvaDetratta.LostFocus
        Dim tmpLiquidazione As Decimal

        ' Repeats the calculation of the other handler, so the result is the same whichever of the
        ' two fields is left last; both must be changed together.
        tmpLiquidazione = L1IvaEsigibile.Value - L1IvaDetratta.Value
        If tmpLiquidazione > 0 Then
            L1IvaDovuta.Value = tmpLiquidazione
            L1IvaCredito.Value = 0
        Else
            L1IvaDovuta.Value = 0
            L1IvaCredito.Value = tmpLiquidazione * -1
        End If
    End Sub

End Class
