Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegFatture))
        Me.LabelDescrTipoDoc = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.TabControl1 = New BrariZa.McTab
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.AllFattCort = New BrariZa.iDatiText
        Me.CkXmlSubito = New BrariZa.iDatiText
        Me.LabelDatiFatturaElettronica = New System.Windows.Forms.Label
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.LblDuplicaRigaPrec = New BrariZa.Frame
        Me.FrameRigaCorpo = New BrariZa.Frame
        Me.PEliminaRigaCorpo = New System.Windows.Forms.Button
        Me.PConfermaRigaCorpo = New System.Windows.Forms.Button
        Me.MagCorpo = New BrariZa.iDatiText
        Me.PanelRetInv = New System.Windows.Forms.Panel
        Me.Giacenza = New BrariZa.iDatiText
        Me.GiacenzaReale = New BrariZa.iDatiText
        Me.Label42 = New BrariZa.Label(Me.components)
        Me.LabelGiacenzaAl = New BrariZa.Label(Me.components)
        Me.LabelMultiLine8 = New BrariZa.LabelMultiLine
        Me.CSCorpo = New BrariZa.iDatiText
        Me.NlCorpo = New BrariZa.iDatiText
        Me.LDuplicaRigaPrec = New BrariZa.Label(Me.components)
        Me.PosiCorpo = New BrariZa.iDatiText
        Me.Escludo = New BrariZa.iDatiText
        Me.SolaIva = New BrariZa.iDatiText
        Me.pChiudiRiga = New System.Windows.Forms.Button
        Me.TipoDocCorpo = New BrariZa.iDatiText
        Me.TabControlDatiRiga = New System.Windows.Forms.TabControl
        Me.TabPageDatiPrincipali = New System.Windows.Forms.TabPage
        Me.DescrPrezzi = New System.Windows.Forms.Label
        Me.PanelDtConsPrev = New System.Windows.Forms.Panel
        Me.Label45 = New System.Windows.Forms.Label
        Me.DtConsPrevCorpo = New BrariZa.iDatiText
        Me.PanelUmx = New System.Windows.Forms.Panel
        Me.VarieUmx = New BrariZa.iDatiText
        Me.LabelVarieUmx = New System.Windows.Forms.Label
        Me.PesoUmx = New BrariZa.iDatiText
        Me.ConvUmx = New BrariZa.iDatiText
        Me.QuantitaUmx = New BrariZa.iDatiText
        Me.Umx = New BrariZa.iDatiText
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label41 = New BrariZa.Label(Me.components)
        Me.Label40 = New BrariZa.Label(Me.components)
        Me.CassaPrevCorpo = New BrariZa.iDatiText
        Me.LProdottiRecenti = New BrariZa.Label(Me.components)
        Me.CodPrCliCorpo = New BrariZa.iDatiText
        Me.PanelRitCorpo = New System.Windows.Forms.Panel
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.ContoRitBCorpo = New BrariZa.Rt
        Me.ImpRitBCorpo = New BrariZa.iDatiText
        Me.RitBCorpo = New BrariZa.Rt
        Me.ContoRitACorpo = New BrariZa.Rt
        Me.ImpRitACorpo = New BrariZa.iDatiText
        Me.RitACorpo = New BrariZa.Rt
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.CodIvaCorpo = New BrariZa.Rt
        Me.ContoCorpo = New BrariZa.Rt
        Me.Sc1Corpo = New BrariZa.iDatiText
        Me.Sc2Corpo = New BrariZa.iDatiText
        Me.PrezzoCorpo = New BrariZa.iDatiText
        Me.Label10 = New BrariZa.Label(Me.components)
        Me.QuantitaCorpo = New BrariZa.iDatiText
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.ImportoCorpo = New BrariZa.iDatiText
        Me.CodiceRigaCorpo = New BrariZa.Rt
        Me.TbDescrCodIva = New System.Windows.Forms.TextBox
        Me.CheckRitCorpo = New System.Windows.Forms.CheckBox
        Me.Sc3Corpo = New BrariZa.iDatiText
        Me.ProvvCorpo = New BrariZa.iDatiText
        Me.Label25 = New BrariZa.Label(Me.components)
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.UMCorpo = New BrariZa.iDatiText
        Me.CdCCorpo = New BrariZa.Rt
        Me.LabelDescrContoCorpo = New BrariZa.Label(Me.components)
        Me.DescrizioneCorpo = New BrariZa.iDatiText
        Me.PanelLotto = New System.Windows.Forms.Panel
        Me.pGeneraNLotto = New System.Windows.Forms.Button
        Me.McHelp22 = New BrariZa.McHelp
        Me.pSelezioneLotto = New System.Windows.Forms.Button
        Me.Label18 = New BrariZa.Label(Me.components)
        Me.LottoCorpo = New BrariZa.iDatiText
        Me.DtScadCorpo = New BrariZa.iDatiText
        Me.CfpCorpo = New BrariZa.RtCombo
        Me.VediPrezzi = New System.Windows.Forms.Label
        Me.TabPageAltro = New System.Windows.Forms.TabPage
        Me.LabelEstremiLotto = New System.Windows.Forms.Label
        Me.pVisualizzaLotto = New System.Windows.Forms.Button
        Me.pAbilitaIdLottoCar = New System.Windows.Forms.Button
        Me.NLlottoScar = New BrariZa.iDatiText
        Me.ArtlottoScar = New BrariZa.iDatiText
        Me.IDlottoCarCorpo = New BrariZa.iDatiText
        Me.ForzaSaldoOff = New System.Windows.Forms.Button
        Me.ArtOffFat = New BrariZa.iDatiText
        Me.SaldoOff = New BrariZa.iDatiText
        Me.NLOffFat = New BrariZa.iDatiText
        Me.CodRipAcq = New BrariZa.Rt
        Me.Label35 = New BrariZa.Label(Me.components)
        Me.Label33 = New BrariZa.Label(Me.components)
        Me.ScrittaScarichi = New BrariZa.LabelMultiLine
        Me.ForzaSaldoDdt = New System.Windows.Forms.Button
        Me.ForzaSaldoOrd = New System.Windows.Forms.Button
        Me.Label17 = New BrariZa.Label(Me.components)
        Me.ArtOrdFat = New BrariZa.iDatiText
        Me.ImportoScCorpo = New BrariZa.iDatiText
        Me.SaldoDdt = New BrariZa.iDatiText
        Me.NLDdtFat = New BrariZa.iDatiText
        Me.SaldoOrd = New BrariZa.iDatiText
        Me.ArtDdtFat = New BrariZa.iDatiText
        Me.NLOrdFat = New BrariZa.iDatiText
        Me.ColliCorpo = New BrariZa.iDatiText
        Me.TabPageDatiGestionali = New System.Windows.Forms.TabPage
        Me.RifAmm = New BrariZa.iDatiText
        Me.pCaricaLetteraIntento = New System.Windows.Forms.Button
        Me.Label39 = New BrariZa.Label(Me.components)
        Me.Label38 = New BrariZa.Label(Me.components)
        Me.Label37 = New BrariZa.Label(Me.components)
        Me.Label36 = New BrariZa.Label(Me.components)
        Me.Label34 = New BrariZa.Label(Me.components)
        Me.ADG_RiferimentoData3 = New BrariZa.iDatiText
        Me.ADG_RiferimentoNumero3 = New BrariZa.iDatiText
        Me.ADG_RiferimentoTesto3 = New BrariZa.iDatiText
        Me.ADG_TipoDato3 = New BrariZa.iDatiText
        Me.ADG_RiferimentoData2 = New BrariZa.iDatiText
        Me.ADG_RiferimentoNumero2 = New BrariZa.iDatiText
        Me.ADG_RiferimentoTesto2 = New BrariZa.iDatiText
        Me.ADG_TipoDato2 = New BrariZa.iDatiText
        Me.ADG_RiferimentoData1 = New BrariZa.iDatiText
        Me.ADG_RiferimentoNumero1 = New BrariZa.iDatiText
        Me.ADG_RiferimentoTesto1 = New BrariZa.iDatiText
        Me.ADG_TipoDato1 = New BrariZa.iDatiText
        Me.pBarcode = New BrariZa.Bottone(Me.components)
        Me.McHelp21 = New BrariZa.McHelp
        Me.pScaricoDBlotti = New BrariZa.Bottone(Me.components)
        Me.TotDovuto = New BrariZa.McTotali
        Me.McHelp13 = New BrariZa.McHelp
        Me.McHelp3 = New BrariZa.McHelp
        Me.TotRitenuta = New BrariZa.McTotali
        Me.TotFat = New BrariZa.McTotali
        Me.TotIvaInd = New BrariZa.McTotali
        Me.GrigliaRigheCorpo = New BrariZa.GrigliaX
        Me.TotImponibile = New BrariZa.McTotali
        Me.TotIva = New BrariZa.McTotali
        Me.PNuovaRigaCorpo = New BrariZa.Bottone(Me.components)
        Me.PSelezioneDocumentiDaScaricare = New BrariZa.Bottone(Me.components)
        Me.PrezziIvati = New BrariZa.iDatiText
        Me.pScaricoUnoCaricoMolti = New System.Windows.Forms.Button
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame
        Me.ArcDoc1 = New BrariZa.ArcDoc
        Me.TuttoSaldato = New BrariZa.iDatiText
        Me.Label44 = New System.Windows.Forms.Label
        Me.RagSocA = New BrariZa.iDatiText
        Me.ContoInte = New BrariZa.Rt
        Me.TsProt = New BrariZa.iDatiText
        Me.PanelDatiContabili = New System.Windows.Forms.Panel
        Me.Noleggio = New BrariZa.iDatiText
        Me.DocRiep = New BrariZa.iDatiText
        Me.AutoFat = New BrariZa.iDatiText
        Me.Label32 = New BrariZa.Label(Me.components)
        Me.IvaNonEsp = New BrariZa.iDatiText
        Me.Label14 = New BrariZa.Label(Me.components)
        Me.OpRevCh = New BrariZa.iDatiText
        Me.CausaleArt = New BrariZa.Rt
        Me.PanelDtIncasso = New System.Windows.Forms.Panel
        Me.PercPag1 = New BrariZa.iDatiText
        Me.DtIncasso5 = New BrariZa.iDatiText
        Me.DtIncasso4 = New BrariZa.iDatiText
        Me.DtIncasso3 = New BrariZa.iDatiText
        Me.DtIncasso2 = New BrariZa.iDatiText
        Me.DtIncasso1 = New BrariZa.iDatiText
        Me.PercPag5 = New BrariZa.iDatiText
        Me.PercPag4 = New BrariZa.iDatiText
        Me.PercPag3 = New BrariZa.iDatiText
        Me.PercPag2 = New BrariZa.iDatiText
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.ep = New BrariZa.iDatiText
        Me.Descrizione = New BrariZa.iDatiText
        Me.NotaVar = New BrariZa.RtCombo
        Me.ProvvPagata = New BrariZa.iDatiText
        Me.PanelDatiXml = New System.Windows.Forms.Panel
        Me.pVisualizzaXml = New System.Windows.Forms.Button
        Me.InvioManuale = New BrariZa.iDatiText
        Me.NomeFileXml = New BrariZa.iDatiText
        Me.StatoXml = New BrariZa.Rt
        Me.IdPaese = New BrariZa.Label(Me.components)
        Me.Label13 = New BrariZa.Label(Me.components)
        Me.Quadro = New BrariZa.Rt
        Me.McHelp8 = New BrariZa.McHelp
        Me.Pagamento = New BrariZa.Rt
        Me.Agente = New BrariZa.Rt
        Me.Fatturo = New BrariZa.iDatiText
        Me.StScadPag = New BrariZa.iDatiText
        Me.ArtDdtFatturato = New BrariZa.iDatiText
        Me.RagSocB = New BrariZa.iDatiText
        Me.CodDest = New BrariZa.Rt
        Me.TipoDoc = New BrariZa.iDatiText
        Me.NProt = New BrariZa.iDatiText
        Me.Est = New BrariZa.iDatiText
        Me.LabelDA = New BrariZa.Label(Me.components)
        Me.Articolo = New BrariZa.iDatiText
        Me.Riva = New BrariZa.iDatiText
        Me.LabelRegCorrelate = New BrariZa.LabelMultiLine
        Me.McHelp2 = New BrariZa.McHelp
        Me.Label15 = New BrariZa.LabelMultiLine
        Me.Anno = New BrariZa.iDatiText
        Me.Banca = New BrariZa.iDatiText
        Me.Iban = New BrariZa.iDatiText
        Me.DescrPagamento = New BrariZa.iDatiText
        Me.Data = New BrariZa.iDatiText
        Me.NDoc = New BrariZa.iDatiText
        Me.DtDoc = New BrariZa.iDatiText
        Me.CFPInte = New BrariZa.RtCombo
        Me.LabelPiva = New System.Windows.Forms.Label
        Me.TabDati7 = New BrariZa.McTabPage(Me.components)
        Me.Frame6 = New BrariZa.Frame
        Me.FrameRigaScad = New BrariZa.Frame
        Me.pChiudiRigaScad = New BrariZa.Bottone(Me.components)
        Me.ModoPagamentoScad = New BrariZa.Rt
        Me.DiSc = New BrariZa.iDatiText
        Me.NSc = New BrariZa.iDatiText
        Me.AutoScad = New BrariZa.iDatiText
        Me.Saldo = New BrariZa.iDatiText
        Me.nlScad = New BrariZa.iDatiText
        Me.AP = New BrariZa.RtCombo
        Me.pEliminaRigaScad = New BrariZa.Bottone(Me.components)
        Me.TipoScad = New BrariZa.Rt
        Me.pConfermaRigaScad = New BrariZa.Bottone(Me.components)
        Me.PosiScad = New BrariZa.iDatiText
        Me.DescrizioneScad = New BrariZa.iDatiText
        Me.DataScad = New BrariZa.iDatiText
        Me.ImportoScad = New BrariZa.iDatiText
        Me.TotPagamentoContestuale = New BrariZa.McTotali
        Me.Differenza = New BrariZa.McTotali
        Me.McHelp9 = New BrariZa.McHelp
        Me.TotDaPagare = New BrariZa.McTotali
        Me.LabelPagamenti = New BrariZa.LabelMultiLine
        Me.Label16 = New BrariZa.LabelMultiLine
        Me.TotAnticipi = New BrariZa.McTotali
        Me.LabelScadenzeCreate = New BrariZa.Label(Me.components)
        Me.GrigliaRigheScad = New BrariZa.GrigliaX
        Me.GrigliaAnticipi = New BrariZa.GrigliaX
        Me.pImpostaPagamento_e_scadenze = New BrariZa.Bottone(Me.components)
        Me.CKPagamento = New System.Windows.Forms.CheckBox
        Me.FramePagamento = New BrariZa.Frame
        Me.DataPagamento = New BrariZa.iDatiText
        Me.DescrizionePagamento = New BrariZa.iDatiText
        Me.NProtPagamento = New BrariZa.iDatiText
        Me.ContoPagamento = New BrariZa.Rt
        Me.ImpPagamento = New BrariZa.iDatiText
        Me.ArticoloPagamento = New BrariZa.iDatiText
        Me.CausalePagamento = New BrariZa.Rt
        Me.PNuovaRigaScad = New BrariZa.Bottone(Me.components)
        Me.TotScad = New BrariZa.McTotali
        Me.McHelp7 = New BrariZa.McHelp
        Me.TabDati6 = New BrariZa.McTabPage(Me.components)
        Me.Frame7 = New BrariZa.Frame
        Me.McHelp6 = New BrariZa.McHelp
        Me.CKRevChargeCosto = New System.Windows.Forms.CheckBox
        Me.CKRevChargeAutofattura = New System.Windows.Forms.CheckBox
        Me.FrameRevChargeAutofattura = New BrariZa.Frame
        Me.NprotRevChargeAutofattura = New BrariZa.iDatiText
        Me.CausaleRevChargeAutofattura = New BrariZa.Rt
        Me.EstRevChargeAutofattura = New BrariZa.iDatiText
        Me.ArticoloRevChargeAutofattura = New BrariZa.iDatiText
        Me.DataRevChargeAutofattura = New BrariZa.iDatiText
        Me.RivaRevCharge = New BrariZa.Rt
        Me.FrameRevChargeCosto = New BrariZa.Frame
        Me.NProtRevChargeCosto = New BrariZa.iDatiText
        Me.DataRevChargeCosto = New BrariZa.iDatiText
        Me.DescrizioneRevCharge = New BrariZa.iDatiText
        Me.CausaleArtRevCharge = New BrariZa.Rt
        Me.ContoRevCharge = New BrariZa.Rt
        Me.ImpRevCharge = New BrariZa.iDatiText
        Me.ArticoloRevChargeCosto = New BrariZa.iDatiText
        Me.TabDati5 = New BrariZa.McTabPage(Me.components)
        Me.TabDati4 = New BrariZa.McTabPage(Me.components)
        Me.Frame4 = New BrariZa.Frame
        Me.McHelp5 = New BrariZa.McHelp
        Me.FrameRigaIva = New BrariZa.Frame
        Me.nl = New BrariZa.iDatiText
        Me.Posi = New BrariZa.iDatiText
        Me.FrameImponibile = New BrariZa.Frame
        Me.PanelTotLordo = New System.Windows.Forms.Panel
        Me.TotLordo = New BrariZa.iDatiText
        Me.LabTotLordo = New BrariZa.Label(Me.components)
        Me.PanelImponibileIva = New System.Windows.Forms.Panel
        Me.PScorpora = New BrariZa.Bottone(Me.components)
        Me.Imponibile = New BrariZa.iDatiText
        Me.pCalcolaIva = New BrariZa.Bottone(Me.components)
        Me.Iva = New BrariZa.iDatiText
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.PanelIvaInd = New System.Windows.Forms.Panel
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.IvaInd = New BrariZa.iDatiText
        Me.CodIva = New BrariZa.Rt
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.FrameContropartite = New BrariZa.Frame
        Me.CheckRit = New System.Windows.Forms.CheckBox
        Me.PanelRit = New System.Windows.Forms.Panel
        Me.ImpRitR1 = New BrariZa.iDatiText
        Me.ImpRitR3 = New BrariZa.iDatiText
        Me.RitR3 = New BrariZa.Rt
        Me.LabImportoRit = New BrariZa.Label(Me.components)
        Me.ImpRitR2 = New BrariZa.iDatiText
        Me.RitR2 = New BrariZa.Rt
        Me.RitR1 = New BrariZa.Rt
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.Label111 = New BrariZa.Label(Me.components)
        Me.ContoR2 = New BrariZa.Rt
        Me.ContoR1 = New BrariZa.Rt
        Me.ImportoR3 = New BrariZa.iDatiText
        Me.cfpR3 = New BrariZa.RtCombo
        Me.ContoR3 = New BrariZa.Rt
        Me.ImportoR2 = New BrariZa.iDatiText
        Me.cfpR2 = New BrariZa.RtCombo
        Me.ImportoR1 = New BrariZa.iDatiText
        Me.cfpR1 = New BrariZa.RtCombo
        Me.pEliminaRiga = New BrariZa.Bottone(Me.components)
        Me.PConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.DescrizioneMov = New BrariZa.iDatiText
        Me.CfpA = New BrariZa.iDatiText
        Me.CfpD = New BrariZa.iDatiText
        Me.ContoD = New BrariZa.iDatiText
        Me.ContoA = New BrariZa.iDatiText
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheIva = New BrariZa.GrigliaX
        Me.GrigliaRigheMov = New BrariZa.GrigliaX
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.FrameDatiTrasporto = New BrariZa.Frame
        Me.McHelp4 = New BrariZa.McHelp
        Me.PanelDatiTrasp = New System.Windows.Forms.Panel
        Me.InserisciData = New BrariZa.Bottone(Me.components)
        Me.Label30 = New BrariZa.Label(Me.components)
        Me.Colli = New BrariZa.iDatiText
        Me.Label27 = New BrariZa.Label(Me.components)
        Me.CauTrasp = New BrariZa.Rt
        Me.DescrVettore = New BrariZa.iDatiText
        Me.Vettore = New BrariZa.Rt
        Me.Peso = New BrariZa.iDatiText
        Me.Porto = New BrariZa.Rt
        Me.DataOraInizio = New BrariZa.iDatiText
        Me.Trasporto = New BrariZa.Rt
        Me.DescrAspetto = New BrariZa.iDatiText
        Me.DescrCauTrasp = New BrariZa.iDatiText
        Me.InserisciDataOra = New BrariZa.Bottone(Me.components)
        Me.Aspetto = New BrariZa.Rt
        Me.StDataOra = New BrariZa.iDatiText
        Me.PanelScritteVarie = New System.Windows.Forms.Panel
        Me.CercaPerChiaveRic = New BrariZa.Rt
        Me.ChiaveRic = New BrariZa.iDatiText
        Me.Label31 = New BrariZa.Label(Me.components)
        Me.Label21 = New BrariZa.Label(Me.components)
        Me.Attenz = New BrariZa.iDatiText
        Me.Varie4 = New BrariZa.iDatiText
        Me.Varie1 = New BrariZa.iDatiText
        Me.Varie2 = New BrariZa.iDatiText
        Me.Varie5 = New BrariZa.iDatiText
        Me.RifCli = New BrariZa.iDatiText
        Me.Varie3 = New BrariZa.iDatiText
        Me.PanelAltriDatiFattElettr = New System.Windows.Forms.Panel
        Me.DataFatColl = New BrariZa.iDatiText
        Me.PaCommessa = New BrariZa.iDatiText
        Me.PanelImportoTotaleDocumento = New System.Windows.Forms.Panel
        Me.ContoPaImportoSc = New BrariZa.Rt
        Me.PaImportoSc = New BrariZa.iDatiText
        Me.PaImportoTotDoc = New BrariZa.iDatiText
        Me.PaArrotondamento = New BrariZa.iDatiText
        Me.PaCausale = New BrariZa.iDatiText
        Me.LabelMultiLine7 = New BrariZa.LabelMultiLine
        Me.LabelMultiLine6 = New BrariZa.LabelMultiLine
        Me.PaForzare = New BrariZa.iDatiText
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine
        Me.Label29 = New BrariZa.Label(Me.components)
        Me.IdDocumentoFatColl = New BrariZa.iDatiText
        Me.Label28 = New BrariZa.Label(Me.components)
        Me.PaDataOrdine = New BrariZa.iDatiText
        Me.PaCup = New BrariZa.iDatiText
        Me.PaOrdine = New BrariZa.iDatiText
        Me.PaCig = New BrariZa.iDatiText
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Frame14 = New BrariZa.Frame
        Me.McHelp19 = New BrariZa.McHelp
        Me.pScaricoDB = New System.Windows.Forms.Button
        Me.McHelp12 = New BrariZa.McHelp
        Me.McHelp18 = New BrariZa.McHelp
        Me.Frame13 = New BrariZa.Frame
        Me.Label24 = New System.Windows.Forms.Label
        Me.DaNprot = New BrariZa.Rt
        Me.StBloccoSoloCfp = New BrariZa.RtCombo
        Me.pStampaDaA_Nuovo2 = New System.Windows.Forms.Button
        Me.StBloccoSoloConto = New BrariZa.Rt
        Me.AaNprot = New BrariZa.Rt
        Me.McHelp14 = New BrariZa.McHelp
        Me.pCreaDdt = New System.Windows.Forms.Button
        Me.pImportazioneFatture = New System.Windows.Forms.Button
        Me.pFatturazAutom = New System.Windows.Forms.Button
        Me.InfoLicN1 = New BrariZa.InfoLicN
        Me.LabelMultiLineInfoFatXml = New BrariZa.LabelMultiLine
        Me.PanelImpostazFattElettr = New System.Windows.Forms.Panel
        Me.Label19 = New BrariZa.Label(Me.components)
        Me.Label20 = New System.Windows.Forms.Label
        Me.VisualizzoSdi = New BrariZa.iDatiText
        Me.VisualizzoWinCoge = New BrariZa.iDatiText
        Me.NomenclaturaAe = New BrariZa.iDatiText
        Me.EscludoRIgheDescrittive = New BrariZa.iDatiText
        Me.No1310 = New BrariZa.iDatiText
        Me.NoNumDataNelNomeFile = New BrariZa.iDatiText
        Me.AproXml = New BrariZa.iDatiText
        Me.SalvoXmlConErrori = New BrariZa.iDatiText
        Me.FrameImpostazioni = New BrariZa.Frame
        Me.pModifImpostazTipoDoc = New System.Windows.Forms.Button
        Me.pModifIntestazDocumenti = New System.Windows.Forms.Button
        Me.ImpostoAutomaticamenteTipoTrasmDatFatt = New BrariZa.iDatiText
        Me.NonSegnaloSeMancaTipoTrasmDatFatt = New BrariZa.iDatiText
        Me.LabelImpostazioniTipoDoc = New BrariZa.LabelMultiLine
        Me.McHelp1 = New BrariZa.McHelp
        Me.TipoDocX = New BrariZa.Rt
        Me.Frame1 = New BrariZa.Frame
        Me.pCercaNelleRighe = New System.Windows.Forms.Button
        Me.FrameDupl = New BrariZa.Frame
        Me.AnnoDupl = New BrariZa.Rt
        Me.TipoDocDupl = New BrariZa.Rt
        Me.pChiudiDuplica = New System.Windows.Forms.Button
        Me.pDuplica = New System.Windows.Forms.Button
        Me.NprotDupl = New BrariZa.Rt
        Me.ArticoloDupl = New BrariZa.Rt
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.pFaiVedereDuplica = New System.Windows.Forms.Button
        Me.Frame3 = New BrariZa.Frame
        Me.P_StampaDocumento = New System.Windows.Forms.Button
        Me.pVisualizzaFatXml = New System.Windows.Forms.Button
        Me.PanelFatturaElettronica = New System.Windows.Forms.Panel
        Me.McHelp16 = New BrariZa.McHelp
        Me.pImpostazioniFatturaElettronica = New System.Windows.Forms.Button
        Me.PCreaFatturaElettronica = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.PanelFatturaPA = New System.Windows.Forms.Panel
        Me.McHelp11 = New BrariZa.McHelp
        Me.Label22 = New System.Windows.Forms.Label
        Me.AproFatturaPA = New BrariZa.iDatiText
        Me.pEsportaPA = New System.Windows.Forms.Button
        Me.NprotEst = New BrariZa.iDatiText
        Me.LabelDescrArt = New BrariZa.LabelMultiLine
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.ArticoloX = New BrariZa.Rt
        Me.NprotX = New BrariZa.Rt
        Me.RIvaX = New BrariZa.Rt
        Me.AnnoX = New BrariZa.Rt
        Me.TabScaricoDB = New BrariZa.McTabPage(Me.components)
        Me.Frame15 = New BrariZa.Frame
        Me.OptScaricoDbSimulata = New System.Windows.Forms.RadioButton
        Me.LabelMultiLine5 = New BrariZa.LabelMultiLine
        Me.LabelMultiLine4 = New BrariZa.LabelMultiLine
        Me.ScaricoDBData = New BrariZa.iDatiText
        Me.TipoDocCollegato = New BrariZa.Rt
        Me.McHelp20 = New BrariZa.McHelp
        Me.OptScaricoDbDefinitiva = New System.Windows.Forms.RadioButton
        Me.LabelAvanzamScaricoDB = New System.Windows.Forms.Label
        Me.pConfermaScaricoDb = New BrariZa.Bottone(Me.components)
        Me.pChiudiScaricoDb = New BrariZa.Bottone(Me.components)
        Me.TabCreaDdt = New BrariZa.McTabPage(Me.components)
        Me.Frame12 = New BrariZa.Frame
        Me.CfpCreaDdt = New BrariZa.RtCombo
        Me.Label23 = New System.Windows.Forms.Label
        Me.GiornoSett = New System.Windows.Forms.Label
        Me.ContoCreaDdt = New BrariZa.Rt
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine
        Me.InserisciDataOraCreaDdt = New BrariZa.Bottone(Me.components)
        Me.DtCreaDdt = New BrariZa.iDatiText
        Me.DataOraInizioCreaDdt = New BrariZa.iDatiText
        Me.McHelp17 = New BrariZa.McHelp
        Me.OptCreaDdtDefinitiva = New System.Windows.Forms.RadioButton
        Me.OptCreaDdtSimulata = New System.Windows.Forms.RadioButton
        Me.LabelAvanzamCreazDdt = New System.Windows.Forms.Label
        Me.pConfermaCreaDdt = New BrariZa.Bottone(Me.components)
        Me.pChiudiCreaDdt = New BrariZa.Bottone(Me.components)
        Me.TabImportazione = New BrariZa.McTabPage(Me.components)
        Me.FrameTestServipack = New BrariZa.Frame
        Me.QuantitaX = New BrariZa.iDatiText
        Me.CodiceConDB = New BrariZa.Rt
        Me.LabelAvanzamentoServipack = New System.Windows.Forms.Label
        Me.pConfermaServipack = New BrariZa.Bottone(Me.components)
        Me.pChiudiServipack = New BrariZa.Bottone(Me.components)
        Me.Frame11 = New BrariZa.Frame
        Me.OptImportazSimulata = New System.Windows.Forms.RadioButton
        Me.ApriCartellaXml = New BrariZa.Bottone(Me.components)
        Me.CartellaXml = New BrariZa.iDatiText
        Me.SpostoInImportati = New BrariZa.iDatiText
        Me.pChiudiImportazioneFattureX = New System.Windows.Forms.Button
        Me.SfogliaCartellaXml = New BrariZa.Bottone(Me.components)
        Me.CodImportazione = New BrariZa.Rt
        Me.McHelp15 = New BrariZa.McHelp
        Me.OptImportazDefinitiva = New System.Windows.Forms.RadioButton
        Me.LabelAvanzamentoImportaz = New System.Windows.Forms.Label
        Me.ContoRiepCli = New BrariZa.Rt
        Me.FileCsv = New BrariZa.iDatiText
        Me.SfogliaFileCsv = New BrariZa.Bottone(Me.components)
        Me.pConfermaImportazioneFatture = New BrariZa.Bottone(Me.components)
        Me.TabFatturazAutom = New BrariZa.McTabPage(Me.components)
        Me.Frame2 = New BrariZa.Frame
        Me.SoloTipoDoc = New BrariZa.Rt
        Me.CodPagDaCliente = New BrariZa.iDatiText
        Me.DdtDal = New BrariZa.iDatiText
        Me.RaggrSoloCodPag = New BrariZa.iDatiText
        Me.SegnaloPrezziMancanti = New BrariZa.iDatiText
        Me.DtFatture = New BrariZa.iDatiText
        Me.SoloConto = New BrariZa.Rt
        Me.McHelp10 = New BrariZa.McHelp
        Me.DdtFinoAl = New BrariZa.iDatiText
        Me.FatturoSingolarmenteDdt = New BrariZa.iDatiText
        Me.SoloCFP = New BrariZa.RtCombo
        Me.SoloPrimaRigaDescr = New BrariZa.iDatiText
        Me.DescrDaAnagraficaProdotti = New BrariZa.iDatiText
        Me.pConfermaFatturazAutom = New BrariZa.Bottone(Me.components)
        Me.Stampodest = New BrariZa.iDatiText
        Me.pChiudiFatturazAutom = New BrariZa.Bottone(Me.components)
        Me.DividoPerDest = New BrariZa.iDatiText
        Me.OptDefinitiva = New System.Windows.Forms.RadioButton
        Me.RaggruppoRigheDdt = New BrariZa.iDatiText
        Me.OptSimulata = New System.Windows.Forms.RadioButton
        Me.RitCorpo = New BrariZa.Rt
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.LblDuplicaRigaPrec.SuspendLayout()
        Me.FrameRigaCorpo.SuspendLayout()
        Me.PanelRetInv.SuspendLayout()
        Me.TabControlDatiRiga.SuspendLayout()
        Me.TabPageDatiPrincipali.SuspendLayout()
        Me.PanelDtConsPrev.SuspendLayout()
        Me.PanelUmx.SuspendLayout()
        Me.PanelRitCorpo.SuspendLayout()
        Me.PanelLotto.SuspendLayout()
        Me.TabPageAltro.SuspendLayout()
        Me.TabPageDatiGestionali.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.PanelDatiContabili.SuspendLayout()
        Me.PanelDtIncasso.SuspendLayout()
        Me.PanelDatiXml.SuspendLayout()
        Me.TabDati7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.FrameRigaScad.SuspendLayout()
        Me.FramePagamento.SuspendLayout()
        Me.TabDati6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.FrameRevChargeAutofattura.SuspendLayout()
        Me.FrameRevChargeCosto.SuspendLayout()
        Me.TabDati4.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameRigaIva.SuspendLayout()
        Me.FrameImponibile.SuspendLayout()
        Me.PanelTotLordo.SuspendLayout()
        Me.PanelImponibileIva.SuspendLayout()
        Me.PanelIvaInd.SuspendLayout()
        Me.FrameContropartite.SuspendLayout()
        Me.PanelRit.SuspendLayout()
        Me.TabDati3.SuspendLayout()
        Me.FrameDatiTrasporto.SuspendLayout()
        Me.PanelDatiTrasp.SuspendLayout()
        Me.PanelScritteVarie.SuspendLayout()
        Me.PanelAltriDatiFattElettr.SuspendLayout()
        Me.PanelImportoTotaleDocumento.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.PanelImpostazFattElettr.SuspendLayout()
        Me.FrameImpostazioni.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameDupl.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.PanelFatturaElettronica.SuspendLayout()
        Me.PanelFatturaPA.SuspendLayout()
        Me.TabScaricoDB.SuspendLayout()
        Me.Frame15.SuspendLayout()
        Me.TabCreaDdt.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.TabImportazione.SuspendLayout()
        Me.FrameTestServipack.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.TabFatturazAutom.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelDescrTipoDoc
        '
        Me.LabelDescrTipoDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrTipoDoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelDescrTipoDoc.Location = New System.Drawing.Point(559, 3)
        Me.LabelDescrTipoDoc.Name = "LabelDescrTipoDoc"
        Me.LabelDescrTipoDoc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabelDescrTipoDoc.Size = New System.Drawing.Size(359, 20)
        Me.LabelDescrTipoDoc.TabIndex = 5
        Me.LabelDescrTipoDoc.Text = "LabelDescrTipoDoc"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabScaricoDB)
        Me.TabControl1.Controls.Add(Me.TabCreaDdt)
        Me.TabControl1.Controls.Add(Me.TabImportazione)
        Me.TabControl1.Controls.Add(Me.TabFatturazAutom)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(2, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(925, 613)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 45
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati, Me.TabFatturazAutom, Me.TabImportazione, Me.TabCreaDdt, Me.TabScaricoDB})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.AllFattCort)
        Me.TabInserimentoDati.Controls.Add(Me.CkXmlSubito)
        Me.TabInserimentoDati.Controls.Add(Me.LabelDatiFatturaElettronica)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(921, 590)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'AllFattCort
        '
        Me.AllFattCort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AllFattCort.Location = New System.Drawing.Point(597, 564)
        Me.AllFattCort.Name = "AllFattCort"
        Me.AllFattCort.Size = New System.Drawing.Size(122, 20)
        Me.AllFattCort.TabIndex = 606
        Me.AllFattCort.Value = ""
        Me.AllFattCort.zAllineaDx = False
        Me.AllFattCort.zCaption = "Allego fattura di cortesia"
        Me.AllFattCort.zColoreBlu = False
        Me.AllFattCort.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AllFattCort.zLunLabel = 100
        Me.AllFattCort.zMaiuscolo = False
        Me.AllFattCort.zMaxDecimali = -1
        Me.AllFattCort.zMaxLength = 32767
        Me.AllFattCort.zMultiLine = False
        Me.AllFattCort.zNomeCampoField = Nothing
        Me.AllFattCort.zNumDecimali = 2
        Me.AllFattCort.zPriorita = 0
        Me.AllFattCort.zRsData = ""
        Me.AllFattCort.zTipo = GetType(Boolean)
        Me.AllFattCort.zToolTipDescrizione = Nothing
        '
        'CkXmlSubito
        '
        Me.CkXmlSubito.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CkXmlSubito.Location = New System.Drawing.Point(379, 564)
        Me.CkXmlSubito.Name = "CkXmlSubito"
        Me.CkXmlSubito.Size = New System.Drawing.Size(206, 20)
        Me.CkXmlSubito.TabIndex = 605
        Me.CkXmlSubito.Value = ""
        Me.CkXmlSubito.Visible = False
        Me.CkXmlSubito.zAllineaDx = False
        Me.CkXmlSubito.zCaption = "creazione immediata fattura elettronica"
        Me.CkXmlSubito.zColoreBlu = False
        Me.CkXmlSubito.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CkXmlSubito.zLunLabel = 100
        Me.CkXmlSubito.zMaiuscolo = False
        Me.CkXmlSubito.zMaxDecimali = -1
        Me.CkXmlSubito.zMaxLength = 32767
        Me.CkXmlSubito.zMultiLine = False
        Me.CkXmlSubito.zNomeCampoField = Nothing
        Me.CkXmlSubito.zNumDecimali = 2
        Me.CkXmlSubito.zPriorita = 0
        Me.CkXmlSubito.zRsData = ""
        Me.CkXmlSubito.zTipo = GetType(Boolean)
        Me.CkXmlSubito.zToolTipDescrizione = Nothing
        '
        'LabelDatiFatturaElettronica
        '
        Me.LabelDatiFatturaElettronica.AutoSize = True
        Me.LabelDatiFatturaElettronica.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelDatiFatturaElettronica.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatiFatturaElettronica.Location = New System.Drawing.Point(8, 559)
        Me.LabelDatiFatturaElettronica.Name = "LabelDatiFatturaElettronica"
        Me.LabelDatiFatturaElettronica.Size = New System.Drawing.Size(355, 12)
        Me.LabelDatiFatturaElettronica.TabIndex = 603
        Me.LabelDatiFatturaElettronica.Text = "i dati contrassegnati con * non vengono presi in considerazione nella fattura elet" & _
            "ttronica"
        Me.LabelDatiFatturaElettronica.Visible = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(825, 554)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 601
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.PElimina.zTred = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(732, 554)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 600
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Chiudi
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati7)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati6)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati5)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati4)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(1, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(919, 550)
        Me.TabControlInserimentoDati.TabIndex = 1
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 45
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3, Me.TabDati4, Me.TabDati5, Me.TabDati6, Me.TabDati7})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.LblDuplicaRigaPrec)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(915, 527)
        Me.TabDati2.TabIndex = 118
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "righe"
        Me.TabDati2.zVisible = True
        '
        'LblDuplicaRigaPrec
        '
        Me.LblDuplicaRigaPrec.Controls.Add(Me.FrameRigaCorpo)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.pBarcode)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.McHelp21)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.pScaricoDBlotti)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotDovuto)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.McHelp13)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.McHelp3)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotRitenuta)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotFat)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotIvaInd)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.GrigliaRigheCorpo)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotImponibile)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.TotIva)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.PNuovaRigaCorpo)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.PSelezioneDocumentiDaScaricare)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.PrezziIvati)
        Me.LblDuplicaRigaPrec.Controls.Add(Me.pScaricoUnoCaricoMolti)
        Me.LblDuplicaRigaPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDuplicaRigaPrec.Location = New System.Drawing.Point(4, 4)
        Me.LblDuplicaRigaPrec.Margin = New System.Windows.Forms.Padding(4)
        Me.LblDuplicaRigaPrec.Name = "LblDuplicaRigaPrec"
        Me.LblDuplicaRigaPrec.Size = New System.Drawing.Size(909, 515)
        Me.LblDuplicaRigaPrec.TabIndex = 55
        Me.LblDuplicaRigaPrec.zCaption = "      righe con prodotti e servizi"
        Me.LblDuplicaRigaPrec.zColore = System.Drawing.Color.Transparent
        Me.LblDuplicaRigaPrec.zColoreLabel = System.Drawing.Color.Blue
        Me.LblDuplicaRigaPrec.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDuplicaRigaPrec.zSpessoreBordo = 0
        Me.LblDuplicaRigaPrec.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LblDuplicaRigaPrec.zTred = False
        '
        'FrameRigaCorpo
        '
        Me.FrameRigaCorpo.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRigaCorpo.Controls.Add(Me.PEliminaRigaCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.PConfermaRigaCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.MagCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.PanelRetInv)
        Me.FrameRigaCorpo.Controls.Add(Me.CSCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.NlCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.LDuplicaRigaPrec)
        Me.FrameRigaCorpo.Controls.Add(Me.PosiCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.Escludo)
        Me.FrameRigaCorpo.Controls.Add(Me.SolaIva)
        Me.FrameRigaCorpo.Controls.Add(Me.pChiudiRiga)
        Me.FrameRigaCorpo.Controls.Add(Me.TipoDocCorpo)
        Me.FrameRigaCorpo.Controls.Add(Me.TabControlDatiRiga)
        Me.FrameRigaCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaCorpo.Location = New System.Drawing.Point(4, 304)
        Me.FrameRigaCorpo.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaCorpo.Name = "FrameRigaCorpo"
        Me.FrameRigaCorpo.Size = New System.Drawing.Size(899, 206)
        Me.FrameRigaCorpo.TabIndex = 39
        Me.FrameRigaCorpo.TabStop = False
        Me.FrameRigaCorpo.zCaption = "Dati riga"
        Me.FrameRigaCorpo.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaCorpo.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaCorpo.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaCorpo.zSpessoreBordo = 1
        Me.FrameRigaCorpo.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaCorpo.zTred = False
        '
        'PEliminaRigaCorpo
        '
        Me.PEliminaRigaCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEliminaRigaCorpo.ForeColor = System.Drawing.Color.Blue
        Me.PEliminaRigaCorpo.Location = New System.Drawing.Point(541, 174)
        Me.PEliminaRigaCorpo.Name = "PEliminaRigaCorpo"
        Me.PEliminaRigaCorpo.Size = New System.Drawing.Size(92, 28)
        Me.PEliminaRigaCorpo.TabIndex = 221
        Me.PEliminaRigaCorpo.Text = "Elimina riga"
        Me.PEliminaRigaCorpo.UseVisualStyleBackColor = True
        '
        'PConfermaRigaCorpo
        '
        Me.PConfermaRigaCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PConfermaRigaCorpo.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaCorpo.Location = New System.Drawing.Point(396, 174)
        Me.PConfermaRigaCorpo.Name = "PConfermaRigaCorpo"
        Me.PConfermaRigaCorpo.Size = New System.Drawing.Size(128, 28)
        Me.PConfermaRigaCorpo.TabIndex = 220
        Me.PConfermaRigaCorpo.Text = "Conferma riga"
        Me.PConfermaRigaCorpo.UseVisualStyleBackColor = True
        '
        'MagCorpo
        '
        Me.MagCorpo.BackColor = System.Drawing.Color.Transparent
        Me.MagCorpo.Enabled = False
        Me.MagCorpo.Location = New System.Drawing.Point(814, 13)
        Me.MagCorpo.Name = "MagCorpo"
        Me.MagCorpo.Size = New System.Drawing.Size(49, 18)
        Me.MagCorpo.TabIndex = 774
        Me.MagCorpo.Value = ""
        Me.MagCorpo.zAllineaDx = True
        Me.MagCorpo.zCaption = "mag"
        Me.MagCorpo.zColoreBlu = False
        Me.MagCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.MagCorpo.zLunLabel = 25
        Me.MagCorpo.zMaiuscolo = False
        Me.MagCorpo.zMaxDecimali = -1
        Me.MagCorpo.zMaxLength = 32767
        Me.MagCorpo.zMultiLine = False
        Me.MagCorpo.zNomeCampoField = "Mag"
        Me.MagCorpo.zNumDecimali = 0
        Me.MagCorpo.zPriorita = 0
        Me.MagCorpo.zRsData = "TaRigheCorpo"
        Me.MagCorpo.zTipo = GetType(String)
        Me.MagCorpo.zToolTipDescrizione = Nothing
        '
        'PanelRetInv
        '
        Me.PanelRetInv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelRetInv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRetInv.Controls.Add(Me.Giacenza)
        Me.PanelRetInv.Controls.Add(Me.GiacenzaReale)
        Me.PanelRetInv.Controls.Add(Me.Label42)
        Me.PanelRetInv.Controls.Add(Me.LabelGiacenzaAl)
        Me.PanelRetInv.Controls.Add(Me.LabelMultiLine8)
        Me.PanelRetInv.Location = New System.Drawing.Point(156, 7)
        Me.PanelRetInv.Name = "PanelRetInv"
        Me.PanelRetInv.Size = New System.Drawing.Size(458, 39)
        Me.PanelRetInv.TabIndex = 730
        '
        'Giacenza
        '
        Me.Giacenza.BackColor = System.Drawing.Color.Transparent
        Me.Giacenza.Enabled = False
        Me.Giacenza.Location = New System.Drawing.Point(30, 12)
        Me.Giacenza.Name = "Giacenza"
        Me.Giacenza.Size = New System.Drawing.Size(68, 23)
        Me.Giacenza.TabIndex = 206
        Me.Giacenza.Value = ""
        Me.Giacenza.zAllineaDx = False
        Me.Giacenza.zCaption = "QuantitaCorpo"
        Me.Giacenza.zColoreBlu = False
        Me.Giacenza.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Giacenza.zLunLabel = 0
        Me.Giacenza.zMaiuscolo = False
        Me.Giacenza.zMaxDecimali = 4
        Me.Giacenza.zMaxLength = 32767
        Me.Giacenza.zMultiLine = False
        Me.Giacenza.zNomeCampoField = "Quantita"
        Me.Giacenza.zNumDecimali = 0
        Me.Giacenza.zPriorita = 0
        Me.Giacenza.zRsData = ""
        Me.Giacenza.zTipo = GetType(Decimal)
        Me.Giacenza.zToolTipDescrizione = Nothing
        '
        'GiacenzaReale
        '
        Me.GiacenzaReale.BackColor = System.Drawing.Color.Transparent
        Me.GiacenzaReale.Location = New System.Drawing.Point(140, 12)
        Me.GiacenzaReale.Name = "GiacenzaReale"
        Me.GiacenzaReale.Size = New System.Drawing.Size(74, 23)
        Me.GiacenzaReale.TabIndex = 209
        Me.GiacenzaReale.Value = ""
        Me.GiacenzaReale.zAllineaDx = False
        Me.GiacenzaReale.zCaption = "QuantitaCorpo"
        Me.GiacenzaReale.zColoreBlu = False
        Me.GiacenzaReale.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.GiacenzaReale.zLunLabel = 0
        Me.GiacenzaReale.zMaiuscolo = False
        Me.GiacenzaReale.zMaxDecimali = 4
        Me.GiacenzaReale.zMaxLength = 32767
        Me.GiacenzaReale.zMultiLine = False
        Me.GiacenzaReale.zNomeCampoField = "Quantita"
        Me.GiacenzaReale.zNumDecimali = 0
        Me.GiacenzaReale.zPriorita = 0
        Me.GiacenzaReale.zRsData = ""
        Me.GiacenzaReale.zTipo = GetType(Decimal)
        Me.GiacenzaReale.zToolTipDescrizione = Nothing
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label42.Location = New System.Drawing.Point(125, -4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(104, 19)
        Me.Label42.TabIndex = 208
        Me.Label42.Text = "giacenza reale"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label42.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'LabelGiacenzaAl
        '
        Me.LabelGiacenzaAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelGiacenzaAl.Location = New System.Drawing.Point(0, -3)
        Me.LabelGiacenzaAl.Name = "LabelGiacenzaAl"
        Me.LabelGiacenzaAl.Size = New System.Drawing.Size(137, 19)
        Me.LabelGiacenzaAl.TabIndex = 207
        Me.LabelGiacenzaAl.Text = "giacenza al 01/01/80"
        Me.LabelGiacenzaAl.zDimensione = BrariZa.Varie.Dimensioni.TantoPiccolo
        '
        'LabelMultiLine8
        '
        Me.LabelMultiLine8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMultiLine8.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelMultiLine8.Location = New System.Drawing.Point(230, 3)
        Me.LabelMultiLine8.Name = "LabelMultiLine8"
        Me.LabelMultiLine8.Size = New System.Drawing.Size(246, 31)
        Me.LabelMultiLine8.TabIndex = 718
        Me.LabelMultiLine8.zBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelMultiLine8.zDimensione = BrariZa.Varie.Dimensioni.TantoPiccolo
        Me.LabelMultiLine8.zText = "Rettifica inventariale: inserire giacenza reale e cliccare nella quantità"
        Me.LabelMultiLine8.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CSCorpo
        '
        Me.CSCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CSCorpo.Enabled = False
        Me.CSCorpo.Location = New System.Drawing.Point(786, 13)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
    End Sub

End Class
