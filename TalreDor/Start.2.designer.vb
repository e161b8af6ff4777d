Partial Class Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabellePerFatturazioneEMagazzinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrasmissioneDatiFattureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportazioneAnagraficheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibaEBonificiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistintaRibaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ServiziFatturazioneElettronica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvioRicezioneFattureElettronicheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelDitta As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EsportazioneDatiZenvobexEdAltroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZenvoBexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportazioniFatturePersonalizzateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdiniSettimanaliECreazioneDDTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportazioneSpeseMedicheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DettaglioRegistrazioniPerProdottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ContabilitàAnalitica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnagraficaCentriDiCostoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportPerCentroDiCostoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FunzioniPersonalizzateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollegamentiIvaAnnualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
