Imports BrariZa
Imports ComunicazioniAEdll
Partial Class InvioRicezione
    Inherits System.Windows.Forms.Form

    Friend WithEvents McTab1 As BrariZa.McTab
    Friend WithEvents McTabHome As BrariZa.McTabPage
    Friend WithEvents McTabFattureDaInviare As BrariZa.McTabPage
    Friend WithEvents McTabFattureInviate As BrariZa.McTabPage
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pPortaleWeb As System.Windows.Forms.Button
    Friend WithEvents pOrdina As System.Windows.Forms.Button
    Friend WithEvents pImpostazioni As System.Windows.Forms.Button
    Friend WithEvents DtPartenzaServizio As BrariZa.iDatiText
    Friend WithEvents McTabFattureRicevute As BrariZa.McTabPage
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents pFattureRicevute As System.Windows.Forms.Button
    Friend WithEvents pFattureInviate As System.Windows.Forms.Button
    Friend WithEvents pFattureDaInviare As System.Windows.Forms.Button
    Friend WithEvents LabelPivaDitta2 As BrariZa.Label
    Friend WithEvents pRefreshFattureDaInviare As System.Windows.Forms.Button
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents GrFatDainviare As BrariZa.GrigliaX
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents DaNoiCkAncheInStato1000 As System.Windows.Forms.CheckBox
    Friend WithEvents PInvio As System.Windows.Forms.Button
    Friend WithEvents SelezionaFattDaInviareCheck As ComunicazioniAEdll.iDatiX
    Friend WithEvents GrFatInviate As BrariZa.GrigliaX
    Friend WithEvents pRefreshFattureInviate As System.Windows.Forms.Button
    Friend WithEvents CkAncheGiaContabilizzateOld As System.Windows.Forms.CheckBox
    Friend WithEvents pDanoiPulisci As System.Windows.Forms.Button
    Friend WithEvents DtUltimoScarico As BrariZa.iDatiText
    Friend WithEvents GrFatRicOld As BrariZa.GrigliaX
    Friend WithEvents pScaricaFattureRicevuteOld As System.Windows.Forms.Button
    Friend WithEvents pIndietro1 As System.Windows.Forms.Button
    Friend WithEvents pIndietro4 As System.Windows.Forms.Button
    Friend WithEvents pIndietro2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents LabelMultiLineInfoFatXml As BrariZa.LabelMultiLine
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents McTabFattureRicevuteOld As BrariZa.McTabPage
    Friend WithEvents pIndietro3 As System.Windows.Forms.Button
    Friend WithEvents GridTmpFatXmlRic As BrariZa.GrigliaX
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents PagSucc As System.Windows.Forms.Button
    Friend WithEvents PagPrec As System.Windows.Forms.Button
    Friend WithEvents RighePerPagina As BrariZa.iDatiText
    Friend WithEvents Refresh As System.Windows.Forms.Button
    Friend WithEvents LeggiSubitoXml As BrariZa.iDatiText
    Friend WithEvents LabelTempo As BrariZa.Label

    Friend WithEvents DaRegistrazioniIva As BrariZa.Label

    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents SoloNonContabilizzate As BrariZa.iDatiText
End Class
