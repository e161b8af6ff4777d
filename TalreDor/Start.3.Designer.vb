Partial Class Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents AltreEsportazioniPersonalizzateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents FatturatoPerMeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelAcquista As System.Windows.Forms.Label
    Friend WithEvents UtentiEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaEstrattoContoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Cespiti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivioCespitiEAmmortamentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategorieCespitiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TracciaturaOrdiniDdtFattureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManutenzioneDataBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ApriCartellaFattureEletronicheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TracciabilitàLOTTInuovaFunzioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisposizioneIncassoRibaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SituazioneContenitoriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoFatturePagateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovaCUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pb1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Pb2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Pb3 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LabelTempo As System.Windows.Forms.Label
    Friend WithEvents RiconciliazioneBancariaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScaricaFilesXmlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaGiornaleDiMagazzinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_TracciabilitaLotti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_Carico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_ScaricoDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_Scarico As System.Windows.Forms.ToolStripMenuItem

End Class
