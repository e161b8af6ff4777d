Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioniIva))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pImportazCorrisp = New System.Windows.Forms.Button()
        Me.TmpNomeFileXmlOriginale = New System.Windows.Forms.TextBox()
        Me.NomeFileXmlOriginaleRevChargeAutofattura = New System.Windows.Forms.TextBox()
        Me.DtRic = New BrariZa.iDatiText()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.LabelMultiLineInfoFatXml = New BrariZa.LabelMultiLine()
        Me.NomeFileXmlOriginale = New System.Windows.Forms.TextBox()
        Me.FrameImpostazioniAnagrafica = New BrariZa.Frame()
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt = New BrariZa.iDatiText()
        Me.NonSegnaloSeMancaTipoTrasmDatFatt = New BrariZa.iDatiText()
        Me.ObbligoTotFatDiControllo = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.RIvaX = New BrariZa.Rt()
        Me.FrameRiprotocollo = New BrariZa.Frame()
        Me.McHelp6 = New BrariZa.McHelp()
        Me.PConfermaRiprot = New BrariZa.Bottone(Me.components)
        Me.RiprotAaNProt = New BrariZa.Rt()
        Me.RiprotDaNProt = New BrariZa.Rt()
        Me.Frame1 = New BrariZa.Frame()
        Me.PanelNuovoDaXml = New System.Windows.Forms.Panel()
        Me.CartellaImportazMassiva = New System.Windows.Forms.TextBox()
        Me.ImportazioneInCorso = New BrariZa.Label(Me.components)
        Me.OptServizio = New System.Windows.Forms.RadioButton()
        Me.pImportazMassiva = New System.Windows.Forms.Button()
        Me.OptSfoglia = New System.Windows.Forms.RadioButton()
        Me.PNuovoDaXml = New BrariZa.Bottone(Me.components)
        Me.McHelp16 = New BrariZa.McHelp()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.Label1ImprotMassivaInCorso = New BrariZa.Label(Me.components)
        Me.LabelDescrArt = New BrariZa.LabelMultiLine()
        Me.NprotX = New BrariZa.Rt()
        Me.NprotEst = New BrariZa.iDatiText()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.ArticoloX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.AggiornoAutoApprFattXml = New System.Windows.Forms.CheckBox()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame()
        Me.xDtRic = New BrariZa.iDatiText()
        Me.Data = New BrariZa.iDatiText()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.ep = New BrariZa.iDatiText()
        Me.CausaleArt = New BrariZa.Rt()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.LabelContoRiepCF = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FrameDatiSpesometroFinoAl2016 = New BrariZa.Frame()
        Me.Noleggio = New BrariZa.iDatiText()
        Me.AutoFat = New BrariZa.iDatiText()
        Me.OpRevCh = New BrariZa.iDatiText()
        Me.DocRiep = New BrariZa.iDatiText()
        Me.IvaNonEsp = New BrariZa.iDatiText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SbloccaNomeFileXml = New System.Windows.Forms.Button()
        Me.McHelp9 = New BrariZa.McHelp()
        Me.pVisualizzaXml = New System.Windows.Forms.Button()
        Me.IdPaese = New BrariZa.Label(Me.components)
        Me.NomeFileXml = New BrariZa.iDatiText()
        Me.McHelp7 = New BrariZa.McHelp()
        Me.LabelNoElenco = New System.Windows.Forms.Label()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Quadro = New BrariZa.Rt()
        Me.Articolo = New BrariZa.iDatiText()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.ContoInte = New BrariZa.Rt()
        Me.LabelDA = New BrariZa.Label(Me.components)
        Me.PanelDtIncasso = New System.Windows.Forms.Panel()
        Me.PercPag1 = New BrariZa.iDatiText()
        Me.DtIncasso5 = New BrariZa.iDatiText()
        Me.DtIncasso4 = New BrariZa.iDatiText()
        Me.DtIncasso3 = New BrariZa.iDatiText()
        Me.DtIncasso2 = New BrariZa.iDatiText()
        Me.DtIncasso1 = New BrariZa.iDatiText()
        Me.PercPag5 = New BrariZa.iDatiText()
        Me.PercPag4 = New BrariZa.iDatiText()
        Me.PercPag3 = New BrariZa.iDatiText()
        Me.PercPag2 = New BrariZa.iDatiText()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.LabelRegCorrelate = New BrariZa.LabelMultiLine()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.NProt = New BrariZa.iDatiText()
        Me.Riva = New BrariZa.iDatiText()
        Me.Anno = New BrariZa.iDatiText()
        Me.Est = New BrariZa.iDatiText()
        Me.Label15 = New BrariZa.LabelMultiLine()
        Me.Pagamento = New BrariZa.Rt()
        Me.NotaVar = New BrariZa.RtCombo()
        Me.NDoc = New BrariZa.iDatiText()
        Me.DtDoc = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.CFPInte = New BrariZa.RtCombo()
        Me.TabDati6 = New BrariZa.McTabPage(Me.components)
        Me.CkGiroCorrisp = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New BrariZa.Frame()
        Me.TotGiroCorrisp = New BrariZa.McTotali()
        Me.Importo2GiroCorrisp = New BrariZa.iDatiText()
        Me.Importo1GiroCorrisp = New BrariZa.iDatiText()
        Me.Conto2GiroCorrisp = New BrariZa.Rt()
        Me.DescrizioneGiroCorrisp = New BrariZa.iDatiText()
        Me.nProtGiroCorrisp = New BrariZa.iDatiText()
        Me.Conto1GiroCorrisp = New BrariZa.Rt()
        Me.ArticoloGiroCorrisp = New BrariZa.iDatiText()
        Me.CausaleGiroCorrisp = New BrariZa.Rt()
        Me.TabDati5 = New BrariZa.McTabPage(Me.components)
        Me.Frame6 = New BrariZa.Frame()
        Me.pApreRegFatture = New System.Windows.Forms.Button()
        Me.FrameRigaScad = New BrariZa.Frame()
        Me.pChiudiRigaScad = New BrariZa.Bottone(Me.components)
        Me.ModoPagamentoScad = New BrariZa.Rt()
        Me.DiSc = New BrariZa.iDatiText()
        Me.NSc = New BrariZa.iDatiText()
        Me.AutoScad = New BrariZa.iDatiText()
        Me.Saldo = New BrariZa.iDatiText()
        Me.nlScad = New BrariZa.iDatiText()
        Me.AP = New BrariZa.RtCombo()
        Me.pEliminaRigaScad = New BrariZa.Bottone(Me.components)
        Me.TipoScad = New BrariZa.Rt()
        Me.pConfermaRigaScad = New BrariZa.Bottone(Me.components)
        Me.PosiScad = New BrariZa.iDatiText()
        Me.DescrizioneScad = New BrariZa.iDatiText()
        Me.DataScad = New BrariZa.iDatiText()
        Me.ImportoScad = New BrariZa.iDatiText()
        Me.TotPagamentoContestuale = New BrariZa.McTotali()
        Me.Differenza = New BrariZa.McTotali()
        Me.McHelp8 = New BrariZa.McHelp()
        Me.TotDaPagare = New BrariZa.McTotali()
        Me.LabelPagamenti = New BrariZa.LabelMultiLine()
        Me.McHelp5 = New BrariZa.McHelp()
        Me.Label16 = New BrariZa.LabelMultiLine()
        Me.TotAnticipi = New BrariZa.McTotali()
        Me.LabelScadenzeCreate = New BrariZa.Label(Me.components)
        Me.GrigliaRigheScad = New BrariZa.GrigliaX()
        Me.GrigliaAnticipi = New BrariZa.GrigliaX()
        Me.pImpostaPagamento_e_scadenze = New BrariZa.Bottone(Me.components)
        Me.CKPagamento = New System.Windows.Forms.CheckBox()
        Me.FramePagamento = New BrariZa.Frame()
        Me.DataPagamento = New BrariZa.iDatiText()
        Me.DescrizionePagamento = New BrariZa.iDatiText()
        Me.NProtPagamento = New BrariZa.iDatiText()
        Me.ContoPagamento = New BrariZa.Rt()
        Me.ImpPagamento = New BrariZa.iDatiText()
        Me.ArticoloPagamento = New BrariZa.iDatiText()
        Me.CausalePagamento = New BrariZa.Rt()
        Me.PNuovaRigaScad = New BrariZa.Bottone(Me.components)
        Me.TotScad = New BrariZa.McTotali()
        Me.TabDati4 = New BrariZa.McTabPage(Me.components)
        Me.Frame7 = New BrariZa.Frame()
        Me.IvaRevCh = New BrariZa.McTotali()
        Me.TotRevCh = New BrariZa.McTotali()
        Me.PanelAutofatturaXml = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.StatoXmlRevChargeAutofattura = New BrariZa.Rt()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.CKRevChargeCosto = New System.Windows.Forms.CheckBox()
        Me.CKRevChargeAutofattura = New System.Windows.Forms.CheckBox()
        Me.FrameRevChargeAutofattura = New BrariZa.Frame()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pCollegaTD16 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.McHelp10 = New BrariZa.McHelp()
        Me.NDocRevChargeAutofattura = New BrariZa.iDatiText()
        Me.DtDocRevChargeAutofattura = New BrariZa.iDatiText()
        Me.QuadroRevChargeAutofattura = New BrariZa.Rt()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pVisualizzaXmlRevChargeAutofattura = New System.Windows.Forms.Button()
        Me.NomeFileXmlRevChargeAutofattura = New BrariZa.iDatiText()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NprotRevChargeAutofattura = New BrariZa.iDatiText()
        Me.CausaleRevChargeAutofattura = New BrariZa.Rt()
        Me.EstRevChargeAutofattura = New BrariZa.iDatiText()
        Me.ArticoloRevChargeAutofattura = New BrariZa.iDatiText()
        Me.DataRevChargeAutofattura = New BrariZa.iDatiText()
        Me.RivaRevCharge = New BrariZa.Rt()
        Me.FrameRevChargeCosto = New BrariZa.Frame()
        Me.CausaleArtRevCharge = New BrariZa.Rt()
        Me.NProtRevChargeCosto = New BrariZa.iDatiText()
        Me.DataRevChargeCosto = New BrariZa.iDatiText()
        Me.DescrizioneRevCharge = New BrariZa.iDatiText()
        Me.ArticoloRevChargeCosto = New BrariZa.iDatiText()
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame4 = New BrariZa.Frame()
        Me.PanelMsgImport = New System.Windows.Forms.Panel()
        Me.RiduciEspandiLicenza = New System.Windows.Forms.Label()
        Me.LabelMsgImportXml = New System.Windows.Forms.Label()
        Me.TotDovuto = New BrariZa.McTotali()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.TotRitenuta = New BrariZa.McTotali()
        Me.FrameRigaIva = New BrariZa.Frame()
        Me.pChiudiRiga = New System.Windows.Forms.Button()
        Me.Natura = New BrariZa.iDatiText()
        Me.RevCh = New BrariZa.iDatiText()
        Me.nl = New BrariZa.iDatiText()
        Me.Aliquota = New BrariZa.iDatiText()
        Me.Posi = New BrariZa.iDatiText()
        Me.FrameImponibile = New BrariZa.Frame()
        Me.TbDescrCodIva = New System.Windows.Forms.TextBox()
        Me.LabelRighi = New System.Windows.Forms.Label()
        Me.PanelRipAcq = New System.Windows.Forms.Panel()
        Me.CodRipAcq = New BrariZa.Rt()
        Me.NoCU = New BrariZa.iDatiText()
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.PanelTotLordo = New System.Windows.Forms.Panel()
        Me.TotLordo = New BrariZa.iDatiText()
        Me.LabTotLordo = New BrariZa.Label(Me.components)
        Me.PanelImponibileIva = New System.Windows.Forms.Panel()
        Me.PScorpora = New BrariZa.Bottone(Me.components)
        Me.Imponibile = New BrariZa.iDatiText()
        Me.pCalcolaIva = New BrariZa.Bottone(Me.components)
        Me.Iva = New BrariZa.iDatiText()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.PanelIvaInd = New System.Windows.Forms.Panel()
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.IvaInd = New BrariZa.iDatiText()
        Me.CodIva = New BrariZa.Rt()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.FrameContropartite = New BrariZa.Frame()
        Me.CheckRit = New System.Windows.Forms.CheckBox()
        Me.PanelControp = New System.Windows.Forms.Panel()
        Me.CdCR1 = New BrariZa.Rt()
        Me.ImportoR1 = New BrariZa.iDatiText()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.Label18 = New BrariZa.Label(Me.components)
        Me.CassaPrevR1 = New BrariZa.iDatiText()
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.PRisconti = New System.Windows.Forms.Button()
        Me.PCostoDed = New System.Windows.Forms.Button()
        Me.CkAltreContropartite = New System.Windows.Forms.CheckBox()
        Me.PanelControp2e3 = New System.Windows.Forms.Panel()
        Me.CassaPrevR3 = New BrariZa.iDatiText()
        Me.CassaPrevR2 = New BrariZa.iDatiText()
        Me.CdCR2 = New BrariZa.Rt()
        Me.CdCR3 = New BrariZa.Rt()
        Me.ImportoR2 = New BrariZa.iDatiText()
        Me.ContoR2 = New BrariZa.Rt()
        Me.ImportoR3 = New BrariZa.iDatiText()
        Me.cfpR2 = New BrariZa.RtCombo()
        Me.ContoR3 = New BrariZa.Rt()
        Me.cfpR3 = New BrariZa.RtCombo()
        Me.pAiCheckConto = New System.Windows.Forms.Button()
        Me.Label110 = New BrariZa.Label(Me.components)
        Me.cfpR1 = New BrariZa.RtCombo()
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.ContoR1 = New BrariZa.Rt()
        Me.PanelRit = New System.Windows.Forms.Panel()
        Me.ContoRitR1A = New BrariZa.Rt()
        Me.ContoRitR1B = New BrariZa.Rt()
        Me.ImpRitR1B = New BrariZa.iDatiText()
        Me.RitR1B = New BrariZa.Rt()
        Me.ImpRitR1A = New BrariZa.iDatiText()
        Me.LabImportoRit = New BrariZa.Label(Me.components)
        Me.RitR1A = New BrariZa.Rt()
        Me.pEliminaRiga = New BrariZa.Bottone(Me.components)
        Me.PConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.DescrizioneMov = New BrariZa.iDatiText()
        Me.TotFat = New BrariZa.McTotali()
        Me.CfpA = New BrariZa.iDatiText()
        Me.TotIvaInd = New BrariZa.McTotali()
        Me.CfpD = New BrariZa.iDatiText()
        Me.TotIva = New BrariZa.McTotali()
        Me.ContoD = New BrariZa.iDatiText()
        Me.TotImponibile = New BrariZa.McTotali()
        Me.ContoA = New BrariZa.iDatiText()
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheIva = New BrariZa.GrigliaX()
        Me.GrigliaRigheMov = New BrariZa.GrigliaX()
        Me.TotDiControllo = New BrariZa.iDatiText()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.FrameImpostazioniAnagrafica.SuspendLayout()
        Me.FrameRiprotocollo.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.PanelNuovoDaXml.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FrameDatiSpesometroFinoAl2016.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelDtIncasso.SuspendLayout()
        Me.TabDati6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.TabDati5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.FrameRigaScad.SuspendLayout()
        Me.FramePagamento.SuspendLayout()
        Me.TabDati4.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.PanelAutofatturaXml.SuspendLayout()
        Me.FrameRevChargeAutofattura.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FrameRevChargeCosto.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.PanelMsgImport.SuspendLayout()
        Me.FrameRigaIva.SuspendLayout()
        Me.FrameImponibile.SuspendLayout()
        Me.PanelRipAcq.SuspendLayout()
        Me.PanelTotLordo.SuspendLayout()
        Me.PanelImponibileIva.SuspendLayout()
        Me.PanelIvaInd.SuspendLayout()
        Me.FrameContropartite.SuspendLayout()
        Me.PanelControp.SuspendLayout()
        Me.PanelControp2e3.SuspendLayout()
        Me.PanelRit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(927, 586)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 45
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pImportazCorrisp)
        Me.TabNuovoApri.Controls.Add(Me.TmpNomeFileXmlOriginale)
        Me.TabNuovoApri.Controls.Add(Me.NomeFileXmlOriginaleRevChargeAutofattura)
        Me.TabNuovoApri.Controls.Add(Me.DtRic)
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLineInfoFatXml)
        Me.TabNuovoApri.Controls.Add(Me.NomeFileXmlOriginale)
        Me.TabNuovoApri.Controls.Add(Me.FrameImpostazioniAnagrafica)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.RIvaX)
        Me.TabNuovoApri.Controls.Add(Me.FrameRiprotocollo)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(923, 563)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pImportazCorrisp
        '
        Me.pImportazCorrisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImportazCorrisp.ForeColor = System.Drawing.Color.Blue
        Me.pImportazCorrisp.Location = New System.Drawing.Point(674, 102)
        Me.pImportazCorrisp.Name = "pImportazCorrisp"
        Me.pImportazCorrisp.Size = New System.Drawing.Size(101, 22)
        Me.pImportazCorrisp.TabIndex = 104
        Me.pImportazCorrisp.Text = "pImportazCorrisp"
        Me.pImportazCorrisp.UseVisualStyleBackColor = True
        '
        'TmpNomeFileXmlOriginale
        '
        Me.TmpNomeFileXmlOriginale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TmpNomeFileXmlOriginale.Location = New System.Drawing.Point(811, 49)
        Me.TmpNomeFileXmlOriginale.Name = "TmpNomeFileXmlOriginale"
        Me.TmpNomeFileXmlOriginale.Size = New System.Drawing.Size(104, 20)
        Me.TmpNomeFileXmlOriginale.TabIndex = 115
        Me.TmpNomeFileXmlOriginale.Text = "TmpNomeFileXmlOriginale"
        Me.TmpNomeFileXmlOriginale.Visible = False
        '
        'NomeFileXmlOriginaleRevChargeAutofattura
        '
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Location = New System.Drawing.Point(810, 75)
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Name = "NomeFileXmlOriginaleRevChargeAutofattura"
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Size = New System.Drawing.Size(104, 20)
        Me.NomeFileXmlOriginaleRevChargeAutofattura.TabIndex = 114
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Text = "NomeFileXmlOriginalexRevChargeAutofattura"
        Me.NomeFileXmlOriginaleRevChargeAutofattura.Visible = False
        '
        'DtRic
        '
        Me.DtRic.BackColor = System.Drawing.Color.Transparent
        Me.DtRic.Location = New System.Drawing.Point(823, 127)
        Me.DtRic.Name = "DtRic"
        Me.DtRic.Size = New System.Drawing.Size(91, 24)
        Me.DtRic.TabIndex = 113
        Me.DtRic.Value = ""
        Me.DtRic.Visible = False
        Me.DtRic.zAllineaDx = False
        Me.DtRic.zCaption = "DtRic"
        Me.DtRic.zColoreBlu = False
        Me.DtRic.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtRic.zLunLabel = 35
        Me.DtRic.zMaiuscolo = False
        Me.DtRic.zMaxDecimali = -1
        Me.DtRic.zMaxLength = 32767
        Me.DtRic.zMultiLine = False
        Me.DtRic.zNomeCampoField = "Dt"
        Me.DtRic.zNumDecimali = 0
        Me.DtRic.zPriorita = 0
        Me.DtRic.zRsData = ""
        Me.DtRic.zTipo = GetType(Date)
        Me.DtRic.zToolTipDescrizione = Nothing
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(462, 12)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 98
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e m" &
            "ovimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelMultiLineInfoFatXml
        '
        Me.LabelMultiLineInfoFatXml.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLineInfoFatXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LabelMultiLineInfoFatXml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMultiLineInfoFatXml.Location = New System.Drawing.Point(486, 16)
        Me.LabelMultiLineInfoFatXml.Name = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.Size = New System.Drawing.Size(367, 79)
        Me.LabelMultiLineInfoFatXml.TabIndex = 112
        Me.LabelMultiLineInfoFatXml.TabStop = False
        Me.LabelMultiLineInfoFatXml.zBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMultiLineInfoFatXml.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLineInfoFatXml.zText = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NomeFileXmlOriginale
        '
        Me.NomeFileXmlOriginale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileXmlOriginale.Location = New System.Drawing.Point(810, 101)
        Me.NomeFileXmlOriginale.Name = "NomeFileXmlOriginale"
        Me.NomeFileXmlOriginale.Size = New System.Drawing.Size(104, 20)
        Me.NomeFileXmlOriginale.TabIndex = 110
        Me.NomeFileXmlOriginale.Text = "NomeFileXmlOriginale"
        Me.NomeFileXmlOriginale.Visible = False
        '
        'FrameImpostazioniAnagrafica
        '
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.ImpostoAutomaticamenteTipoTrasmDatFatt)
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.NonSegnaloSeMancaTipoTrasmDatFatt)
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.ObbligoTotFatDiControllo)
        Me.FrameImpostazioniAnagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniAnagrafica.Location = New System.Drawing.Point(45, 492)
        Me.FrameImpostazioniAnagrafica.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImpostazioniAnagrafica.Name = "FrameImpostazioniAnagrafica"
        Me.FrameImpostazioniAnagrafica.Size = New System.Drawing.Size(406, 67)
        Me.FrameImpostazioniAnagrafica.TabIndex = 61
        Me.FrameImpostazioniAnagrafica.zCaption = "Impostazioni"
        Me.FrameImpostazioniAnagrafica.zColore = System.Drawing.Color.Transparent
        Me.FrameImpostazioniAnagrafica.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameImpostazioniAnagrafica.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniAnagrafica.zSpessoreBordo = 1
        Me.FrameImpostazioniAnagrafica.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImpostazioniAnagrafica.zTred = False
        '
        'ImpostoAutomaticamenteTipoTrasmDatFatt
        '
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.BackColor = System.Drawing.Color.Transparent
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.Location = New System.Drawing.Point(10, 44)
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.Name = "ImpostoAutomaticamenteTipoTrasmDatFatt"
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.Size = New System.Drawing.Size(311, 20)
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.TabIndex = 100
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.Value = ""
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zAllineaDx = False
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zCaption = "Imposto automaticamente il 'tipo' per 'trasmissione dati fatture'"
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zColoreBlu = False
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zLunLabel = 75
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zMaiuscolo = False
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zMaxDecimali = -1
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zMaxLength = 4
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zMultiLine = False
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zNomeCampoField = Nothing
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zNumDecimali = 2
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zPriorita = 0
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zRsData = ""
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zTipo = GetType(Boolean)
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt.zToolTipDescrizione = Nothing
        '
        'NonSegnaloSeMancaTipoTrasmDatFatt
        '
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.BackColor = System.Drawing.Color.Transparent
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.Location = New System.Drawing.Point(10, 28)
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.Name = "NonSegnaloSeMancaTipoTrasmDatFatt"
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.Size = New System.Drawing.Size(393, 20)
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.TabIndex = 99
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.Value = ""
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zAllineaDx = False
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zCaption = "Non segnalo se non viene impostato il 'tipo documento per fattura elettronica"
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zColoreBlu = False
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zLunLabel = 75
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zMaiuscolo = False
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zMaxDecimali = -1
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zMaxLength = 4
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zMultiLine = False
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zNomeCampoField = Nothing
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zNumDecimali = 2
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zPriorita = 0
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zRsData = ""
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zTipo = GetType(Boolean)
        Me.NonSegnaloSeMancaTipoTrasmDatFatt.zToolTipDescrizione = Nothing
        '
        'ObbligoTotFatDiControllo
        '
        Me.ObbligoTotFatDiControllo.BackColor = System.Drawing.Color.Transparent
        Me.ObbligoTotFatDiControllo.Location = New System.Drawing.Point(10, 12)
        Me.ObbligoTotFatDiControllo.Name = "ObbligoTotFatDiControllo"
        Me.ObbligoTotFatDiControllo.Size = New System.Drawing.Size(433, 20)
        Me.ObbligoTotFatDiControllo.TabIndex = 13
        Me.ObbligoTotFatDiControllo.Value = ""
        Me.ObbligoTotFatDiControllo.zAllineaDx = False
        Me.ObbligoTotFatDiControllo.zCaption = "Obbligo di digitare il Totale Fattura per controllo quadratuta con imponibile+iv" &
            "a"
        Me.ObbligoTotFatDiControllo.zColoreBlu = False
        Me.ObbligoTotFatDiControllo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ObbligoTotFatDiControllo.zLunLabel = 100
        Me.ObbligoTotFatDiControllo.zMaiuscolo = False
        Me.ObbligoTotFatDiControllo.zMaxDecimali = -1
        Me.ObbligoTotFatDiControllo.zMaxLength = 32767
        Me.ObbligoTotFatDiControllo.zMultiLine = False
        Me.ObbligoTotFatDiControllo.zNomeCampoField = Nothing
        Me.ObbligoTotFatDiControllo.zNumDecimali = 2
        Me.ObbligoTotFatDiControllo.zPriorita = 0
        Me.ObbligoTotFatDiControllo.zRsData = ""
        Me.ObbligoTotFatDiControllo.zTipo = GetType(Boolean)
        Me.ObbligoTotFatDiControllo.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 29)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(374, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "RegistrazioniIva-McHelp.html"
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(174, 89)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(621, 42)
        Me.RIvaX.TabIndex = 2
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Selezionare registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 85
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = True
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca Registri IVA"
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = False
        '
        'FrameRiprotocollo
        '
        Me.FrameRiprotocollo.Controls.Add(Me.McHelp6)
        Me.FrameRiprotocollo.Controls.Add(Me.PConfermaRiprot)
        Me.FrameRiprotocollo.Controls.Add(Me.RiprotAaNProt)
        Me.FrameRiprotocollo.Controls.Add(Me.RiprotDaNProt)
        Me.FrameRiprotocollo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiprotocollo.Location = New System.Drawing.Point(45, 410)
        Me.FrameRiprotocollo.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRiprotocollo.Name = "FrameRiprotocollo"
        Me.FrameRiprotocollo.Size = New System.Drawing.Size(829, 74)
        Me.FrameRiprotocollo.TabIndex = 38
        Me.FrameRiprotocollo.zCaption = "riprotocollo registrazioni"
        Me.FrameRiprotocollo.zColore = System.Drawing.Color.Transparent
        Me.FrameRiprotocollo.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRiprotocollo.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiprotocollo.zSpessoreBordo = 1
        Me.FrameRiprotocollo.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRiprotocollo.zTred = False
        '
        'McHelp6
        '
        Me.McHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp6.Location = New System.Drawing.Point(13, 21)
        Me.McHelp6.Name = "McHelp6"
        Me.McHelp6.Size = New System.Drawing.Size(183, 30)
        Me.McHelp6.TabIndex = 30
        Me.McHelp6.TabStop = False
        Me.McHelp6.zCaption = "Clicca quì per istruzioni sul 'riprotocollo registrazioni'"
        Me.McHelp6.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp6.zFileDaAprire = "RegistrazioniIva-McHelp.html#RiprotocolloRegistrazioni"
        '
        'PConfermaRiprot
        '
        Me.PConfermaRiprot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PConfermaRiprot.ForeColor = System.Drawing.Color.Black
        Me.PConfermaRiprot.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiprot.Location = New System.Drawing.Point(578, 21)
        Me.PConfermaRiprot.Name = "PConfermaRiprot"
        Me.PConfermaRiprot.Size = New System.Drawing.Size(144, 46)
        Me.PConfermaRiprot.TabIndex = 11
        Me.PConfermaRiprot.Text = "Conferma riprotocollo registrazioni"
        Me.PConfermaRiprot.UseVisualStyleBackColor = True
        Me.PConfermaRiprot.zTipo = BrariZa.Bottone.TipiBottone.RiproviContabilizza
        Me.PConfermaRiprot.zTred = False
        '
        'RiprotAaNProt
        '
        Me.RiprotAaNProt.BackColor = System.Drawing.Color.Transparent
        Me.RiprotAaNProt.Location = New System.Drawing.Point(213, 42)
        Me.RiprotAaNProt.Margin = New System.Windows.Forms.Padding(4)
        Me.RiprotAaNProt.Name = "RiprotAaNProt"
        Me.RiprotAaNProt.Size = New System.Drawing.Size(358, 20)
        Me.RiprotAaNProt.TabIndex = 10
        Me.RiprotAaNProt.Value = ""
        Me.RiprotAaNProt.zAllineaDx = False
        Me.RiprotAaNProt.zCaption = "a N. Protocollo"
        Me.RiprotAaNProt.zColoreBlu = False
        Me.RiprotAaNProt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RiprotAaNProt.zEsceAncheSeNonEsiste = False
        Me.RiprotAaNProt.zEventoBinocolo = False
        Me.RiprotAaNProt.zINIfile = ""
        Me.RiprotAaNProt.zLunCod = 50
        Me.RiprotAaNProt.zLunLabel = 80
        Me.RiprotAaNProt.zMaiuscolo = True
        Me.RiprotAaNProt.zMaxLength = 32767
        Me.RiprotAaNProt.zNomeCampoDescr = "Nome"
        Me.RiprotAaNProt.zNomeCampoDescr1 = ""
        Me.RiprotAaNProt.zNomeCampoField = ""
        Me.RiprotAaNProt.zNomeCampoIngresso = "NProt"
        Me.RiprotAaNProt.zObbligatorio = False
        Me.RiprotAaNProt.zOrderBy = "NProt"
        Me.RiprotAaNProt.zOrdineDescrescente = True
        Me.RiprotAaNProt.zPriorita = 0
        Me.RiprotAaNProt.zRecordSource = ""
        Me.RiprotAaNProt.zRsData = ""
        Me.RiprotAaNProt.zSt = Nothing
        Me.RiprotAaNProt.zTipo = GetType(Short)
        Me.RiprotAaNProt.zTitolo = "Ricerca registrazioni iva"
        Me.RiprotAaNProt.zToolTipDescrizione = Nothing
        Me.RiprotAaNProt.zTrePt = False
        '
        'RiprotDaNProt
        '
        Me.RiprotDaNProt.BackColor = System.Drawing.Color.Transparent
        Me.RiprotDaNProt.Location = New System.Drawing.Point(213, 21)
        Me.RiprotDaNProt.Margin = New System.Windows.Forms.Padding(4)
        Me.RiprotDaNProt.Name = "RiprotDaNProt"
        Me.RiprotDaNProt.Size = New System.Drawing.Size(358, 20)
        Me.RiprotDaNProt.TabIndex = 9
        Me.RiprotDaNProt.Value = ""
        Me.RiprotDaNProt.zAllineaDx = False
        Me.RiprotDaNProt.zCaption = "Da N.Protocollo"
        Me.RiprotDaNProt.zColoreBlu = False
        Me.RiprotDaNProt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RiprotDaNProt.zEsceAncheSeNonEsiste = False
        Me.RiprotDaNProt.zEventoBinocolo = False
        Me.RiprotDaNProt.zINIfile = ""
        Me.RiprotDaNProt.zLunCod = 50
        Me.RiprotDaNProt.zLunLabel = 80
        Me.RiprotDaNProt.zMaiuscolo = True
        Me.RiprotDaNProt.zMaxLength = 32767
        Me.RiprotDaNProt.zNomeCampoDescr = "Nome"
        Me.RiprotDaNProt.zNomeCampoDescr1 = ""
        Me.RiprotDaNProt.zNomeCampoField = ""
        Me.RiprotDaNProt.zNomeCampoIngresso = "NProt"
        Me.RiprotDaNProt.zObbligatorio = False
        Me.RiprotDaNProt.zOrderBy = "NProt"
        Me.RiprotDaNProt.zOrdineDescrescente = False
        Me.RiprotDaNProt.zPriorita = 0
        Me.RiprotDaNProt.zRecordSource = ""
        Me.RiprotDaNProt.zRsData = ""
        Me.RiprotDaNProt.zSt = Nothing
        Me.RiprotDaNProt.zTipo = GetType(Short)
        Me.RiprotDaNProt.zTitolo = "Ricerca registrazioni iva"
        Me.RiprotDaNProt.zToolTipDescrizione = Nothing
        Me.RiprotDaNProt.zTrePt = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PanelNuovoDaXml)
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 138)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(829, 229)
        Me.Frame1.TabIndex = 1
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PanelNuovoDaXml
        '
        Me.PanelNuovoDaXml.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelNuovoDaXml.Controls.Add(Me.CartellaImportazMassiva)
        Me.PanelNuovoDaXml.Controls.Add(Me.ImportazioneInCorso)
        Me.PanelNuovoDaXml.Controls.Add(Me.OptServizio)
        Me.PanelNuovoDaXml.Controls.Add(Me.pImportazMassiva)
        Me.PanelNuovoDaXml.Controls.Add(Me.OptSfoglia)
        Me.PanelNuovoDaXml.Controls.Add(Me.PNuovoDaXml)
        Me.PanelNuovoDaXml.Controls.Add(Me.McHelp16)
        Me.PanelNuovoDaXml.Location = New System.Drawing.Point(241, 12)
        Me.PanelNuovoDaXml.Name = "PanelNuovoDaXml"
        Me.PanelNuovoDaXml.Size = New System.Drawing.Size(576, 73)
        Me.PanelNuovoDaXml.TabIndex = 102
        '
        'CartellaImportazMassiva
        '
        Me.CartellaImportazMassiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartellaImportazMassiva.Location = New System.Drawing.Point(340, 11)
        Me.CartellaImportazMassiva.Name = "CartellaImportazMassiva"
        Me.CartellaImportazMassiva.Size = New System.Drawing.Size(104, 20)
        Me.CartellaImportazMassiva.TabIndex = 111
        Me.CartellaImportazMassiva.Text = "CartellaImportazMassiva"
        Me.CartellaImportazMassiva.Visible = False
        '
        'ImportazioneInCorso
        '
        Me.ImportazioneInCorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ImportazioneInCorso.Location = New System.Drawing.Point(6, 44)
        Me.ImportazioneInCorso.Name = "ImportazioneInCorso"
        Me.ImportazioneInCorso.Size = New System.Drawing.Size(16, 17)
        Me.ImportazioneInCorso.TabIndex = 113
        Me.ImportazioneInCorso.Text = "ImportazioneInCorso"
        Me.ImportazioneInCorso.Visible = False
        Me.ImportazioneInCorso.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'OptServizio
        '
        Me.OptServizio.AutoSize = True
        Me.OptServizio.Location = New System.Drawing.Point(41, 10)
        Me.OptServizio.Name = "OptServizio"
        Me.OptServizio.Size = New System.Drawing.Size(129, 20)
        Me.OptServizio.TabIndex = 110
        Me.OptServizio.TabStop = True
        Me.OptServizio.Text = "Servizio integrato"
        Me.OptServizio.UseVisualStyleBackColor = True
        '
        'pImportazMassiva
        '
        Me.pImportazMassiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImportazMassiva.ForeColor = System.Drawing.Color.Blue
        Me.pImportazMassiva.Location = New System.Drawing.Point(369, 45)
        Me.pImportazMassiva.Name = "pImportazMassiva"
        Me.pImportazMassiva.Size = New System.Drawing.Size(198, 22)
        Me.pImportazMassiva.TabIndex = 103
        Me.pImportazMassiva.Text = "Importazioni personalizzate files xml"
        Me.pImportazMassiva.UseVisualStyleBackColor = True
        '
        'OptSfoglia
        '
        Me.OptSfoglia.AutoSize = True
        Me.OptSfoglia.Location = New System.Drawing.Point(187, 10)
        Me.OptSfoglia.Name = "OptSfoglia"
        Me.OptSfoglia.Size = New System.Drawing.Size(107, 20)
        Me.OptSfoglia.TabIndex = 109
        Me.OptSfoglia.Text = "Scegli file xml"
        Me.OptSfoglia.UseVisualStyleBackColor = True
        '
        'PNuovoDaXml
        '
        Me.PNuovoDaXml.AutoSize = True
        Me.PNuovoDaXml.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovoDaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovoDaXml.ForeColor = System.Drawing.Color.Blue
        Me.PNuovoDaXml.Image = CType(resources.GetObject("PNuovoDaXml.Image"), System.Drawing.Image)
        Me.PNuovoDaXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovoDaXml.Location = New System.Drawing.Point(28, 36)
        Me.PNuovoDaXml.Name = "PNuovoDaXml"
        Me.PNuovoDaXml.Size = New System.Drawing.Size(270, 33)
        Me.PNuovoDaXml.TabIndex = 101
        Me.PNuovoDaXml.Text = "Importazione fattura elettronica"
        Me.PNuovoDaXml.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovoDaXml.UseVisualStyleBackColor = True
        Me.PNuovoDaXml.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovoDaXml.zTred = False
        '
        'McHelp16
        '
        Me.McHelp16.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp16.Location = New System.Drawing.Point(4, 3)
        Me.McHelp16.Name = "McHelp16"
        Me.McHelp16.Size = New System.Drawing.Size(21, 20)
        Me.McHelp16.TabIndex = 108
        Me.McHelp16.TabStop = False
        Me.McHelp16.zCaption = ""
        Me.McHelp16.zDimensione = BrariZa.Varie.Dimensioni.Gigante
        Me.McHelp16.zFileDaAprire = "FeImportazioneFattureElettroniche.aspx"
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(26, 43)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(188, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuova registrazione"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Label1ImprotMassivaInCorso)
        Me.Frame3.Controls.Add(Me.LabelDescrArt)
        Me.Frame3.Controls.Add(Me.NprotX)
        Me.Frame3.Controls.Add(Me.NprotEst)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.ArticoloX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(26, 98)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(770, 112)
        Me.Frame3.TabIndex = 4
        Me.Frame3.zCaption = "apri registrazione già inserita"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'Label1ImprotMassivaInCorso
        '
        Me.Label1ImprotMassivaInCorso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1ImprotMassivaInCorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1ImprotMassivaInCorso.ForeColor = System.Drawing.Color.Red
        Me.Label1ImprotMassivaInCorso.Location = New System.Drawing.Point(207, 17)
        Me.Label1ImprotMassivaInCorso.Name = "Label1ImprotMassivaInCorso"
        Me.Label1ImprotMassivaInCorso.Size = New System.Drawing.Size(389, 67)
        Me.Label1ImprotMassivaInCorso.TabIndex = 24
        Me.Label1ImprotMassivaInCorso.Text = "Label1ImprotMassivaInCorso"
        Me.Label1ImprotMassivaInCorso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1ImprotMassivaInCorso.Visible = False
        Me.Label1ImprotMassivaInCorso.zDimensione = BrariZa.Varie.Dimensioni.Enorme
        '
        'LabelDescrArt
        '
        Me.LabelDescrArt.Location = New System.Drawing.Point(202, 17)
        Me.LabelDescrArt.Margin = New System.Windows.Forms.Padding(5)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(377, 90)
        Me.LabelDescrArt.TabIndex = 23
        Me.LabelDescrArt.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDescrArt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.LabelDescrArt.zText = "Label1"
        Me.LabelDescrArt.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NprotX
        '
        Me.NprotX.BackColor = System.Drawing.Color.Transparent
        Me.NprotX.Location = New System.Drawing.Point(176, 27)
        Me.NprotX.Margin = New System.Windows.Forms.Padding(4)
        Me.NprotX.Name = "NprotX"
        Me.NprotX.Size = New System.Drawing.Size(24, 24)
        Me.NprotX.TabIndex = 6
        Me.NprotX.Value = ""
        Me.NprotX.zAllineaDx = False
        Me.NprotX.zCaption = "N.Protocollo"
        Me.NprotX.zColoreBlu = False
        Me.NprotX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.NprotX.zEsceAncheSeNonEsiste = False
        Me.NprotX.zEventoBinocolo = False
        Me.NprotX.zINIfile = ""
        Me.NprotX.zLunCod = 0
        Me.NprotX.zLunLabel = 0
        Me.NprotX.zMaiuscolo = True
        Me.NprotX.zMaxLength = 32767
        Me.NprotX.zNomeCampoDescr = "Nome"
        Me.NprotX.zNomeCampoDescr1 = ""
        Me.NprotX.zNomeCampoField = ""
        Me.NprotX.zNomeCampoIngresso = "NProt"
        Me.NprotX.zObbligatorio = False
        Me.NprotX.zOrderBy = "NProt"
        Me.NprotX.zOrdineDescrescente = True
        Me.NprotX.zPriorita = 0
        Me.NprotX.zRecordSource = ""
        Me.NprotX.zRsData = ""
        Me.NprotX.zSt = Nothing
        Me.NprotX.zTipo = GetType(Short)
        Me.NprotX.zTitolo = ""
        Me.NprotX.zToolTipDescrizione = Nothing
        Me.NprotX.zTrePt = False
        '
        'NprotEst
        '
        Me.NprotEst.BackColor = System.Drawing.Color.Transparent
        Me.NprotEst.Location = New System.Drawing.Point(19, 28)
        Me.NprotEst.Name = "NprotEst"
        Me.NprotEst.Size = New System.Drawing.Size(156, 23)
        Me.NprotEst.TabIndex = 5
        Me.NprotEst.Value = ""
        Me.NprotEst.zAllineaDx = False
        Me.NprotEst.zCaption = "N.Protocollo"
        Me.NprotEst.zColoreBlu = False
        Me.NprotEst.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NprotEst.zLunLabel = 85
        Me.NprotEst.zMaiuscolo = False
        Me.NprotEst.zMaxDecimali = -1
        Me.NprotEst.zMaxLength = 10
        Me.NprotEst.zMultiLine = False
        Me.NprotEst.zNomeCampoField = Nothing
        Me.NprotEst.zNumDecimali = 2
        Me.NprotEst.zPriorita = 0
        Me.NprotEst.zRsData = ""
        Me.NprotEst.zTipo = GetType(String)
        Me.NprotEst.zToolTipDescrizione = Nothing
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(12, 63)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(171, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri registrazione"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'ArticoloX
        '
        Me.ArticoloX.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloX.Location = New System.Drawing.Point(603, 17)
        Me.ArticoloX.Margin = New System.Windows.Forms.Padding(4)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(151, 33)
        Me.ArticoloX.TabIndex = 8
        Me.ArticoloX.Value = ""
        Me.ArticoloX.zAllineaDx = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub
End Class
