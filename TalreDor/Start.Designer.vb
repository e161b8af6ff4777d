Partial Class Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportMagazzinoOrdiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SituazioneOrdiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoDocumentiPerTipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdottiEServiziPerFatturazioneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivioProdottiEServiziToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListiniToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RegistrazioniIVAfattureCorrispettiviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrimaNotaPiuScadenzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
