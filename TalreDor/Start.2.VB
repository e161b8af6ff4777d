Partial Public Class Start
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Start))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.Menu_Anagrafiche_tabelle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuzzAnagrafiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioProdottiEServiziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListiniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagazziniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiciPagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollegamentiIvaAnnualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fatture_Ddt_Ordini = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmissioneFattureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportMagazzinoOrdiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracciabilitàLOTTInuovaFunzioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituazioneOrdiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracciaturaOrdiniDdtFattureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoDocumentiPerTipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DettaglioRegistrazioniPerProdottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituazioneContenitoriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaGiornaleDiMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoDocumentiPerTipoNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZenvoBexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportazioniFatturePersonalizzateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportazioneSpeseMedicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltreEsportazioniPersonalizzateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdiniSettimanaliECreazioneDDTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_TracciabilitaLotti = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_Carico = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_ScaricoDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_Scarico = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_Fatture = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_AnagraficaProdotti = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuLotti_AnagraficheCliFor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracciabilitàERintracciabilitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportMovimentazioneMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Contabilità_ed_Iva = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazioniContabiliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimaNotaPiuScadenzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentiPerContopartitariToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FatturatoPerMeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEstrattoContoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoFatturePagateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistriIvaEGiornaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasmissioneDatiFattureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RibaEBonificiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisposizioneIncassoRibaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistintaRibaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiconciliazioneBancariaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaCUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ServiziFatturazioneElettronica = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvioRicezioneFattureElettronicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriCartellaFattureEletronicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricaFilesXmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ContabilitàAnalitica = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnagraficaCentriDiCostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportPerCentroDiCostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FunzioniPersonalizzateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Cespiti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioCespitiEAmmortamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorieCespitiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Impostazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreazioneNuovaDittaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezioneDittaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IvaMensileOTrimestraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaIntestazioneDocumentiEmessiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniEsercizioContabileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminazioneRegistrazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportazioneDaWinCogeVecchioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportazioneAnagraficheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtentiEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManutenzioneDataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.LabelDitta = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Pb2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Pb3 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Riduci = New System.Windows.Forms.Label()
        Me.Ingrandisci = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PanelSx = New System.Windows.Forms.Panel()
        Me.LabelAcquista = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelLicenza = New System.Windows.Forms.Label()
        Me.LabelVer = New System.Windows.Forms.Label()
        Me.PanelCollegamentiVeloci = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.LabelTempo = New System.Windows.Forms.Label()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSx.SuspendLayout()
        Me.PanelCollegamentiVeloci.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.GripMargin = New System.Windows.Forms.Padding(2)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Anagrafiche_tabelle, Me.Menu_Fatture_Ddt_Ordini, Me.Menu_TracciabilitaLotti, Me.Menu_Contabilità_ed_Iva, Me.Menu_ServiziFatturazioneElettronica, Me.Menu_ContabilitàAnalitica, Me.Menu_Cespiti, Me.Menu_Impostazioni})
        Me.MenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Margin = New System.Windows.Forms.Padding(2)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip.Size = New System.Drawing.Size(1270, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'Menu_Anagrafiche_tabelle
        '
        Me.Menu_Anagrafiche_tabelle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.MenuzzAnagrafiche, Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1, Me.CodiciPagamentoToolStripMenuItem, Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem, Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem})
        Me.Menu_Anagrafiche_tabelle.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.Menu_Anagrafiche_tabelle.Name = "Menu_Anagrafiche_tabelle"
        Me.Menu_Anagrafiche_tabelle.Size = New System.Drawing.Size(147, 20)
        Me.Menu_Anagrafiche_tabelle.Text = "Anagrafiche e tabelle"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(344, 6)
        '
        'MenuzzAnagrafiche
        '
        Me.MenuzzAnagrafiche.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuzzAnagrafiche.Name = "MenuzzAnagrafiche"
        Me.MenuzzAnagrafiche.Size = New System.Drawing.Size(347, 22)
        Me.MenuzzAnagrafiche.Text = "Anagrafica clienti e fornitori"
        '
        'ProdottiEServiziPerFatturazioneToolStripMenuItem1
        '
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivioProdottiEServiziToolStripMenuItem, Me.ListiniToolStripMenuItem1, Me.MagazziniToolStripMenuItem})
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1.Name = "ProdottiEServiziPerFatturazioneToolStripMenuItem1"
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1.Size = New System.Drawing.Size(347, 22)
        Me.ProdottiEServiziPerFatturazioneToolStripMenuItem1.Text = "Prodotti e servizi per magazzino e fatturazione"
        '
        'ArchivioProdottiEServiziToolStripMenuItem
        '
        Me.ArchivioProdottiEServiziToolStripMenuItem.Name = "ArchivioProdottiEServiziToolStripMenuItem"
        Me.ArchivioProdottiEServiziToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ArchivioProdottiEServiziToolStripMenuItem.Tag = "20"
        Me.ArchivioProdottiEServiziToolStripMenuItem.Text = "Archivio prodotti e servizi"
        '
        'ListiniToolStripMenuItem1
        '
        Me.ListiniToolStripMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListiniToolStripMenuItem1.Name = "ListiniToolStripMenuItem1"
        Me.ListiniToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.ListiniToolStripMenuItem1.Text = "Listini"
        '
        'MagazziniToolStripMenuItem
        '
        Me.MagazziniToolStripMenuItem.Name = "MagazziniToolStripMenuItem"
        Me.MagazziniToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.MagazziniToolStripMenuItem.Text = "Magazzini"
        '
        'CodiciPagamentoToolStripMenuItem
        '
        Me.CodiciPagamentoToolStripMenuItem.Name = "CodiciPagamentoToolStripMenuItem"
        Me.CodiciPagamentoToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.CodiciPagamentoToolStripMenuItem.Text = "Codici Pagamento"
        '
        'PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem
        '
        Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.CollegamentiIvaAnnualeToolStripMenuItem, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.BancheToolStripMenuItem})
        Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Name = "PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem"
        Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Text = "Tabelle per contabilità"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem24})
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem16.Text = "Piano dei conti"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem17.Text = "Anagrafica piano dei conti"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem18.Text = "Mastri"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem24.Text = "Codici riclassificazione"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem25.Text = "Causali contabili"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem26.Text = "Codici Iva"
        '
        'CollegamentiIvaAnnualeToolStripMenuItem
        '
        Me.CollegamentiIvaAnnualeToolStripMenuItem.Name = "CollegamentiIvaAnnualeToolStripMenuItem"
        Me.CollegamentiIvaAnnualeToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CollegamentiIvaAnnualeToolStripMenuItem.Text = "Collegamenti dichiaraz. IVA"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem27.Text = "Registri Iva"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem28.Text = "Ritenute"
        '
        'BancheToolStripMenuItem
        '
        Me.BancheToolStripMenuItem.Name = "BancheToolStripMenuItem"
        Me.BancheToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.BancheToolStripMenuItem.Text = "Banche"
        '
        'TabellePerFatturazioneEMagazzinoToolStripMenuItem
        '
        Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem32, Me.ToolStripMenuItem34, Me.ToolStripMenuItem33, Me.ToolStripMenuItem29, Me.ToolStripMenuItem30, Me.ToolStripMenuItem31, Me.PortoToolStripMenuItem})
        Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Name = "TabellePerFatturazioneEMagazzinoToolStripMenuItem"
        Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Text = "Tabelle per fatturazione e magazzino"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem32.Text = "Impostazione tipi documento"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem34.Text = "Categorie prodotti"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem33.Text = "Agenti"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem29.Text = "Vettori"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem30.Text = "Aspetto esteriore dei beni"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem31.Text = "Causali trasporto per ddt"
        '
        'PortoToolStripMenuItem
        '
        Me.PortoToolStripMenuItem.Name = "PortoToolStripMenuItem"
        Me.PortoToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PortoToolStripMenuItem.Text = "Porto"
        '
        'Menu_Fatture_Ddt_Ordini
        '
        Me.Menu_Fatture_Ddt_Ordini.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmissioneFattureToolStripMenuItem1, Me.ReportMagazzinoOrdiniToolStripMenuItem, Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem, Me.OrdiniSettimanaliECreazioneDDTToolStripMenuItem})
        Me.Menu_Fatture_Ddt_Ordini.Name = "Menu_Fatture_Ddt_Ordini"
        Me.Menu_Fatture_Ddt_Ordini.Size = New System.Drawing.Size(190, 20)
        Me.Menu_Fatture_Ddt_Ordini.Text = "Fatture-ddt-magazzino-ordini"
        '
        'EmissioneFattureToolStripMenuItem1
        '
        Me.EmissioneFattureToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.EmissioneFattureToolStripMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmissioneFattureToolStripMenuItem1.Name = "EmissioneFattureToolStripMenuItem1"
        Me.EmissioneFattureToolStripMenuItem1.ShortcutKeyDisplayString = ""
        Me.EmissioneFattureToolStripMenuItem1.Size = New System.Drawing.Size(480, 22)
        Me.EmissioneFattureToolStripMenuItem1.Text = "Fatture, Fatture elettroniche, ddt, ordini e movimentazione magazzino"
        '
        'ReportMagazzinoOrdiniToolStripMenuItem
        '
        Me.ReportMagazzinoOrdiniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem, Me.DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem, Me.DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem, Me.TracciabilitàLOTTInuovaFunzioneToolStripMenuItem, Me.SituazioneOrdiniToolStripMenuItem, Me.TracciaturaOrdiniDdtFattureToolStripMenuItem, Me.ElencoDocumentiPerTipoToolStripMenuItem, Me.DettaglioRegistrazioniPerProdottoToolStripMenuItem, Me.ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem, Me.ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem, Me.ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem, Me.SituazioneContenitoriToolStripMenuItem, Me.CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem, Me.StampaGiornaleDiMagazzinoToolStripMenuItem, Me.ElencoDocumentiPerTipoNewToolStripMenuItem})
        Me.ReportMagazzinoOrdiniToolStripMenuItem.Name = "ReportMagazzinoOrdiniToolStripMenuItem"
        Me.ReportMagazzinoOrdiniToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
        Me.ReportMagazzinoOrdiniToolStripMenuItem.Text = "Report movimentazione magazzino, lotti, ordini, documenti"
        '
        'SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem
        '
        Me.SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem.Name = "SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem"
        Me.SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem.Text = "Elenco prodotti con dati anagrafici, giacenza, ordinato, disponibile, valorizzazi" & _
    "one"
        '
        'DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem
        '
        Me.DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem.Name = "DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem"
        Me.DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem.Text = "Dettaglio movimentazione magazzino per prodotto"
        '
        'DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem
        '
        Me.DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem.Name = "DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem"
        Me.DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem.Text = "Tracciabilità LOTTI"
        '
        'TracciabilitàLOTTInuovaFunzioneToolStripMenuItem
        '
        Me.TracciabilitàLOTTInuovaFunzioneToolStripMenuItem.Name = "TracciabilitàLOTTInuovaFunzioneToolStripMenuItem"
        Me.TracciabilitàLOTTInuovaFunzioneToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.TracciabilitàLOTTInuovaFunzioneToolStripMenuItem.Text = "Tracciabilità LOTTI (nuova funzione)"
        '
        'SituazioneOrdiniToolStripMenuItem
        '
        Me.SituazioneOrdiniToolStripMenuItem.Name = "SituazioneOrdiniToolStripMenuItem"
        Me.SituazioneOrdiniToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.SituazioneOrdiniToolStripMenuItem.Text = "Situazione ordini clienti ed ordini fornitori"
        '
        'TracciaturaOrdiniDdtFattureToolStripMenuItem
        '
        Me.TracciaturaOrdiniDdtFattureToolStripMenuItem.Name = "TracciaturaOrdiniDdtFattureToolStripMenuItem"
        Me.TracciaturaOrdiniDdtFattureToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.TracciaturaOrdiniDdtFattureToolStripMenuItem.Text = "Tracciatura Ordini > Ddt > Fatture"
        '
        'ElencoDocumentiPerTipoToolStripMenuItem
        '
        Me.ElencoDocumentiPerTipoToolStripMenuItem.Name = "ElencoDocumentiPerTipoToolStripMenuItem"
        Me.ElencoDocumentiPerTipoToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.ElencoDocumentiPerTipoToolStripMenuItem.Text = "Elenco documenti per tipo"
        '
        'DettaglioRegistrazioniPerProdottoToolStripMenuItem
        '
        Me.DettaglioRegistrazioniPerProdottoToolStripMenuItem.Name = "DettaglioRegistrazioniPerProdottoToolStripMenuItem"
        Me.DettaglioRegistrazioniPerProdottoToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.DettaglioRegistrazioniPerProdottoToolStripMenuItem.Text = "Report per prodotto con quantita ed importi movimentati e fatturati"
        '
        'ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem
        '
        Me.ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem.Name = "ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuI" & _
    "tem"
        Me.ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem.Text = "Report per cliente o fornitore con quantita ed importi movimentati e fatturati"
        '
        'ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem
        '
        Me.ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem.Name = "ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem"
        Me.ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem.Text = "Confronto per prodotto fatturato e movimentazione con periodi precedenti"
        '
        'ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem
        '
        Me.ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem.Name = "ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem"
        Me.ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem.Text = "Elenco fatture per agente e calcolo provvigioni"
        '
        'SituazioneContenitoriToolStripMenuItem
        '
        Me.SituazioneContenitoriToolStripMenuItem.Name = "SituazioneContenitoriToolStripMenuItem"
        Me.SituazioneContenitoriToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.SituazioneContenitoriToolStripMenuItem.Text = "Situazione contenitori"
        '
        'CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem
        '
        Me.CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem.Name = "CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem"
        Me.CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem.Text = "Calcolo fabbisogni (da ordinato clientti tramite esplosione distinta base)"
        '
        'StampaGiornaleDiMagazzinoToolStripMenuItem
        '
        Me.StampaGiornaleDiMagazzinoToolStripMenuItem.Name = "StampaGiornaleDiMagazzinoToolStripMenuItem"
        Me.StampaGiornaleDiMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.StampaGiornaleDiMagazzinoToolStripMenuItem.Text = "Stampa giornale di magazzino"
        '
        'ElencoDocumentiPerTipoNewToolStripMenuItem
        '
        Me.ElencoDocumentiPerTipoNewToolStripMenuItem.Name = "ElencoDocumentiPerTipoNewToolStripMenuItem"
        Me.ElencoDocumentiPerTipoNewToolStripMenuItem.Size = New System.Drawing.Size(557, 22)
        Me.ElencoDocumentiPerTipoNewToolStripMenuItem.Text = "Elenco documenti per tipo spec."
        '
        'EsportazioneDatiZenvobexEdAltroToolStripMenuItem
        '
        Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZenvoBexToolStripMenuItem, Me.EsportazioniFatturePersonalizzateToolStripMenuItem, Me.EsportazioneSpeseMedicheToolStripMenuItem, Me.AltreEsportazioniPersonalizzateToolStripMenuItem})
        Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem.Name = "EsportazioneDatiZenvobexEdAltroToolStripMenuItem"
        Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
        Me.EsportazioneDatiZenvobexEdAltroToolStripMenuItem.Text = "Esportazione dati Zenvobex ed altro"
        '
        'ZenvoBexToolStripMenuItem
        '
        Me.ZenvoBexToolStripMenuItem.Name = "ZenvoBexToolStripMenuItem"
        Me.ZenvoBexToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ZenvoBexToolStripMenuItem.Text = "Creazione file ZenvoBex"
        '
        'EsportazioniFatturePersonalizzateToolStripMenuItem
        '
        Me.EsportazioniFatturePersonalizzateToolStripMenuItem.Name = "EsportazioniFatturePersonalizzateToolStripMenuItem"
        Me.EsportazioniFatturePersonalizzateToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.EsportazioniFatturePersonalizzateToolStripMenuItem.Text = "Esportazioni personalizzate"
        '
        'EsportazioneSpeseMedicheToolStripMenuItem
        '
        Me.EsportazioneSpeseMedicheToolStripMenuItem.Name = "EsportazioneSpeseMedicheToolStripMenuItem"
        Me.EsportazioneSpeseMedicheToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.EsportazioneSpeseMedicheToolStripMenuItem.Text = "Esportazione spese sanitarie"
        '
        'AltreEsportazioniPersonalizzateToolStripMenuItem
        '
        Me.AltreEsportazioniPersonalizzateToolStripMenuItem.Name = "AltreEsportazioniPersonalizzateToolStripMenuItem"
        Me.AltreEsportazioniPersonalizzateToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.AltreEsportazioniPersonalizzateToolStripMenuItem.Text = "Altre esportazioni personalizzate"
        '
        'OrdiniSettimanaliECreazioneDDTToolStripMenuItem
        '
        Me.OrdiniSettimanaliECreazioneDDTToolStripMenuItem.Name = "OrdiniSettimanaliECreazioneDDTToolStripMenuItem"
        Me.OrdiniSettimanaliECreazioneDDTToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
        Me.OrdiniSettimanaliECreazioneDDTToolStripMenuItem.Text = "Ordini settimanali"
        '
        'Menu_TracciabilitaLotti
        '
        Me.Menu_TracciabilitaLotti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuLotti_Carico, Me.SubMenuLotti_ScaricoDB, Me.SubMenuLotti_Scarico, Me.SubMenuLotti_Fatture, Me.SubMenuLotti_AnagraficaProdotti, Me.SubMenuLotti_AnagraficheCliFor, Me.ReportToolStripMenuItem})
        Me.Menu_TracciabilitaLotti.Name = "Menu_TracciabilitaLotti"
        Me.Menu_TracciabilitaLotti.Size = New System.Drawing.Size(143, 20)
        Me.Menu_TracciabilitaLotti.Text = "Tracciabilità dei Lotti"
        '
        'SubMenuLotti_Carico
        '
        Me.SubMenuLotti_Carico.Name = "SubMenuLotti_Carico"
        Me.SubMenuLotti_Carico.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_Carico.Text = "Carico merce in entrata"
        '
        'SubMenuLotti_ScaricoDB
        '
        Me.SubMenuLotti_ScaricoDB.Name = "SubMenuLotti_ScaricoDB"
        Me.SubMenuLotti_ScaricoDB.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_ScaricoDB.Text = "Carico prodotti e sarico componenti e lotti"
        '
        'SubMenuLotti_Scarico
        '
        Me.SubMenuLotti_Scarico.Name = "SubMenuLotti_Scarico"
        Me.SubMenuLotti_Scarico.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_Scarico.Text = "Scarico merce in uscita"
        '
        'SubMenuLotti_Fatture
        '
        Me.SubMenuLotti_Fatture.Name = "SubMenuLotti_Fatture"
        Me.SubMenuLotti_Fatture.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_Fatture.Text = "Fatture immediate"
        '
        'SubMenuLotti_AnagraficaProdotti
        '
        Me.SubMenuLotti_AnagraficaProdotti.Name = "SubMenuLotti_AnagraficaProdotti"
        Me.SubMenuLotti_AnagraficaProdotti.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_AnagraficaProdotti.Text = "Anagrafica prodotti, ricette, distinta base"
        '
        'SubMenuLotti_AnagraficheCliFor
        '
        Me.SubMenuLotti_AnagraficheCliFor.Name = "SubMenuLotti_AnagraficheCliFor"
        Me.SubMenuLotti_AnagraficheCliFor.Size = New System.Drawing.Size(321, 22)
        Me.SubMenuLotti_AnagraficheCliFor.Text = "Anagrafiche fornitori e clienti"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TracciabilitàERintracciabilitàToolStripMenuItem, Me.ReportMovimentazioneMagazzinoToolStripMenuItem, Me.ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(321, 22)
        Me.ReportToolStripMenuItem.Text = "Report tracciabilità e rintracciabilità"
        '
        'TracciabilitàERintracciabilitàToolStripMenuItem
        '
        Me.TracciabilitàERintracciabilitàToolStripMenuItem.Name = "TracciabilitàERintracciabilitàToolStripMenuItem"
        Me.TracciabilitàERintracciabilitàToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.TracciabilitàERintracciabilitàToolStripMenuItem.Text = "Tracciabilità e rintracciabilità"
        '
        'ReportMovimentazioneMagazzinoToolStripMenuItem
        '
        Me.ReportMovimentazioneMagazzinoToolStripMenuItem.Name = "ReportMovimentazioneMagazzinoToolStripMenuItem"
        Me.ReportMovimentazioneMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ReportMovimentazioneMagazzinoToolStripMenuItem.Text = "Report movimentazione magazzino"
        '
        'ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem
        '
        Me.ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem.Name = "ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem"
        Me.ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem.Text = "Elenco prodotti, dati anagrafici, giacenza, ecc."
        '
        'Menu_Contabilità_ed_Iva
        '
        Me.Menu_Contabilità_ed_Iva.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrazioniContabiliToolStripMenuItem, Me.StampeToolStripMenuItem, Me.RegistriIvaEGiornaleToolStripMenuItem, Me.RibaEBonificiToolStripMenuItem, Me.RiconciliazioneBancariaToolStripMenuItem, Me.NuovaCUToolStripMenuItem})
        Me.Menu_Contabilità_ed_Iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_Contabilità_ed_Iva.Name = "Menu_Contabilità_ed_Iva"
        Me.Menu_Contabilità_ed_Iva.Size = New System.Drawing.Size(153, 20)
        Me.Menu_Contabilità_ed_Iva.Text = "     Contabilità ed Iva     "
        '
        'RegistrazioniContabiliToolStripMenuItem
        '
        Me.RegistrazioniContabiliToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem, Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem, Me.PrimaNotaPiuScadenzeToolStripMenuItem, Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem, Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1, Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem, Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem, Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem, Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem})
        Me.RegistrazioniContabiliToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazioniContabiliToolStripMenuItem.Name = "RegistrazioniContabiliToolStripMenuItem"
        Me.RegistrazioniContabiliToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RegistrazioniContabiliToolStripMenuItem.Tag = "10"
        Me.RegistrazioniContabiliToolStripMenuItem.Text = "Registrazioni contabili"
        '
        'RegistrazioniIVAfattureCorrispettiviToolStripMenuItem
        '
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.Name = "RegistrazioniIVAfattureCorrispettiviToolStripMenuItem"
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.Text = "Registrazioni IVA (fatture elettroniche ricevute, corrispettivi, ...)"
        '
        'RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem
        '
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.Name = "RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem"
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.Text = "Registrazioni non iva (scritture varie prima nota)"
        '
        'PrimaNotaPiuScadenzeToolStripMenuItem
        '
        Me.PrimaNotaPiuScadenzeToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaNotaPiuScadenzeToolStripMenuItem.Name = "PrimaNotaPiuScadenzeToolStripMenuItem"
        Me.PrimaNotaPiuScadenzeToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.PrimaNotaPiuScadenzeToolStripMenuItem.Text = "Prima nota + scadenze"
        Me.PrimaNotaPiuScadenzeToolStripMenuItem.Visible = False
        '
        'RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem
        '
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.Name = "RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem"
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.Text = "Registrazione pagamenti tramite selezione scadenze"
        '
        'RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1
        '
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.Name = "RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1"
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.Text = "Registrazione pagamenti tramite selezione fatture"
        '
        'InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem
        '
        Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.Name = "InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem"
        Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.Text = "Inserim.manuale saldi apertura clienti/fornitori e scadenze"
        '
        'RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem
        '
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Name = "RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem"
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Text = "Registrazione pagamento ritenute d'acconto"
        Me.RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Visible = False
        '
        'RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem
        '
        Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem.Name = "RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem"
        Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem.Text = "Registrazione in blocco mensile dei corrispettivi giornalieri"
        '
        'ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem
        '
        Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Name = "ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem"
        Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Text = "Scritture automatiche di chiusura e apertura esercizio contabile"
        '
        'StampeToolStripMenuItem
        '
        Me.StampeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimentiPerContopartitariToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.FatturatoPerMeseToolStripMenuItem, Me.ToolStripMenuItem4, Me.StampaEstrattoContoToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem, Me.ToolStripMenuItem10, Me.ElencoFatturePagateToolStripMenuItem})
        Me.StampeToolStripMenuItem.Name = "StampeToolStripMenuItem"
        Me.StampeToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.StampeToolStripMenuItem.Text = "Stampe"
        '
        'MovimentiPerContopartitariToolStripMenuItem
        '
        Me.MovimentiPerContopartitariToolStripMenuItem.Name = "MovimentiPerContopartitariToolStripMenuItem"
        Me.MovimentiPerContopartitariToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.MovimentiPerContopartitariToolStripMenuItem.Tag = "10"
        Me.MovimentiPerContopartitariToolStripMenuItem.Text = "Movimenti per conto (partitari)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem2.Text = "Elenco scritture contabili"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem3.Text = "Elenco fatture e registrazioni iva"
        '
        'FatturatoPerMeseToolStripMenuItem
        '
        Me.FatturatoPerMeseToolStripMenuItem.Name = "FatturatoPerMeseToolStripMenuItem"
        Me.FatturatoPerMeseToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.FatturatoPerMeseToolStripMenuItem.Text = "Fatturato per mese"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem4.Text = "Situazione scadenze e fatture da pagare"
        '
        'StampaEstrattoContoToolStripMenuItem
        '
        Me.StampaEstrattoContoToolStripMenuItem.Name = "StampaEstrattoContoToolStripMenuItem"
        Me.StampaEstrattoContoToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.StampaEstrattoContoToolStripMenuItem.Text = "Stampa estratto conto"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem5.Text = "Situazione contabile clienti e fornitori"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem6.Text = "Bilancio di verifica"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem7.Text = "Bilancio a sezioni contrapposte (basato su piano dei conti)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem8.Text = "Bilancio riclassificato (schema cee)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem9.Text = "Stampa certificazione compensi soggetti a ritenuta (obsoleto)"
        '
        'ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem
        '
        Me.ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem.Name = "ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem"
        Me.ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem.Text = "Confronto per periodo dei costi e ricavi "
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(438, 22)
        Me.ToolStripMenuItem10.Text = "Esportazione dati per Spesometro fino al 2016"
        '
        'ElencoFatturePagateToolStripMenuItem
        '
        Me.ElencoFatturePagateToolStripMenuItem.Name = "ElencoFatturePagateToolStripMenuItem"
        Me.ElencoFatturePagateToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.ElencoFatturePagateToolStripMenuItem.Text = "Elenco fatture pagate"
        '
        'RegistriIvaEGiornaleToolStripMenuItem
        '
        Me.RegistriIvaEGiornaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem, Me.TrasmissioneDatiFattureToolStripMenuItem, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23})
        Me.RegistriIvaEGiornaleToolStripMenuItem.Name = "RegistriIvaEGiornaleToolStripMenuItem"
        Me.RegistriIvaEGiornaleToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RegistriIvaEGiornaleToolStripMenuItem.Text = "Registri iva e giornale"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem11.Tag = "10"
        Me.ToolStripMenuItem11.Text = "Stampa registri iva e liquidazione periodica"
        '
        'ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem
        '
        Me.ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem.Name = "ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem"
        Me.ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem.Text = "Comunicazione liquidazioni periodiche iva"
        '
        'TrasmissioneDatiFattureToolStripMenuItem
        '
        Me.TrasmissioneDatiFattureToolStripMenuItem.Name = "TrasmissioneDatiFattureToolStripMenuItem"
        Me.TrasmissioneDatiFattureToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.TrasmissioneDatiFattureToolStripMenuItem.Text = "Trasmissione dati fatture - Esterometro"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem19.Text = "Inserimento versamenti IVA effettuati"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem20.Text = "Riepilogo iva annuale e dati per dichiarazione IVA"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem21.Text = "Stampa LibroGiornale"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem22.Text = "Registro incassi e pagamenti in regime di cassa"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(373, 22)
        Me.ToolStripMenuItem23.Text = "Libro Inventari"
        '
        'RibaEBonificiToolStripMenuItem
        '
        Me.RibaEBonificiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisposizioneIncassoRibaToolStripMenuItem, Me.DistintaRibaToolStripMenuItem})
        Me.RibaEBonificiToolStripMenuItem.Name = "RibaEBonificiToolStripMenuItem"
        Me.RibaEBonificiToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RibaEBonificiToolStripMenuItem.Text = "Disposizioni bancarie"
        '
        'DisposizioneIncassoRibaToolStripMenuItem
        '
        Me.DisposizioneIncassoRibaToolStripMenuItem.Name = "DisposizioneIncassoRibaToolStripMenuItem"
        Me.DisposizioneIncassoRibaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.DisposizioneIncassoRibaToolStripMenuItem.Text = "Disposizioni incasso Riba e Bonifici "
        '
        'DistintaRibaToolStripMenuItem
        '
        Me.DistintaRibaToolStripMenuItem.Name = "DistintaRibaToolStripMenuItem"
        Me.DistintaRibaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.DistintaRibaToolStripMenuItem.Text = "Disposizione incasso Riba (obsoleto)"
        '
        'RiconciliazioneBancariaToolStripMenuItem
        '
        Me.RiconciliazioneBancariaToolStripMenuItem.Name = "RiconciliazioneBancariaToolStripMenuItem"
        Me.RiconciliazioneBancariaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RiconciliazioneBancariaToolStripMenuItem.Text = "Riconciliazione bancaria"
        '
        'NuovaCUToolStripMenuItem
        '
        Me.NuovaCUToolStripMenuItem.Name = "NuovaCUToolStripMenuItem"
        Me.NuovaCUToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.NuovaCUToolStripMenuItem.Text = "CU lavoratori autonomi ver.2"
        '
        'Menu_ServiziFatturazioneElettronica
        '
        Me.Menu_ServiziFatturazioneElettronica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvioRicezioneFattureElettronicheToolStripMenuItem, Me.ImpostazioniToolStripMenuItem, Me.ApriCartellaFattureEletronicheToolStripMenuItem, Me.ScaricaFilesXmlToolStripMenuItem})
        Me.Menu_ServiziFatturazioneElettronica.Name = "Menu_ServiziFatturazioneElettronica"
        Me.Menu_ServiziFatturazioneElettronica.Size = New System.Drawing.Size(164, 20)
        Me.Menu_ServiziFatturazioneElettronica.Text = "Servizi fattura elettronica"
        '
        'InvioRicezioneFattureElettronicheToolStripMenuItem
        '
        Me.InvioRicezioneFattureElettronicheToolStripMenuItem.Name = "InvioRicezioneFattureElettronicheToolStripMenuItem"
        Me.InvioRicezioneFattureElettronicheToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.InvioRicezioneFattureElettronicheToolStripMenuItem.Text = "Invio/Ricezione Integrato"
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ImpostazioniToolStripMenuItem.Text = "Impostazioni"
        '
        'ApriCartellaFattureEletronicheToolStripMenuItem
        '
        Me.ApriCartellaFattureEletronicheToolStripMenuItem.Name = "ApriCartellaFattureEletronicheToolStripMenuItem"
        Me.ApriCartellaFattureEletronicheToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ApriCartellaFattureEletronicheToolStripMenuItem.Text = "Cartella fatture elettroniche"
        '
        'ScaricaFilesXmlToolStripMenuItem
        '
        Me.ScaricaFilesXmlToolStripMenuItem.Name = "ScaricaFilesXmlToolStripMenuItem"
        Me.ScaricaFilesXmlToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ScaricaFilesXmlToolStripMenuItem.Text = "Scarica files xml"
        '
        'Menu_ContabilitàAnalitica
        '
        Me.Menu_ContabilitàAnalitica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnagraficaCentriDiCostoToolStripMenuItem, Me.ReportPerCentroDiCostoToolStripMenuItem, Me.FunzioniPersonalizzateToolStripMenuItem})
        Me.Menu_ContabilitàAnalitica.Name = "Menu_ContabilitàAnalitica"
        Me.Menu_ContabilitàAnalitica.Size = New System.Drawing.Size(136, 20)
        Me.Menu_ContabilitàAnalitica.Text = "Contabilità analitica"
        '
        'AnagraficaCentriDiCostoToolStripMenuItem
        '
        Me.AnagraficaCentriDiCostoToolStripMenuItem.Name = "AnagraficaCentriDiCostoToolStripMenuItem"
        Me.AnagraficaCentriDiCostoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AnagraficaCentriDiCostoToolStripMenuItem.Text = "Anagrafica centri di costo"
        '
        'ReportPerCentroDiCostoToolStripMenuItem
        '
        Me.ReportPerCentroDiCostoToolStripMenuItem.Name = "ReportPerCentroDiCostoToolStripMenuItem"
        Me.ReportPerCentroDiCostoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ReportPerCentroDiCostoToolStripMenuItem.Text = "Report per centro di costo"
        '
        'FunzioniPersonalizzateToolStripMenuItem
        '
        Me.FunzioniPersonalizzateToolStripMenuItem.Enabled = False
        Me.FunzioniPersonalizzateToolStripMenuItem.Name = "FunzioniPersonalizzateToolStripMenuItem"
        Me.FunzioniPersonalizzateToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FunzioniPersonalizzateToolStripMenuItem.Text = "Funzioni personalizzate"
        '
        'Menu_Cespiti
        '
        Me.Menu_Cespiti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivioCespitiEAmmortamentiToolStripMenuItem, Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem, Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1, Me.CategorieCespitiToolStripMenuItem})
        Me.Menu_Cespiti.Name = "Menu_Cespiti"
        Me.Menu_Cespiti.Size = New System.Drawing.Size(160, 20)
        Me.Menu_Cespiti.Text = "Cespiti e ammortamenti"
        '
        'ArchivioCespitiEAmmortamentiToolStripMenuItem
        '
        Me.ArchivioCespitiEAmmortamentiToolStripMenuItem.Name = "ArchivioCespitiEAmmortamentiToolStripMenuItem"
        Me.ArchivioCespitiEAmmortamentiToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.ArchivioCespitiEAmmortamentiToolStripMenuItem.Text = "Archivio cespiti e ammortamenti"
        '
        'StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem
        '
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem.Name = "StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem"
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem.Text = "Stampe cespiti"
        '
        'StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1
        '
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1.Name = "StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1"
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1.Size = New System.Drawing.Size(265, 22)
        Me.StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1.Text = "Registro beni ammortizzabili"
        '
        'CategorieCespitiToolStripMenuItem
        '
        Me.CategorieCespitiToolStripMenuItem.Name = "CategorieCespitiToolStripMenuItem"
        Me.CategorieCespitiToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.CategorieCespitiToolStripMenuItem.Text = "Categorie cespiti"
        '
        'Menu_Impostazioni
        '
        Me.Menu_Impostazioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreazioneNuovaDittaToolStripMenuItem, Me.SelezioneDittaToolStripMenuItem, Me.IvaMensileOTrimestraleToolStripMenuItem, Me.ModificaIntestazioneDocumentiEmessiToolStripMenuItem, Me.AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem, Me.ImpostazioniEsercizioContabileToolStripMenuItem, Me.EliminazioneRegistrazioniToolStripMenuItem, Me.ImportazioneDaWinCogeVecchioToolStripMenuItem, Me.ImportazioneAnagraficheToolStripMenuItem, Me.UtentiEToolStripMenuItem, Me.ManutenzioneDataBaseToolStripMenuItem, Me.ChatToolStripMenuItem})
        Me.Menu_Impostazioni.Name = "Menu_Impostazioni"
        Me.Menu_Impostazioni.Size = New System.Drawing.Size(147, 20)
        Me.Menu_Impostazioni.Text = "Impostazioni ed utilità"
        '
        'CreazioneNuovaDittaToolStripMenuItem
        '
        Me.CreazioneNuovaDittaToolStripMenuItem.Name = "CreazioneNuovaDittaToolStripMenuItem"
        Me.CreazioneNuovaDittaToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.CreazioneNuovaDittaToolStripMenuItem.Text = "Creazione nuova ditta"
        '
        'SelezioneDittaToolStripMenuItem
        '
        Me.SelezioneDittaToolStripMenuItem.Name = "SelezioneDittaToolStripMenuItem"
        Me.SelezioneDittaToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.SelezioneDittaToolStripMenuItem.Text = "Selezione ditta"
        '
        'IvaMensileOTrimestraleToolStripMenuItem
        '
        Me.IvaMensileOTrimestraleToolStripMenuItem.Name = "IvaMensileOTrimestraleToolStripMenuItem"
        Me.IvaMensileOTrimestraleToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.IvaMensileOTrimestraleToolStripMenuItem.Text = "Modifica impostazioni ditta"
        '
        'ModificaIntestazioneDocumentiEmessiToolStripMenuItem
        '
        Me.ModificaIntestazioneDocumentiEmessiToolStripMenuItem.Name = "ModificaIntestazioneDocumentiEmessiToolStripMenuItem"
        Me.ModificaIntestazioneDocumentiEmessiToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ModificaIntestazioneDocumentiEmessiToolStripMenuItem.Text = "Modifica intestazione fatture e ddt"
        '
        'AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem
        '
        Me.AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem.Name = "AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem"
        Me.AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem.Text = "Creazione nuovo anno"
        '
        'ImpostazioniEsercizioContabileToolStripMenuItem
        '
        Me.ImpostazioniEsercizioContabileToolStripMenuItem.Name = "ImpostazioniEsercizioContabileToolStripMenuItem"
        Me.ImpostazioniEsercizioContabileToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ImpostazioniEsercizioContabileToolStripMenuItem.Text = "Esercizi contabili (anche diversi da anno solare)"
        '
        'EliminazioneRegistrazioniToolStripMenuItem
        '
        Me.EliminazioneRegistrazioniToolStripMenuItem.Name = "EliminazioneRegistrazioniToolStripMenuItem"
        Me.EliminazioneRegistrazioniToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.EliminazioneRegistrazioniToolStripMenuItem.Text = "Eliminazione ditta, registrazioni,  stampe iva definitive, anno, ecc."
        '
        'ImportazioneDaWinCogeVecchioToolStripMenuItem
        '
        Me.ImportazioneDaWinCogeVecchioToolStripMenuItem.Name = "ImportazioneDaWinCogeVecchioToolStripMenuItem"
        Me.ImportazioneDaWinCogeVecchioToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ImportazioneDaWinCogeVecchioToolStripMenuItem.Text = "Importazione da WinCoge a TalreDor"
        '
        'ImportazioneAnagraficheToolStripMenuItem
        '
        Me.ImportazioneAnagraficheToolStripMenuItem.Name = "ImportazioneAnagraficheToolStripMenuItem"
        Me.ImportazioneAnagraficheToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ImportazioneAnagraficheToolStripMenuItem.Text = "Importazione anagrafiche"
        '
        'UtentiEToolStripMenuItem
        '
        Me.UtentiEToolStripMenuItem.Name = "UtentiEToolStripMenuItem"
        Me.UtentiEToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.UtentiEToolStripMenuItem.Text = "Utenti e diritti"
        '
        'ManutenzioneDataBaseToolStripMenuItem
        '
        Me.ManutenzioneDataBaseToolStripMenuItem.Name = "ManutenzioneDataBaseToolStripMenuItem"
        Me.ManutenzioneDataBaseToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ManutenzioneDataBaseToolStripMenuItem.Text = "Utilità DataBase"
        '
        'ChatToolStripMenuItem
        '
        Me.ChatToolStripMenuItem.Name = "ChatToolStripMenuItem"
        Me.ChatToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.ChatToolStripMenuItem.Text = "Chat"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LabelDitta, Me.Pb1, Me.Pb2, Me.Pb3, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 823)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1270, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'LabelDitta
        '
        Me.LabelDitta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDitta.ForeColor = System.Drawing.Color.Black
        Me.LabelDitta.Name = "LabelDitta"
        Me.LabelDitta.Size = New System.Drawing.Size(0, 17)
        '
        'Pb1
        '
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(100, 16)
        Me.Pb1.Visible = False
        '
        'Pb2
        '
        Me.Pb2.Name = "Pb2"
        Me.Pb2.Size = New System.Drawing.Size(100, 16)
        Me.Pb2.Visible = False
        '
        'Pb3
        '
        Me.Pb3.Name = "Pb3"
        Me.Pb3.Size = New System.Drawing.Size(100, 16)
        Me.Pb3.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(78, 17)
        Me.ToolStripStatusLabel1.Text = "teleassistenza"
        '
        'Riduci
        '
        Me.Riduci.AutoSize = True
        Me.Riduci.BackColor = System.Drawing.Color.Silver
        Me.Riduci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Riduci.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riduci.Location = New System.Drawing.Point(201, 3)
        Me.Riduci.Name = "Riduci"
        Me.Riduci.Size = New System.Drawing.Size(28, 29)
        Me.Riduci.TabIndex = 28
        Me.Riduci.Text = "<"
        Me.Riduci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Riduci, "riduce o espande menu")
        '
        'Ingrandisci
        '
        Me.Ingrandisci.AutoSize = True
        Me.Ingrandisci.BackColor = System.Drawing.Color.Silver
        Me.Ingrandisci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ingrandisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ingrandisci.Location = New System.Drawing.Point(3, 3)
        Me.Ingrandisci.Name = "Ingrandisci"
        Me.Ingrandisci.Size = New System.Drawing.Size(28, 29)
        Me.Ingrandisci.TabIndex = 30
        Me.Ingrandisci.Text = ">"
        Me.Ingrandisci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.Ingrandisci, "riduce o espande menu")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(137, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox1, "apri il sito www.programma-contabile.example")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(22, 714)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(87, 67)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(121, 714)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(76, 67)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 36
        Me.PictureBox3.TabStop = False
        '
        'PanelSx
        '
        Me.PanelSx.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelSx.Controls.Add(Me.LabelAcquista)
        Me.PanelSx.Controls.Add(Me.PictureBox3)
        Me.PanelSx.Controls.Add(Me.Label9)
        Me.PanelSx.Controls.Add(Me.PictureBox2)
        Me.PanelSx.Controls.Add(Me.LabelLicenza)
        Me.PanelSx.Controls.Add(Me.LabelVer)
        Me.PanelSx.Controls.Add(Me.Ingrandisci)
        Me.PanelSx.Controls.Add(Me.PictureBox1)
        Me.PanelSx.Controls.Add(Me.PanelCollegamentiVeloci)
        Me.PanelSx.Controls.Add(Me.McHelp1)
        Me.PanelSx.Controls.Add(Me.Riduci)
        Me.PanelSx.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSx.ForeColor = System.Drawing.Color.White
        Me.PanelSx.Location = New System.Drawing.Point(0, 24)
        Me.PanelSx.Name = "PanelSx"
        Me.PanelSx.Size = New System.Drawing.Size(229, 799)
        Me.PanelSx.TabIndex = 11
        '
        'LabelAcquista
        '
        Me.LabelAcquista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAcquista.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAcquista.ForeColor = System.Drawing.Color.Red
        Me.LabelAcquista.Location = New System.Drawing.Point(7, 151)
        Me.LabelAcquista.Name = "LabelAcquista"
        Me.LabelAcquista.Size = New System.Drawing.Size(219, 27)
        Me.LabelAcquista.TabIndex = 34
        Me.LabelAcquista.Text = "Registrati ed Acquista!"
        Me.LabelAcquista.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Azure
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 577)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(222, 119)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Sulla 'DittaEsempio' puoi esercitarti." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Per creare la tua " & _
    "ditta dal menu in alto " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impostazioni > creazione nuova ditta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelLicenza
        '
        Me.LabelLicenza.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelLicenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenza.ForeColor = System.Drawing.Color.DimGray
        Me.LabelLicenza.Location = New System.Drawing.Point(4, 74)
        Me.LabelLicenza.Name = "LabelLicenza"
        Me.LabelLicenza.Size = New System.Drawing.Size(217, 72)
        Me.LabelLicenza.TabIndex = 34
        Me.LabelLicenza.Text = "Il Programma è in modalità di prova (shareware)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "se hai la licenza clicca qui per " & _
    "inserirla."
        Me.LabelLicenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelVer
        '
        Me.LabelVer.AutoSize = True
        Me.LabelVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVer.ForeColor = System.Drawing.Color.DimGray
        Me.LabelVer.Location = New System.Drawing.Point(29, 35)
        Me.LabelVer.Name = "LabelVer"
        Me.LabelVer.Size = New System.Drawing.Size(59, 18)
        Me.LabelVer.TabIndex = 33
        Me.LabelVer.Text = "Label10"
        '
        'PanelCollegamentiVeloci
        '
        Me.PanelCollegamentiVeloci.AutoSize = True
        Me.PanelCollegamentiVeloci.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label15)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label4)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label7)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label14)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label13)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label11)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label10)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label8)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label12)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label1)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label2)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label6)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label3)
        Me.PanelCollegamentiVeloci.Controls.Add(Me.Label5)
        Me.PanelCollegamentiVeloci.Location = New System.Drawing.Point(4, 266)
        Me.PanelCollegamentiVeloci.Name = "PanelCollegamentiVeloci"
        Me.PanelCollegamentiVeloci.Size = New System.Drawing.Size(223, 308)
        Me.PanelCollegamentiVeloci.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 284)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(208, 19)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "apri cartella fatture elettroniche"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(164, 284)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 21)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "pagamenti da selez.scadenze"
        Me.Label4.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(168, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 23)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "pagamenti da selez.fatture"
        Me.Label7.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 255)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(208, 23)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "cespiti e ammortamenti"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 23)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "registri iva"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(208, 23)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "report magazzino"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(208, 23)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "anagrafica articoli"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 23)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "crea la tua ditta"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(39, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 18)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "collegamenti veloci"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 23)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "fatture, ddt, mov.magazzino"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 23)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "anagrafica clienti e fornitori"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 23)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "stampe contabili"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(208, 23)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "fatture fornitori, corrispettivi, ..."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 22)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "prima nota, incassi, pagamenti, ..."
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(7, 204)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(217, 40)
        Me.McHelp1.TabIndex = 13
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "MANUALE ed istruzioni rapide per iniziare"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "Default.aspx"
        '
        'LabelTempo
        '
        Me.LabelTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTempo.Location = New System.Drawing.Point(1237, 11)
        Me.LabelTempo.Name = "LabelTempo"
        Me.LabelTempo.Size = New System.Drawing.Size(39, 13)
        Me.LabelTempo.TabIndex = 15
        Me.LabelTempo.Text = "LabelTempo"
        Me.LabelTempo.Visible = False
        '
        'Start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1270, 845)
        Me.Controls.Add(Me.LabelTempo)
        Me.Controls.Add(Me.PanelSx)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "Start"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MDIParent1"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSx.ResumeLayout(False)
        Me.PanelSx.PerformLayout()
        Me.PanelCollegamentiVeloci.ResumeLayout(False)
        Me.PanelCollegamentiVeloci.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
