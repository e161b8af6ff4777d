Partial Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    ' Creates and places the controls declared in zCodiciRiga.Designer.vb and zCodiciRiga.2.Designer.vb.
    ' Controls bound to TaInte (CodiciRiga) and TaRigheDB (DB_r) take the column named like the control unless zNomeCampoField says otherwise.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.Rt1 = New BrariZa.Rt()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.pDuplica = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.btnVisualizza = New System.Windows.Forms.Button()
        Me.Frame5 = New BrariZa.Frame()
        Me.PConfermaStampaElenco = New BrariZa.Bottone(Me.components)
        Me.FrameImpostazioni = New BrariZa.Frame()
        Me.DecP = New BrariZa.iDatiText()
        Me.DecQ = New BrariZa.iDatiText()
        Me.ConsentiNuoviProdottiDaMovimentazione = New BrariZa.iDatiText()
        Me.PConfermaImpostazioni = New BrariZa.Bottone(Me.components)
        Me.FrameVariazPrezzi = New BrariZa.Frame()
        Me.LabelMultiLine6 = New BrariZa.LabelMultiLine()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.SoloCategoriaMag = New BrariZa.Rt()
        Me.Perc = New BrariZa.iDatiText()
        Me.pConfermaVariazPrezzi = New System.Windows.Forms.Button()
        Me.pRipristina = New System.Windows.Forms.Button()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.TabDati4 = New BrariZa.McTabPage(Me.components)
        Me.TabDati5 = New BrariZa.McTabPage(Me.components)
        Me.Cod = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Predef = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Um = New BrariZa.iDatiText()
        Me.Barcode = New BrariZa.iDatiText()
        Me.CodPrCli = New BrariZa.iDatiText()
        Me.CategoriaMag = New BrariZa.Rt()
        Me.TVCategoriaMag = New System.Windows.Forms.TreeView()
        Me.Prezzo = New BrariZa.iDatiText()
        Me.PrPrec = New BrariZa.iDatiText()
        Me.Sc1 = New BrariZa.iDatiText()
        Me.Sc2 = New BrariZa.iDatiText()
        Me.Sc3 = New BrariZa.iDatiText()
        Me.Provv = New BrariZa.iDatiText()
        Me.PrezzoCalcolatoInPerc = New BrariZa.iDatiText()
        Me.TipoCassa = New BrariZa.Rt()
        Me.CfpFatture = New BrariZa.RtCombo()
        Me.ContropFatture = New BrariZa.Rt()
        Me.CodIvaFatture = New BrariZa.Rt()
        Me.AcqPrezzo = New BrariZa.iDatiText()
        Me.AcqSc1 = New BrariZa.iDatiText()
        Me.AcqSc2 = New BrariZa.iDatiText()
        Me.AcqSc3 = New BrariZa.iDatiText()
        Me.AcqPrezzoCalcolatoInPerc = New BrariZa.iDatiText()
        Me.AcqCfpFatture = New BrariZa.RtCombo()
        Me.AcqContropFatture = New BrariZa.Rt()
        Me.CfpFornitore = New BrariZa.RtCombo()
        Me.Fornitore = New BrariZa.Rt()
        Me.AcqCodPrCli = New BrariZa.iDatiText()
        Me.Label10 = New BrariZa.Label(Me.components)
        Me.XGiacenza = New BrariZa.iDatiText()
        Me.XAcqPrezzo = New BrariZa.iDatiText()
        Me.PLeggeGiacenzaX = New System.Windows.Forms.Button()
        Me.Frame2 = New BrariZa.Frame()
        Me.GrigliaRigheDB = New BrariZa.GrigliaX()
        Me.pNuovaRigaDB = New System.Windows.Forms.Button()
        Me.FrameRigaDB = New BrariZa.Frame()
        Me.PosiDB = New BrariZa.iDatiText()
        Me.CodFiglio = New BrariZa.Rt()
        Me.LblUnitaMisura = New System.Windows.Forms.Label()
        Me.QuantitaDB = New BrariZa.iDatiText()
        Me.NoteDB = New BrariZa.iDatiText()
        Me.pConfermaRigaDB = New BrariZa.Bottone(Me.components)
        Me.pEliminaRigaDB = New BrariZa.Bottone(Me.components)
        Me.pChiudiRigaDB = New System.Windows.Forms.Button()
        Me.Frame4 = New BrariZa.Frame()
        Me.GrigliaImplosioneDB = New BrariZa.GrigliaX()
        Me.Frame6 = New BrariZa.Frame()
        Me.QuantitaDaProdurre = New BrariZa.iDatiText()
        Me.pEsplodeDB = New System.Windows.Forms.Button()
        Me.pSchedaLavorazione = New System.Windows.Forms.Button()
        Me.TV = New System.Windows.Forms.TreeView()
        Me.Frame7 = New BrariZa.Frame()
        Me.Label13 = New BrariZa.Label(Me.components)
        Me.OptValPrezzoAcqAnagrafica = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoUltimoAcq = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoMedioAcq = New System.Windows.Forms.RadioButton()
        Me.CkEsplodoLivelli = New System.Windows.Forms.CheckBox()
        Me.CheckValorizzo = New System.Windows.Forms.CheckBox()
        Me.CheckGiacenza = New System.Windows.Forms.CheckBox()
        Me.Label14 = New BrariZa.Label(Me.components)
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.QdaProd = New BrariZa.iDatiText()
        Me.pValorizzazione2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FrameList = New BrariZa.Frame()
        Me.OptListiniVendita = New System.Windows.Forms.RadioButton()
        Me.OptListiniAcquisto = New System.Windows.Forms.RadioButton()
        Me.pNuovaiRigaList = New System.Windows.Forms.Button()
        Me.GrigliaListini_r = New BrariZa.GrigliaX()
        Me.GrigliaSoggettiConListino = New BrariZa.GrigliaX()
        Me.FrameRigaList = New BrariZa.Frame()
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.CodList = New BrariZa.Rt()
        Me.PosiList = New BrariZa.iDatiText()
        Me.DescrizioneList = New BrariZa.iDatiText()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.PrezzoList = New BrariZa.iDatiText()
        Me.Sc1List = New BrariZa.iDatiText()
        Me.Sc2List = New BrariZa.iDatiText()
        Me.Sc3List = New BrariZa.iDatiText()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.ProvvList = New BrariZa.iDatiText()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.PrPrecList = New BrariZa.iDatiText()
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.CodPrCliList = New BrariZa.iDatiText()
        Me.IvaInclusaList = New BrariZa.iDatiText()
        Me.DtAggLIst = New BrariZa.iDatiText()
        Me.PrPerQList = New BrariZa.iDatiText()
        Me.PanelPrPerQ = New System.Windows.Forms.Panel()
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.Q01List = New BrariZa.iDatiText()
        Me.Q02List = New BrariZa.iDatiText()
        Me.Q03List = New BrariZa.iDatiText()
        Me.Q04List = New BrariZa.iDatiText()
        Me.Q05List = New BrariZa.iDatiText()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.PrezzoQ01List = New BrariZa.iDatiText()
        Me.PrezzoQ02List = New BrariZa.iDatiText()
        Me.PrezzoQ03List = New BrariZa.iDatiText()
        Me.PrezzoQ04List = New BrariZa.iDatiText()
        Me.PrezzoQ05List = New BrariZa.iDatiText()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.Q06List = New BrariZa.iDatiText()
        Me.Q07List = New BrariZa.iDatiText()
        Me.Q08List = New BrariZa.iDatiText()
        Me.Q09List = New BrariZa.iDatiText()
        Me.Q10List = New BrariZa.iDatiText()
        Me.Label15 = New BrariZa.Label(Me.components)
        Me.PrezzoQ06List = New BrariZa.iDatiText()
        Me.PrezzoQ07List = New BrariZa.iDatiText()
        Me.PrezzoQ08List = New BrariZa.iDatiText()
        Me.PrezzoQ09List = New BrariZa.iDatiText()
        Me.PrezzoQ10List = New BrariZa.iDatiText()
        Me.Label16 = New BrariZa.Label(Me.components)
        Me.pConfermaRigaList = New BrariZa.Bottone(Me.components)
        Me.pEliminaRigaList = New BrariZa.Bottone(Me.components)
        Me.pChiudiRigaList = New System.Windows.Forms.Button()
        Me.GestLotti = New BrariZa.iDatiText()
        Me.GestSN = New BrariZa.iDatiText()
        Me.NoMovMag = New BrariZa.iDatiText()
        Me.ScrittaLotto = New BrariZa.iDatiText()
        Me.PosMag = New BrariZa.iDatiText()
        Me.Contenitore = New BrariZa.iDatiText()
        Me.EscludoDaFatt = New BrariZa.iDatiText()
        Me.NoAggListino = New BrariZa.iDatiText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Umx = New BrariZa.iDatiText()
        Me.ConvUmx = New BrariZa.iDatiText()
        Me.PesoUmx = New BrariZa.iDatiText()
        Me.CauTrasp = New BrariZa.Rt()
        Me.TipoSpesaSanitaria = New BrariZa.Rt()
        Me.CodTipo = New BrariZa.iDatiText()
        Me.CodValore = New BrariZa.iDatiText()
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.DatoPers1 = New BrariZa.iDatiText()
        Me.DatoPers2 = New BrariZa.iDatiText()
        Me.DatoPers3 = New BrariZa.iDatiText()
        Me.DatoPers4 = New BrariZa.iDatiText()
        Me.DatoPers5 = New BrariZa.iDatiText()
        Me.pVediDoveMovimentato = New System.Windows.Forms.Button()
        Me.GrigliaMov = New BrariZa.GrigliaX()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameImpostazioni.SuspendLayout()
        Me.FrameVariazPrezzi.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.TabDati3.SuspendLayout()
        Me.TabDati4.SuspendLayout()
        Me.TabDati5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameRigaDB.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.FrameList.SuspendLayout()
        Me.FrameRigaList.SuspendLayout()
        Me.PanelPrPerQ.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 650)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        'TabNuovoApri
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.btnVisualizza)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.FrameImpostazioni)
        Me.TabNuovoApri.Controls.Add(Me.FrameVariazPrezzi)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(996, 625)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zText = "Nuovo/apri"
        'TabInserimentoDati
        Me.TabInserimentoDati.Controls.Add(Me.McHelp2)
        Me.TabInserimentoDati.Controls.Add(Me.ArcDoc1)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(996, 625)
        Me.TabInserimentoDati.TabIndex = 2
        Me.TabInserimentoDati.zText = ""
        'McHelp1
        Me.McHelp1.Location = New System.Drawing.Point(6, 6)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(420, 30)
        Me.McHelp1.TabIndex = 3
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zFileDaAprire = "zCodiciRiga-McHelp.htm"
        'Frame1
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Location = New System.Drawing.Point(434, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(500, 56)
        Me.Frame1.TabIndex = 4
        Me.Frame1.zCaption = ""
        'PNuovo
        Me.PNuovo.Location = New System.Drawing.Point(6, 6)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(100, 33)
        Me.PNuovo.TabIndex = 5
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.NUOVO
        'Frame3
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Location = New System.Drawing.Point(6, 66)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(500, 76)
        Me.Frame3.TabIndex = 6
        Me.Frame3.zCaption = ""
        'Rt1
        Me.Rt1.Location = New System.Drawing.Point(6, 6)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(470, 23)
        Me.Rt1.TabIndex = 7
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zLunCod = 80
        Me.Rt1.zLunLabel = 130
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zTipo = GetType(String)
        'PApri
        Me.PApri.Location = New System.Drawing.Point(6, 33)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(100, 33)
        Me.PApri.TabIndex = 8
        Me.PApri.Text = "Apri"
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.APRI
        'pDuplica
        Me.pDuplica.Location = New System.Drawing.Point(114, 33)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(120, 25)
        Me.pDuplica.TabIndex = 9
        Me.pDuplica.Text = "duplica"
        Me.pDuplica.UseVisualStyleBackColor = True
        'pStampa
        Me.pStampa.Location = New System.Drawing.Point(514, 66)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(200, 25)
        Me.pStampa.TabIndex = 10
        Me.pStampa.Text = "stampa elenco prodotti"
        Me.pStampa.UseVisualStyleBackColor = True
        'btnVisualizza
        Me.btnVisualizza.Location = New System.Drawing.Point(722, 66)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(200, 25)
        Me.btnVisualizza.TabIndex = 11
        Me.btnVisualizza.Text = "elenco prodotti"
        Me.btnVisualizza.UseVisualStyleBackColor = True
        'Frame5
        Me.Frame5.Controls.Add(Me.PConfermaStampaElenco)
        Me.Frame5.Location = New System.Drawing.Point(6, 146)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(250, 50)
        Me.Frame5.TabIndex = 12
        Me.Frame5.Visible = False
        Me.Frame5.zCaption = ""
        'PConfermaStampaElenco
        Me.PConfermaStampaElenco.Location = New System.Drawing.Point(6, 6)
        Me.PConfermaStampaElenco.Name = "PConfermaStampaElenco"
        Me.PConfermaStampaElenco.Size = New System.Drawing.Size(110, 33)
        Me.PConfermaStampaElenco.TabIndex = 13
        Me.PConfermaStampaElenco.Text = "Stampa"
        Me.PConfermaStampaElenco.zTipo = BrariZa.Bottone.TipiBottone.Stampa_Conferma
        'FrameImpostazioni
        Me.FrameImpostazioni.Controls.Add(Me.DecP)
        Me.FrameImpostazioni.Controls.Add(Me.DecQ)
        Me.FrameImpostazioni.Controls.Add(Me.ConsentiNuoviProdottiDaMovimentazione)
        Me.FrameImpostazioni.Controls.Add(Me.PConfermaImpostazioni)
        Me.FrameImpostazioni.Location = New System.Drawing.Point(6, 200)
        Me.FrameImpostazioni.Name = "FrameImpostazioni"
        Me.FrameImpostazioni.Size = New System.Drawing.Size(980, 60)
        Me.FrameImpostazioni.TabIndex = 14
        Me.FrameImpostazioni.zCaption = "Impostazioni"
        'DecP
        Me.DecP.Location = New System.Drawing.Point(6, 6)
        Me.DecP.Name = "DecP"
        Me.DecP.Size = New System.Drawing.Size(150, 23)
        Me.DecP.TabIndex = 15
        Me.DecP.zCaption = "Decimali prezzi"
        Me.DecP.zLunLabel = 110
        Me.DecP.zTipo = GetType(Short)
        'DecQ
        Me.DecQ.Location = New System.Drawing.Point(164, 6)
        Me.DecQ.Name = "DecQ"
        Me.DecQ.Size = New System.Drawing.Size(150, 23)
        Me.DecQ.TabIndex = 16
        Me.DecQ.zCaption = "Decimali quantità"
        Me.DecQ.zLunLabel = 110
        Me.DecQ.zTipo = GetType(Short)
        'ConsentiNuoviProdottiDaMovimentazione
        Me.ConsentiNuoviProdottiDaMovimentazione.Location = New System.Drawing.Point(322, 6)
        Me.ConsentiNuoviProdottiDaMovimentazione.Name = "ConsentiNuoviProdottiDaMovimentazione"
        Me.ConsentiNuoviProdottiDaMovimentazione.Size = New System.Drawing.Size(290, 23)
        Me.ConsentiNuoviProdottiDaMovimentazione.TabIndex = 17
        Me.ConsentiNuoviProdottiDaMovimentazione.zCaption = "Consenti nuovi prodotti da movimentazione"
        Me.ConsentiNuoviProdottiDaMovimentazione.zLunLabel = 260
        Me.ConsentiNuoviProdottiDaMovimentazione.zTipo = GetType(Boolean)
        'PConfermaImpostazioni
        Me.PConfermaImpostazioni.Location = New System.Drawing.Point(620, 6)
        Me.PConfermaImpostazioni.Name = "PConfermaImpostazioni"
        Me.PConfermaImpostazioni.Size = New System.Drawing.Size(170, 33)
        Me.PConfermaImpostazioni.TabIndex = 18
        Me.PConfermaImpostazioni.Text = "Salva impostazioni"
        Me.PConfermaImpostazioni.zTipo = BrariZa.Bottone.TipiBottone.DOC_Conferma
        'FrameVariazPrezzi
        Me.FrameVariazPrezzi.Controls.Add(Me.LabelMultiLine6)
        Me.FrameVariazPrezzi.Controls.Add(Me.DaProdotto)
        Me.FrameVariazPrezzi.Controls.Add(Me.AaProdotto)
        Me.FrameVariazPrezzi.Controls.Add(Me.SoloCategoriaMag)
        Me.FrameVariazPrezzi.Controls.Add(Me.Perc)
        Me.FrameVariazPrezzi.Controls.Add(Me.pConfermaVariazPrezzi)
        Me.FrameVariazPrezzi.Controls.Add(Me.pRipristina)
        Me.FrameVariazPrezzi.Location = New System.Drawing.Point(6, 264)
        Me.FrameVariazPrezzi.Name = "FrameVariazPrezzi"
        Me.FrameVariazPrezzi.Size = New System.Drawing.Size(980, 180)
        Me.FrameVariazPrezzi.TabIndex = 19
        Me.FrameVariazPrezzi.zCaption = "Variazione prezzi di vendita"
        'LabelMultiLine6
        Me.LabelMultiLine6.Location = New System.Drawing.Point(6, 6)
        Me.LabelMultiLine6.Name = "LabelMultiLine6"
        Me.LabelMultiLine6.Size = New System.Drawing.Size(960, 36)
        Me.LabelMultiLine6.TabIndex = 20
        Me.LabelMultiLine6.zText = "Varia in percentuale il prezzo di vendita dei prodotti selezionati (il prezzo attuale viene memorizzato come prezzo precedente); ripristina riporta il prezzo precedente."
        'DaProdotto
        Me.DaProdotto.Location = New System.Drawing.Point(6, 46)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(470, 23)
        Me.DaProdotto.TabIndex = 21
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zLunCod = 120
        Me.DaProdotto.zLunLabel = 130
        Me.DaProdotto.zNomeCampoDescr = "Descrizione"
        Me.DaProdotto.zNomeCampoIngresso = "cod"
        Me.DaProdotto.zOrderBy = "cod"
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.DaProdotto.zTipo = GetType(String)
        'AaProdotto
        Me.AaProdotto.Location = New System.Drawing.Point(484, 46)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(470, 23)
        Me.AaProdotto.TabIndex = 22
        Me.AaProdotto.zCaption = "A codice "
        Me.AaProdotto.zLunCod = 120
        Me.AaProdotto.zLunLabel = 130
        Me.AaProdotto.zNomeCampoDescr = "Descrizione"
        Me.AaProdotto.zNomeCampoIngresso = "cod"
        Me.AaProdotto.zOrderBy = "cod"
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.AaProdotto.zTipo = GetType(String)
        'SoloCategoriaMag
        Me.SoloCategoriaMag.Location = New System.Drawing.Point(6, 73)
        Me.SoloCategoriaMag.Name = "SoloCategoriaMag"
        Me.SoloCategoriaMag.Size = New System.Drawing.Size(470, 23)
        Me.SoloCategoriaMag.TabIndex = 23
        Me.SoloCategoriaMag.zCaption = "Solo categoria"
        Me.SoloCategoriaMag.zEventoBinocolo = True
        Me.SoloCategoriaMag.zLunCod = 120
        Me.SoloCategoriaMag.zLunLabel = 130
        Me.SoloCategoriaMag.zNomeCampoDescr = "DescrizioneEstesa"
        Me.SoloCategoriaMag.zNomeCampoIngresso = "CodFiglio"
        Me.SoloCategoriaMag.zOrderBy = "CodFiglio"
        Me.SoloCategoriaMag.zRecordSource = "Select * from zCategorieMag"
        Me.SoloCategoriaMag.zTipo = GetType(String)
        'Perc
        Me.Perc.Location = New System.Drawing.Point(484, 73)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(230, 23)
        Me.Perc.TabIndex = 24
        Me.Perc.zCaption = "Variazione %"
        Me.Perc.zLunLabel = 130
        Me.Perc.zTipo = GetType(Decimal)
        'pConfermaVariazPrezzi
        Me.pConfermaVariazPrezzi.Location = New System.Drawing.Point(722, 73)
        Me.pConfermaVariazPrezzi.Name = "pConfermaVariazPrezzi"
        Me.pConfermaVariazPrezzi.Size = New System.Drawing.Size(220, 25)
        Me.pConfermaVariazPrezzi.TabIndex = 25
        Me.pConfermaVariazPrezzi.Text = "conferma variazione prezzi"
        Me.pConfermaVariazPrezzi.UseVisualStyleBackColor = True
        'pRipristina
        Me.pRipristina.Location = New System.Drawing.Point(6, 102)
        Me.pRipristina.Name = "pRipristina"
        Me.pRipristina.Size = New System.Drawing.Size(220, 25)
        Me.pRipristina.TabIndex = 26
        Me.pRipristina.Text = "ripristina prezzi precedenti"
        Me.pRipristina.UseVisualStyleBackColor = True
        'McHelp2
        Me.McHelp2.Location = New System.Drawing.Point(6, 6)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(420, 30)
        Me.McHelp2.TabIndex = 27
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zFileDaAprire = "zCodiciRiga-McHelp.htm"
        'ArcDoc1
        Me.ArcDoc1.Location = New System.Drawing.Point(434, 6)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 28
        Me.ArcDoc1.TabStop = False
        'PConferma
        Me.PConferma.Location = New System.Drawing.Point(488, 6)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(100, 33)
        Me.PConferma.TabIndex = 29
        Me.PConferma.Text = "Salva"
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.DOC_Conferma
        'PElimina
        Me.PElimina.Location = New System.Drawing.Point(596, 6)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(100, 33)
        Me.PElimina.TabIndex = 30
        Me.PElimina.Text = "Elimina"
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.DOC_Elimina
        'TabControlInserimentoDati
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati4)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati5)
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3, Me.TabDati4, Me.TabDati5})
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(4, 56)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(985, 560)
        Me.TabControlInserimentoDati.TabIndex = 31
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        'TabDati1
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.Predef)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.Um)
        Me.TabDati1.Controls.Add(Me.Barcode)
        Me.TabDati1.Controls.Add(Me.CodPrCli)
        Me.TabDati1.Controls.Add(Me.CategoriaMag)
        Me.TabDati1.Controls.Add(Me.TVCategoriaMag)
        Me.TabDati1.Controls.Add(Me.Prezzo)
        Me.TabDati1.Controls.Add(Me.PrPrec)
        Me.TabDati1.Controls.Add(Me.Sc1)
        Me.TabDati1.Controls.Add(Me.Sc2)
        Me.TabDati1.Controls.Add(Me.Sc3)
        Me.TabDati1.Controls.Add(Me.Provv)
        Me.TabDati1.Controls.Add(Me.PrezzoCalcolatoInPerc)
        Me.TabDati1.Controls.Add(Me.TipoCassa)
        Me.TabDati1.Controls.Add(Me.CfpFatture)
        Me.TabDati1.Controls.Add(Me.ContropFatture)
        Me.TabDati1.Controls.Add(Me.CodIvaFatture)
        Me.TabDati1.Location = New System.Drawing.Point(2, 22)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(981, 515)
        Me.TabDati1.TabIndex = 32
        Me.TabDati1.zText = "dati"
        'TabDati2
        Me.TabDati2.Controls.Add(Me.AcqPrezzo)
        Me.TabDati2.Controls.Add(Me.AcqSc1)
        Me.TabDati2.Controls.Add(Me.AcqSc2)
        Me.TabDati2.Controls.Add(Me.AcqSc3)
        Me.TabDati2.Controls.Add(Me.AcqPrezzoCalcolatoInPerc)
        Me.TabDati2.Controls.Add(Me.AcqCfpFatture)
        Me.TabDati2.Controls.Add(Me.AcqContropFatture)
        Me.TabDati2.Controls.Add(Me.CfpFornitore)
        Me.TabDati2.Controls.Add(Me.Fornitore)
        Me.TabDati2.Controls.Add(Me.AcqCodPrCli)
        Me.TabDati2.Controls.Add(Me.Label10)
        Me.TabDati2.Controls.Add(Me.XGiacenza)
        Me.TabDati2.Controls.Add(Me.XAcqPrezzo)
        Me.TabDati2.Controls.Add(Me.PLeggeGiacenzaX)
        Me.TabDati2.Location = New System.Drawing.Point(2, 22)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(981, 515)
        Me.TabDati2.TabIndex = 33
        Me.TabDati2.zText = "acquisto"
        'TabDati3
        Me.TabDati3.Controls.Add(Me.Frame2)
        Me.TabDati3.Controls.Add(Me.FrameRigaDB)
        Me.TabDati3.Controls.Add(Me.Frame4)
        Me.TabDati3.Controls.Add(Me.Frame6)
        Me.TabDati3.Controls.Add(Me.Frame7)
        Me.TabDati3.Controls.Add(Me.Label9)
        Me.TabDati3.Controls.Add(Me.Button1)
        Me.TabDati3.Location = New System.Drawing.Point(2, 22)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(981, 515)
        Me.TabDati3.TabIndex = 34
        Me.TabDati3.zText = "distinta base"
        'TabDati4
        Me.TabDati4.Controls.Add(Me.FrameList)
        Me.TabDati4.Controls.Add(Me.GrigliaSoggettiConListino)
        Me.TabDati4.Controls.Add(Me.FrameRigaList)
        Me.TabDati4.Location = New System.Drawing.Point(2, 22)
        Me.TabDati4.Name = "TabDati4"
        Me.TabDati4.Size = New System.Drawing.Size(981, 515)
        Me.TabDati4.TabIndex = 35
        Me.TabDati4.zText = "listini"
        'TabDati5
        Me.TabDati5.Controls.Add(Me.GestLotti)
        Me.TabDati5.Controls.Add(Me.GestSN)
        Me.TabDati5.Controls.Add(Me.NoMovMag)
        Me.TabDati5.Controls.Add(Me.ScrittaLotto)
        Me.TabDati5.Controls.Add(Me.PosMag)
        Me.TabDati5.Controls.Add(Me.Contenitore)
        Me.TabDati5.Controls.Add(Me.EscludoDaFatt)
        Me.TabDati5.Controls.Add(Me.NoAggListino)
        Me.TabDati5.Controls.Add(Me.Panel1)
        Me.TabDati5.Controls.Add(Me.CauTrasp)
        Me.TabDati5.Controls.Add(Me.TipoSpesaSanitaria)
        Me.TabDati5.Controls.Add(Me.CodTipo)
        Me.TabDati5.Controls.Add(Me.CodValore)
        Me.TabDati5.Controls.Add(Me.Label7)
        Me.TabDati5.Controls.Add(Me.DatoPers1)
        Me.TabDati5.Controls.Add(Me.DatoPers2)
        Me.TabDati5.Controls.Add(Me.DatoPers3)
        Me.TabDati5.Controls.Add(Me.DatoPers4)
        Me.TabDati5.Controls.Add(Me.DatoPers5)
        Me.TabDati5.Controls.Add(Me.pVediDoveMovimentato)
        Me.TabDati5.Controls.Add(Me.GrigliaMov)
        Me.TabDati5.Location = New System.Drawing.Point(2, 22)
        Me.TabDati5.Name = "TabDati5"
        Me.TabDati5.Size = New System.Drawing.Size(981, 515)
        Me.TabDati5.TabIndex = 36
        Me.TabDati5.zText = "altri dati"
        'Cod
        Me.Cod.Location = New System.Drawing.Point(6, 6)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(400, 23)
        Me.Cod.TabIndex = 37
        Me.Cod.zCaption = "Codice"
        Me.Cod.zLunLabel = 130
        Me.Cod.zMaiuscolo = True
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        'Fisso
        Me.Fisso.Location = New System.Drawing.Point(414, 6)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(90, 23)
        Me.Fisso.TabIndex = 38
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zLunLabel = 60
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        'Predef
        Me.Predef.Location = New System.Drawing.Point(512, 6)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(90, 23)
        Me.Predef.TabIndex = 39
        Me.Predef.Visible = False
        Me.Predef.zCaption = "Predef"
        Me.Predef.zLunLabel = 60
        Me.Predef.zRsData = "TaInte"
        Me.Predef.zTipo = GetType(Boolean)
        'Descrizione
        Me.Descrizione.Location = New System.Drawing.Point(6, 33)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(960, 58)
        Me.Descrizione.TabIndex = 40
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zLunLabel = 130
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        'Um
        Me.Um.Location = New System.Drawing.Point(6, 95)
        Me.Um.Name = "Um"
        Me.Um.Size = New System.Drawing.Size(230, 23)
        Me.Um.TabIndex = 41
        Me.Um.zCaption = "Unità di misura"
        Me.Um.zLunLabel = 130
        Me.Um.zRsData = "TaInte"
        Me.Um.zTipo = GetType(String)
        'Barcode
        Me.Barcode.Location = New System.Drawing.Point(244, 95)
        Me.Barcode.Name = "Barcode"
        Me.Barcode.Size = New System.Drawing.Size(400, 23)
        Me.Barcode.TabIndex = 42
        Me.Barcode.zCaption = "Barcode"
        Me.Barcode.zLunLabel = 130
        Me.Barcode.zRsData = "TaInte"
        Me.Barcode.zTipo = GetType(String)
        'CodPrCli
        Me.CodPrCli.Location = New System.Drawing.Point(652, 95)
        Me.CodPrCli.Name = "CodPrCli"
        Me.CodPrCli.Size = New System.Drawing.Size(300, 23)
        Me.CodPrCli.TabIndex = 43
        Me.CodPrCli.zCaption = "Cod.prodotto cliente"
        Me.CodPrCli.zLunLabel = 130
        Me.CodPrCli.zRsData = "TaInte"
        Me.CodPrCli.zTipo = GetType(String)
        'CategoriaMag
        Me.CategoriaMag.Location = New System.Drawing.Point(6, 122)
        Me.CategoriaMag.Name = "CategoriaMag"
        Me.CategoriaMag.Size = New System.Drawing.Size(600, 23)
        Me.CategoriaMag.TabIndex = 44
        Me.CategoriaMag.zCaption = "Categoria magazzino"
        Me.CategoriaMag.zEventoBinocolo = True
        Me.CategoriaMag.zLunCod = 120
        Me.CategoriaMag.zLunLabel = 130
        Me.CategoriaMag.zNomeCampoDescr = "DescrizioneEstesa"
        Me.CategoriaMag.zNomeCampoIngresso = "CodFiglio"
        Me.CategoriaMag.zOrderBy = "CodFiglio"
        Me.CategoriaMag.zRecordSource = "Select * from zCategorieMag"
        Me.CategoriaMag.zRsData = "TaInte"
        Me.CategoriaMag.zTipo = GetType(String)
        Me.CategoriaMag.zTrePt = True
        'TVCategoriaMag
        Me.TVCategoriaMag.Location = New System.Drawing.Point(614, 122)
        Me.TVCategoriaMag.Name = "TVCategoriaMag"
        Me.TVCategoriaMag.Size = New System.Drawing.Size(340, 90)
        Me.TVCategoriaMag.TabIndex = 45
        'Prezzo
        Me.Prezzo.Location = New System.Drawing.Point(6, 216)
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Size = New System.Drawing.Size(260, 23)
        Me.Prezzo.TabIndex = 46
        Me.Prezzo.zCaption = "Prezzo vendita"
        Me.Prezzo.zLunLabel = 130
        Me.Prezzo.zRsData = "TaInte"
        Me.Prezzo.zTipo = GetType(Decimal)
        'PrPrec
        Me.PrPrec.Location = New System.Drawing.Point(274, 216)
        Me.PrPrec.Name = "PrPrec"
        Me.PrPrec.Size = New System.Drawing.Size(260, 23)
        Me.PrPrec.TabIndex = 47
        Me.PrPrec.zCaption = "Prezzo precedente"
        Me.PrPrec.zLunLabel = 130
        Me.PrPrec.zRsData = "TaInte"
        Me.PrPrec.zTipo = GetType(Decimal)
        'Sc1
        Me.Sc1.Location = New System.Drawing.Point(542, 216)
        Me.Sc1.Name = "Sc1"
        Me.Sc1.Size = New System.Drawing.Size(220, 23)
        Me.Sc1.TabIndex = 48
        Me.Sc1.zCaption = "Sconto 1 %"
        Me.Sc1.zLunLabel = 130
        Me.Sc1.zRsData = "TaInte"
        Me.Sc1.zTipo = GetType(Decimal)
        'Sc2
        Me.Sc2.Location = New System.Drawing.Point(6, 243)
        Me.Sc2.Name = "Sc2"
        Me.Sc2.Size = New System.Drawing.Size(220, 23)
        Me.Sc2.TabIndex = 49
        Me.Sc2.zCaption = "Sconto 2 %"
        Me.Sc2.zLunLabel = 130
        Me.Sc2.zRsData = "TaInte"
        Me.Sc2.zTipo = GetType(Decimal)
        'Sc3
        Me.Sc3.Location = New System.Drawing.Point(234, 243)
        Me.Sc3.Name = "Sc3"
        Me.Sc3.Size = New System.Drawing.Size(220, 23)
        Me.Sc3.TabIndex = 50
        Me.Sc3.zCaption = "Sconto 3 %"
        Me.Sc3.zLunLabel = 130
        Me.Sc3.zRsData = "TaInte"
        Me.Sc3.zTipo = GetType(Decimal)
        'Provv
        Me.Provv.Location = New System.Drawing.Point(462, 243)
        Me.Provv.Name = "Provv"
        Me.Provv.Size = New System.Drawing.Size(220, 23)
        Me.Provv.TabIndex = 51
        Me.Provv.zCaption = "Provvigione %"
        Me.Provv.zLunLabel = 130
        Me.Provv.zRsData = "TaInte"
        Me.Provv.zTipo = GetType(Decimal)
        'PrezzoCalcolatoInPerc
        Me.PrezzoCalcolatoInPerc.Location = New System.Drawing.Point(6, 270)
        Me.PrezzoCalcolatoInPerc.Name = "PrezzoCalcolatoInPerc"
        Me.PrezzoCalcolatoInPerc.Size = New System.Drawing.Size(340, 23)
        Me.PrezzoCalcolatoInPerc.TabIndex = 52
        Me.PrezzoCalcolatoInPerc.zCaption = "Percentuale per calcolo in % su fatture"
        Me.PrezzoCalcolatoInPerc.zLunLabel = 250
        Me.PrezzoCalcolatoInPerc.zRsData = "TaInte"
        Me.PrezzoCalcolatoInPerc.zTipo = GetType(Decimal)
        'TipoCassa
        Me.TipoCassa.Location = New System.Drawing.Point(354, 270)
        Me.TipoCassa.Name = "TipoCassa"
        Me.TipoCassa.Size = New System.Drawing.Size(600, 23)
        Me.TipoCassa.TabIndex = 53
        Me.TipoCassa.zCaption = "Tipo cassa previdenziale"
        Me.TipoCassa.zLunCod = 80
        Me.TipoCassa.zLunLabel = 130
        Me.TipoCassa.zNomeCampoDescr = "Descrizione"
        Me.TipoCassa.zNomeCampoIngresso = "Cod"
        Me.TipoCassa.zOrderBy = "Cod"
        Me.TipoCassa.zRecordSource = "Select * from PA_TipoCassa"
        Me.TipoCassa.zRsData = "TaInte"
        Me.TipoCassa.zTipo = GetType(String)
        'CfpFatture
        Me.CfpFatture.Location = New System.Drawing.Point(6, 297)
        Me.CfpFatture.Name = "CfpFatture"
        Me.CfpFatture.Size = New System.Drawing.Size(200, 24)
        Me.CfpFatture.TabIndex = 54
        Me.CfpFatture.zCaption = "Contropartita"
        Me.CfpFatture.zLunLabel = 130
        Me.CfpFatture.zNomeCampoField = "CfpFatture"
        Me.CfpFatture.zPriorita = 1
        Me.CfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpFatture.zRsData = "TaInte"
        Me.CfpFatture.zT1Invisible = True
        'ContropFatture
        Me.ContropFatture.Location = New System.Drawing.Point(214, 297)
        Me.ContropFatture.Name = "ContropFatture"
        Me.ContropFatture.Size = New System.Drawing.Size(600, 23)
        Me.ContropFatture.TabIndex = 55
        Me.ContropFatture.zCaption = "Contropartita Fatture"
        Me.ContropFatture.zLunCod = 80
        Me.ContropFatture.zLunLabel = 130
        Me.ContropFatture.zNomeCampoDescr = "Descrizione1"
        Me.ContropFatture.zNomeCampoIngresso = "cod"
        Me.ContropFatture.zOrderBy = "cod"
        Me.ContropFatture.zRecordSource = ""
        Me.ContropFatture.zRsData = "TaInte"
        Me.ContropFatture.zTipo = GetType(String)
        Me.ContropFatture.zTrePt = True
        'CodIvaFatture
        Me.CodIvaFatture.Location = New System.Drawing.Point(6, 325)
        Me.CodIvaFatture.Name = "CodIvaFatture"
        Me.CodIvaFatture.Size = New System.Drawing.Size(600, 23)
        Me.CodIvaFatture.TabIndex = 56
        Me.CodIvaFatture.zCaption = "Codice iva"
        Me.CodIvaFatture.zLunCod = 80
        Me.CodIvaFatture.zLunLabel = 130
        Me.CodIvaFatture.zNomeCampoDescr = "Descrizione"
        Me.CodIvaFatture.zNomeCampoIngresso = "Cod"
        Me.CodIvaFatture.zOrderBy = "Cod"
        Me.CodIvaFatture.zRecordSource = "select * from zcodiciiva"
        Me.CodIvaFatture.zRsData = "TaInte"
        Me.CodIvaFatture.zTipo = GetType(String)
        Me.CodIvaFatture.zTrePt = True
        'AcqPrezzo
        Me.AcqPrezzo.Location = New System.Drawing.Point(6, 6)
        Me.AcqPrezzo.Name = "AcqPrezzo"
        Me.AcqPrezzo.Size = New System.Drawing.Size(260, 23)
        Me.AcqPrezzo.TabIndex = 57
        Me.AcqPrezzo.zCaption = "Prezzo acquisto"
        Me.AcqPrezzo.zLunLabel = 130
        Me.AcqPrezzo.zRsData = "TaInte"
        Me.AcqPrezzo.zTipo = GetType(Decimal)
        'AcqSc1
        Me.AcqSc1.Location = New System.Drawing.Point(274, 6)
        Me.AcqSc1.Name = "AcqSc1"
        Me.AcqSc1.Size = New System.Drawing.Size(220, 23)
        Me.AcqSc1.TabIndex = 58
        Me.AcqSc1.zCaption = "Sconto 1 %"
        Me.AcqSc1.zLunLabel = 130
        Me.AcqSc1.zRsData = "TaInte"
        Me.AcqSc1.zTipo = GetType(Decimal)
        'AcqSc2
        Me.AcqSc2.Location = New System.Drawing.Point(502, 6)
        Me.AcqSc2.Name = "AcqSc2"
        Me.AcqSc2.Size = New System.Drawing.Size(220, 23)
        Me.AcqSc2.TabIndex = 59
        Me.AcqSc2.zCaption = "Sconto 2 %"
        Me.AcqSc2.zLunLabel = 130
        Me.AcqSc2.zRsData = "TaInte"
        Me.AcqSc2.zTipo = GetType(Decimal)
        'AcqSc3
        Me.AcqSc3.Location = New System.Drawing.Point(730, 6)
        Me.AcqSc3.Name = "AcqSc3"
        Me.AcqSc3.Size = New System.Drawing.Size(220, 23)
        Me.AcqSc3.TabIndex = 60
        Me.AcqSc3.zCaption = "Sconto 3 %"
        Me.AcqSc3.zLunLabel = 130
        Me.AcqSc3.zRsData = "TaInte"
        Me.AcqSc3.zTipo = GetType(Decimal)
        'AcqPrezzoCalcolatoInPerc
        Me.AcqPrezzoCalcolatoInPerc.Location = New System.Drawing.Point(6, 33)
        Me.AcqPrezzoCalcolatoInPerc.Name = "AcqPrezzoCalcolatoInPerc"
        Me.AcqPrezzoCalcolatoInPerc.Size = New System.Drawing.Size(370, 23)
        Me.AcqPrezzoCalcolatoInPerc.TabIndex = 61
        Me.AcqPrezzoCalcolatoInPerc.zCaption = "Percentuale per calcolo in % su fatture acquisto"
        Me.AcqPrezzoCalcolatoInPerc.zLunLabel = 280
        Me.AcqPrezzoCalcolatoInPerc.zRsData = "TaInte"
        Me.AcqPrezzoCalcolatoInPerc.zTipo = GetType(Decimal)
        'AcqCfpFatture
        Me.AcqCfpFatture.Location = New System.Drawing.Point(384, 33)
        Me.AcqCfpFatture.Name = "AcqCfpFatture"
        Me.AcqCfpFatture.Size = New System.Drawing.Size(200, 24)
        Me.AcqCfpFatture.TabIndex = 62
        Me.AcqCfpFatture.zCaption = "Contropartita"
        Me.AcqCfpFatture.zLunLabel = 130
        Me.AcqCfpFatture.zPriorita = 1
        Me.AcqCfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.AcqCfpFatture.zRsData = "TaInte"
        Me.AcqCfpFatture.zT1Invisible = True
        'AcqContropFatture
        Me.AcqContropFatture.Location = New System.Drawing.Point(6, 61)
        Me.AcqContropFatture.Name = "AcqContropFatture"
        Me.AcqContropFatture.Size = New System.Drawing.Size(600, 23)
        Me.AcqContropFatture.TabIndex = 63
        Me.AcqContropFatture.zCaption = "Contropartita acquisti"
        Me.AcqContropFatture.zLunCod = 80
        Me.AcqContropFatture.zLunLabel = 130
        Me.AcqContropFatture.zNomeCampoDescr = "Descrizione1"
        Me.AcqContropFatture.zNomeCampoIngresso = "cod"
        Me.AcqContropFatture.zOrderBy = "cod"
        Me.AcqContropFatture.zRecordSource = ""
        Me.AcqContropFatture.zRsData = "TaInte"
        Me.AcqContropFatture.zTipo = GetType(String)
        Me.AcqContropFatture.zTrePt = True
        'CfpFornitore
        Me.CfpFornitore.Location = New System.Drawing.Point(614, 61)
        Me.CfpFornitore.Name = "CfpFornitore"
        Me.CfpFornitore.Size = New System.Drawing.Size(200, 24)
        Me.CfpFornitore.TabIndex = 64
        Me.CfpFornitore.zCaption = "Fornitore"
        Me.CfpFornitore.zLunLabel = 130
        Me.CfpFornitore.zPriorita = 1
        Me.CfpFornitore.zRecordSource = "select * from CFP Where Tutti=0 and cod<>'P'"
        Me.CfpFornitore.zRsData = "TaInte"
        Me.CfpFornitore.zT1Invisible = True
        'Fornitore
        Me.Fornitore.Location = New System.Drawing.Point(6, 89)
        Me.Fornitore.Name = "Fornitore"
        Me.Fornitore.Size = New System.Drawing.Size(600, 23)
        Me.Fornitore.TabIndex = 65
        Me.Fornitore.zCaption = "Fornitore principale"
        Me.Fornitore.zLunCod = 80
        Me.Fornitore.zLunLabel = 130
        Me.Fornitore.zNomeCampoDescr = "RagSoc1"
        Me.Fornitore.zNomeCampoIngresso = "cod"
        Me.Fornitore.zOrderBy = "cod"
        Me.Fornitore.zRecordSource = ""
        Me.Fornitore.zRsData = "TaInte"
        Me.Fornitore.zTipo = GetType(String)
        'AcqCodPrCli
        Me.AcqCodPrCli.Location = New System.Drawing.Point(614, 89)
        Me.AcqCodPrCli.Name = "AcqCodPrCli"
        Me.AcqCodPrCli.Size = New System.Drawing.Size(300, 23)
        Me.AcqCodPrCli.TabIndex = 66
        Me.AcqCodPrCli.zCaption = "Cod.prodotto fornitore"
        Me.AcqCodPrCli.zLunLabel = 130
        Me.AcqCodPrCli.zRsData = "TaInte"
        Me.AcqCodPrCli.zTipo = GetType(String)
        'Label10
        Me.Label10.Location = New System.Drawing.Point(6, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(600, 16)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Giacenza e costo inseriti manualmente (non derivati dalla movimentazione)"
        'XGiacenza
        Me.XGiacenza.Location = New System.Drawing.Point(614, 116)
        Me.XGiacenza.Name = "XGiacenza"
        Me.XGiacenza.Size = New System.Drawing.Size(260, 23)
        Me.XGiacenza.TabIndex = 68
        Me.XGiacenza.zCaption = "Giacenza"
        Me.XGiacenza.zLunLabel = 130
        Me.XGiacenza.zRsData = "TaInte"
        Me.XGiacenza.zTipo = GetType(Decimal)
        'XAcqPrezzo
        Me.XAcqPrezzo.Location = New System.Drawing.Point(6, 143)
        Me.XAcqPrezzo.Name = "XAcqPrezzo"
        Me.XAcqPrezzo.Size = New System.Drawing.Size(260, 23)
        Me.XAcqPrezzo.TabIndex = 69
        Me.XAcqPrezzo.zCaption = "Costo"
        Me.XAcqPrezzo.zLunLabel = 130
        Me.XAcqPrezzo.zRsData = "TaInte"
        Me.XAcqPrezzo.zTipo = GetType(Decimal)
        'PLeggeGiacenzaX
        Me.PLeggeGiacenzaX.Location = New System.Drawing.Point(274, 143)
        Me.PLeggeGiacenzaX.Name = "PLeggeGiacenzaX"
        Me.PLeggeGiacenzaX.Size = New System.Drawing.Size(180, 25)
        Me.PLeggeGiacenzaX.TabIndex = 70
        Me.PLeggeGiacenzaX.Text = "visualizza giacenza"
        Me.PLeggeGiacenzaX.UseVisualStyleBackColor = True
        'Frame2
        Me.Frame2.Controls.Add(Me.GrigliaRigheDB)
        Me.Frame2.Controls.Add(Me.pNuovaRigaDB)
        Me.Frame2.Location = New System.Drawing.Point(6, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(640, 212)
        Me.Frame2.TabIndex = 71
        Me.Frame2.zCaption = "Distinta base"
        'GrigliaRigheDB
        Me.GrigliaRigheDB.Location = New System.Drawing.Point(6, 6)
        Me.GrigliaRigheDB.Name = "GrigliaRigheDB"
        Me.GrigliaRigheDB.Size = New System.Drawing.Size(625, 170)
        Me.GrigliaRigheDB.TabIndex = 72
        Me.GrigliaRigheDB.zCaption = "componenti"
        'pNuovaRigaDB
        Me.pNuovaRigaDB.Location = New System.Drawing.Point(6, 180)
        Me.pNuovaRigaDB.Name = "pNuovaRigaDB"
        Me.pNuovaRigaDB.Size = New System.Drawing.Size(120, 25)
        Me.pNuovaRigaDB.TabIndex = 73
        Me.pNuovaRigaDB.Text = "nuova riga"
        Me.pNuovaRigaDB.UseVisualStyleBackColor = True
        'FrameRigaDB
        Me.FrameRigaDB.Controls.Add(Me.PosiDB)
        Me.FrameRigaDB.Controls.Add(Me.CodFiglio)
        Me.FrameRigaDB.Controls.Add(Me.LblUnitaMisura)
        Me.FrameRigaDB.Controls.Add(Me.QuantitaDB)
        Me.FrameRigaDB.Controls.Add(Me.NoteDB)
        Me.FrameRigaDB.Controls.Add(Me.pConfermaRigaDB)
        Me.FrameRigaDB.Controls.Add(Me.pEliminaRigaDB)
        Me.FrameRigaDB.Controls.Add(Me.pChiudiRigaDB)
        Me.FrameRigaDB.Location = New System.Drawing.Point(654, 6)
        Me.FrameRigaDB.Name = "FrameRigaDB"
        Me.FrameRigaDB.Size = New System.Drawing.Size(320, 212)
        Me.FrameRigaDB.TabIndex = 74
        Me.FrameRigaDB.Visible = False
        Me.FrameRigaDB.zCaption = "riga distinta base"
        'PosiDB
        Me.PosiDB.Location = New System.Drawing.Point(6, 6)
        Me.PosiDB.Name = "PosiDB"
        Me.PosiDB.Size = New System.Drawing.Size(200, 23)
        Me.PosiDB.TabIndex = 75
        Me.PosiDB.zCaption = "Posizione"
        Me.PosiDB.zLunLabel = 90
        Me.PosiDB.zNomeCampoField = "Posi"
        Me.PosiDB.zRsData = "TaRigheDB"
        Me.PosiDB.zTipo = GetType(Integer)
        'CodFiglio
        Me.CodFiglio.Location = New System.Drawing.Point(6, 33)
        Me.CodFiglio.Name = "CodFiglio"
        Me.CodFiglio.Size = New System.Drawing.Size(300, 23)
        Me.CodFiglio.TabIndex = 76
        Me.CodFiglio.zCaption = "Figlio"
        Me.CodFiglio.zLunCod = 100
        Me.CodFiglio.zLunLabel = 90
        Me.CodFiglio.zNomeCampoDescr = "Descrizione"
        Me.CodFiglio.zNomeCampoIngresso = "cod"
        Me.CodFiglio.zOrderBy = "cod"
        Me.CodFiglio.zRecordSource = "select * from zCodiciRiga"
        Me.CodFiglio.zRsData = "TaRigheDB"
        Me.CodFiglio.zTipo = GetType(String)
        'LblUnitaMisura
        Me.LblUnitaMisura.Location = New System.Drawing.Point(6, 60)
        Me.LblUnitaMisura.Name = "LblUnitaMisura"
        Me.LblUnitaMisura.Size = New System.Drawing.Size(120, 16)
        Me.LblUnitaMisura.TabIndex = 77
        Me.LblUnitaMisura.Text = ""
        'QuantitaDB
        Me.QuantitaDB.Location = New System.Drawing.Point(6, 80)
        Me.QuantitaDB.Name = "QuantitaDB"
        Me.QuantitaDB.Size = New System.Drawing.Size(220, 23)
        Me.QuantitaDB.TabIndex = 78
        Me.QuantitaDB.zCaption = "Quantità"
        Me.QuantitaDB.zLunLabel = 90
        Me.QuantitaDB.zRsData = "TaRigheDB"
        Me.QuantitaDB.zTipo = GetType(Decimal)
        'NoteDB
        Me.NoteDB.Location = New System.Drawing.Point(6, 107)
        Me.NoteDB.Name = "NoteDB"
        Me.NoteDB.Size = New System.Drawing.Size(300, 58)
        Me.NoteDB.TabIndex = 79
        Me.NoteDB.zCaption = "Note"
        Me.NoteDB.zLunLabel = 90
        Me.NoteDB.zMultiLine = True
        Me.NoteDB.zRsData = "TaRigheDB"
        Me.NoteDB.zTipo = GetType(String)
        'pConfermaRigaDB
        Me.pConfermaRigaDB.Location = New System.Drawing.Point(6, 169)
        Me.pConfermaRigaDB.Name = "pConfermaRigaDB"
        Me.pConfermaRigaDB.Size = New System.Drawing.Size(95, 33)
        Me.pConfermaRigaDB.TabIndex = 80
        Me.pConfermaRigaDB.Text = "Conferma"
        Me.pConfermaRigaDB.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Conferma
        'pEliminaRigaDB
        Me.pEliminaRigaDB.Location = New System.Drawing.Point(109, 169)
        Me.pEliminaRigaDB.Name = "pEliminaRigaDB"
        Me.pEliminaRigaDB.Size = New System.Drawing.Size(95, 33)
        Me.pEliminaRigaDB.TabIndex = 81
        Me.pEliminaRigaDB.Text = "Elimina"
        Me.pEliminaRigaDB.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Elimina
        'pChiudiRigaDB
        Me.pChiudiRigaDB.Location = New System.Drawing.Point(212, 169)
        Me.pChiudiRigaDB.Name = "pChiudiRigaDB"
        Me.pChiudiRigaDB.Size = New System.Drawing.Size(80, 25)
        Me.pChiudiRigaDB.TabIndex = 82
        Me.pChiudiRigaDB.Text = "chiudi"
        Me.pChiudiRigaDB.UseVisualStyleBackColor = True
        'Frame4
        Me.Frame4.Controls.Add(Me.GrigliaImplosioneDB)
        Me.Frame4.Location = New System.Drawing.Point(6, 222)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(640, 190)
        Me.Frame4.TabIndex = 83
        Me.Frame4.zCaption = "Dove è utilizzato (implosione)"
        'GrigliaImplosioneDB
        Me.GrigliaImplosioneDB.Location = New System.Drawing.Point(6, 6)
        Me.GrigliaImplosioneDB.Name = "GrigliaImplosioneDB"
        Me.GrigliaImplosioneDB.Size = New System.Drawing.Size(625, 170)
        Me.GrigliaImplosioneDB.TabIndex = 84
        Me.GrigliaImplosioneDB.zCaption = ""
        'Frame6
        Me.Frame6.Controls.Add(Me.QuantitaDaProdurre)
        Me.Frame6.Controls.Add(Me.pEsplodeDB)
        Me.Frame6.Controls.Add(Me.pSchedaLavorazione)
        Me.Frame6.Controls.Add(Me.TV)
        Me.Frame6.Location = New System.Drawing.Point(654, 222)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(320, 190)
        Me.Frame6.TabIndex = 85
        Me.Frame6.zCaption = "Esplosione"
        'QuantitaDaProdurre
        Me.QuantitaDaProdurre.Location = New System.Drawing.Point(6, 6)
        Me.QuantitaDaProdurre.Name = "QuantitaDaProdurre"
        Me.QuantitaDaProdurre.Size = New System.Drawing.Size(300, 23)
        Me.QuantitaDaProdurre.TabIndex = 86
        Me.QuantitaDaProdurre.zCaption = "Quantità da produrre"
        Me.QuantitaDaProdurre.zLunLabel = 130
        Me.QuantitaDaProdurre.zTipo = GetType(Decimal)
        'pEsplodeDB
        Me.pEsplodeDB.Location = New System.Drawing.Point(6, 33)
        Me.pEsplodeDB.Name = "pEsplodeDB"
        Me.pEsplodeDB.Size = New System.Drawing.Size(100, 25)
        Me.pEsplodeDB.TabIndex = 87
        Me.pEsplodeDB.Text = "esplodi"
        Me.pEsplodeDB.UseVisualStyleBackColor = True
        'pSchedaLavorazione
        Me.pSchedaLavorazione.Location = New System.Drawing.Point(114, 33)
        Me.pSchedaLavorazione.Name = "pSchedaLavorazione"
        Me.pSchedaLavorazione.Size = New System.Drawing.Size(150, 25)
        Me.pSchedaLavorazione.TabIndex = 88
        Me.pSchedaLavorazione.Text = "scheda lavorazione"
        Me.pSchedaLavorazione.UseVisualStyleBackColor = True
        'TV
        Me.TV.Location = New System.Drawing.Point(6, 62)
        Me.TV.Name = "TV"
        Me.TV.Size = New System.Drawing.Size(300, 100)
        Me.TV.TabIndex = 89
        'Frame7
        Me.Frame7.Controls.Add(Me.Label13)
        Me.Frame7.Controls.Add(Me.OptValPrezzoAcqAnagrafica)
        Me.Frame7.Controls.Add(Me.OptValPrezzoUltimoAcq)
        Me.Frame7.Controls.Add(Me.OptValPrezzoMedioAcq)
        Me.Frame7.Controls.Add(Me.CkEsplodoLivelli)
        Me.Frame7.Controls.Add(Me.CheckValorizzo)
        Me.Frame7.Controls.Add(Me.CheckGiacenza)
        Me.Frame7.Controls.Add(Me.Label14)
        Me.Frame7.Controls.Add(Me.DataInizioMovMag)
        Me.Frame7.Controls.Add(Me.AaData)
        Me.Frame7.Controls.Add(Me.QdaProd)
        Me.Frame7.Controls.Add(Me.pValorizzazione2)
        Me.Frame7.Location = New System.Drawing.Point(6, 416)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(960, 94)
        Me.Frame7.TabIndex = 90
        Me.Frame7.zCaption = "Valorizzazione"
        'Label13
        Me.Label13.Location = New System.Drawing.Point(6, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 91
        Me.Label13.Text = "Valorizzo con:"
        'OptValPrezzoAcqAnagrafica
        Me.OptValPrezzoAcqAnagrafica.Location = New System.Drawing.Point(114, 6)
        Me.OptValPrezzoAcqAnagrafica.Name = "OptValPrezzoAcqAnagrafica"
        Me.OptValPrezzoAcqAnagrafica.Size = New System.Drawing.Size(220, 20)
        Me.OptValPrezzoAcqAnagrafica.TabIndex = 92
        Me.OptValPrezzoAcqAnagrafica.Text = "prezzo acquisto in anagrafica"
        Me.OptValPrezzoAcqAnagrafica.UseVisualStyleBackColor = True
        Me.OptValPrezzoAcqAnagrafica.Checked = True
        'OptValPrezzoUltimoAcq
        Me.OptValPrezzoUltimoAcq.Location = New System.Drawing.Point(342, 6)
        Me.OptValPrezzoUltimoAcq.Name = "OptValPrezzoUltimoAcq"
        Me.OptValPrezzoUltimoAcq.Size = New System.Drawing.Size(200, 20)
        Me.OptValPrezzoUltimoAcq.TabIndex = 93
        Me.OptValPrezzoUltimoAcq.Text = "ultimo prezzo di acquisto"
        Me.OptValPrezzoUltimoAcq.UseVisualStyleBackColor = True
        'OptValPrezzoMedioAcq
        Me.OptValPrezzoMedioAcq.Location = New System.Drawing.Point(550, 6)
        Me.OptValPrezzoMedioAcq.Name = "OptValPrezzoMedioAcq"
        Me.OptValPrezzoMedioAcq.Size = New System.Drawing.Size(200, 20)
        Me.OptValPrezzoMedioAcq.TabIndex = 94
        Me.OptValPrezzoMedioAcq.Text = "prezzo medio di acquisto"
        Me.OptValPrezzoMedioAcq.UseVisualStyleBackColor = True
        'CkEsplodoLivelli
        Me.CkEsplodoLivelli.Location = New System.Drawing.Point(758, 6)
        Me.CkEsplodoLivelli.Name = "CkEsplodoLivelli"
        Me.CkEsplodoLivelli.Size = New System.Drawing.Size(180, 20)
        Me.CkEsplodoLivelli.TabIndex = 95
        Me.CkEsplodoLivelli.Text = "esplodo tutti i livelli"
        Me.CkEsplodoLivelli.UseVisualStyleBackColor = True
        'CheckValorizzo
        Me.CheckValorizzo.Location = New System.Drawing.Point(6, 30)
        Me.CheckValorizzo.Name = "CheckValorizzo"
        Me.CheckValorizzo.Size = New System.Drawing.Size(100, 20)
        Me.CheckValorizzo.TabIndex = 96
        Me.CheckValorizzo.Text = "valorizzo"
        Me.CheckValorizzo.UseVisualStyleBackColor = True
        Me.CheckValorizzo.Checked = True
        'CheckGiacenza
        Me.CheckGiacenza.Location = New System.Drawing.Point(114, 30)
        Me.CheckGiacenza.Name = "CheckGiacenza"
        Me.CheckGiacenza.Size = New System.Drawing.Size(100, 20)
        Me.CheckGiacenza.TabIndex = 97
        Me.CheckGiacenza.Text = "giacenze"
        Me.CheckGiacenza.UseVisualStyleBackColor = True
        'Label14
        Me.Label14.Location = New System.Drawing.Point(222, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 16)
        Me.Label14.TabIndex = 98
        Me.Label14.Text = "Periodo movimentazione"
        'DataInizioMovMag
        Me.DataInizioMovMag.Location = New System.Drawing.Point(390, 30)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(150, 23)
        Me.DataInizioMovMag.TabIndex = 99
        Me.DataInizioMovMag.zCaption = "Dal"
        Me.DataInizioMovMag.zLunLabel = 40
        Me.DataInizioMovMag.zTipo = GetType(Date)
        'AaData
        Me.AaData.Location = New System.Drawing.Point(548, 30)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(150, 23)
        Me.AaData.TabIndex = 100
        Me.AaData.zCaption = "Al"
        Me.AaData.zLunLabel = 40
        Me.AaData.zTipo = GetType(Date)
        'QdaProd
        Me.QdaProd.Location = New System.Drawing.Point(706, 30)
        Me.QdaProd.Name = "QdaProd"
        Me.QdaProd.Size = New System.Drawing.Size(180, 23)
        Me.QdaProd.TabIndex = 101
        Me.QdaProd.zCaption = "Quantità"
        Me.QdaProd.zLunLabel = 70
        Me.QdaProd.zTipo = GetType(Decimal)
        'pValorizzazione2
        Me.pValorizzazione2.Location = New System.Drawing.Point(6, 57)
        Me.pValorizzazione2.Name = "pValorizzazione2"
        Me.pValorizzazione2.Size = New System.Drawing.Size(140, 25)
        Me.pValorizzazione2.TabIndex = 102
        Me.pValorizzazione2.Text = "valorizzazione"
        Me.pValorizzazione2.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.Location = New System.Drawing.Point(6, 638)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 13)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = ""
        'Button1
        Me.Button1.Location = New System.Drawing.Point(24, 638)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(10, 10)
        Me.Button1.TabIndex = 104
        Me.Button1.Visible = False
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        'FrameList
        Me.FrameList.Controls.Add(Me.OptListiniVendita)
        Me.FrameList.Controls.Add(Me.OptListiniAcquisto)
        Me.FrameList.Controls.Add(Me.pNuovaiRigaList)
        Me.FrameList.Controls.Add(Me.GrigliaListini_r)
        Me.FrameList.Location = New System.Drawing.Point(6, 6)
        Me.FrameList.Name = "FrameList"
        Me.FrameList.Size = New System.Drawing.Size(640, 290)
        Me.FrameList.TabIndex = 105
        Me.FrameList.zCaption = "Listini VENDITA"
        'OptListiniVendita
        Me.OptListiniVendita.Location = New System.Drawing.Point(6, 6)
        Me.OptListiniVendita.Name = "OptListiniVendita"
        Me.OptListiniVendita.Size = New System.Drawing.Size(150, 20)
        Me.OptListiniVendita.TabIndex = 106
        Me.OptListiniVendita.Text = "listini vendita"
        Me.OptListiniVendita.UseVisualStyleBackColor = True
        'OptListiniAcquisto
        Me.OptListiniAcquisto.Location = New System.Drawing.Point(164, 6)
        Me.OptListiniAcquisto.Name = "OptListiniAcquisto"
        Me.OptListiniAcquisto.Size = New System.Drawing.Size(150, 20)
        Me.OptListiniAcquisto.TabIndex = 107
        Me.OptListiniAcquisto.Text = "listini acquisto"
        Me.OptListiniAcquisto.UseVisualStyleBackColor = True
        'pNuovaiRigaList
        Me.pNuovaiRigaList.Location = New System.Drawing.Point(322, 6)
        Me.pNuovaiRigaList.Name = "pNuovaiRigaList"
        Me.pNuovaiRigaList.Size = New System.Drawing.Size(120, 25)
        Me.pNuovaiRigaList.TabIndex = 108
        Me.pNuovaiRigaList.Text = "nuovo listino"
        Me.pNuovaiRigaList.UseVisualStyleBackColor = True
        'GrigliaListini_r
        Me.GrigliaListini_r.Location = New System.Drawing.Point(6, 35)
        Me.GrigliaListini_r.Name = "GrigliaListini_r"
        Me.GrigliaListini_r.Size = New System.Drawing.Size(625, 225)
        Me.GrigliaListini_r.TabIndex = 109
        Me.GrigliaListini_r.zCaption = ""
        'GrigliaSoggettiConListino
        Me.GrigliaSoggettiConListino.Location = New System.Drawing.Point(654, 6)
        Me.GrigliaSoggettiConListino.Name = "GrigliaSoggettiConListino"
        Me.GrigliaSoggettiConListino.Size = New System.Drawing.Size(320, 290)
        Me.GrigliaSoggettiConListino.TabIndex = 110
        Me.GrigliaSoggettiConListino.zCaption = ""
        'FrameRigaList
        Me.FrameRigaList.Controls.Add(Me.Label11)
        Me.FrameRigaList.Controls.Add(Me.CodList)
        Me.FrameRigaList.Controls.Add(Me.PosiList)
        Me.FrameRigaList.Controls.Add(Me.DescrizioneList)
        Me.FrameRigaList.Controls.Add(Me.Label4)
        Me.FrameRigaList.Controls.Add(Me.PrezzoList)
        Me.FrameRigaList.Controls.Add(Me.Sc1List)
        Me.FrameRigaList.Controls.Add(Me.Sc2List)
        Me.FrameRigaList.Controls.Add(Me.Sc3List)
        Me.FrameRigaList.Controls.Add(Me.Label3)
        Me.FrameRigaList.Controls.Add(Me.ProvvList)
        Me.FrameRigaList.Controls.Add(Me.Label5)
        Me.FrameRigaList.Controls.Add(Me.PrPrecList)
        Me.FrameRigaList.Controls.Add(Me.Label6)
        Me.FrameRigaList.Controls.Add(Me.CodPrCliList)
        Me.FrameRigaList.Controls.Add(Me.IvaInclusaList)
        Me.FrameRigaList.Controls.Add(Me.DtAggLIst)
        Me.FrameRigaList.Controls.Add(Me.PrPerQList)
        Me.FrameRigaList.Controls.Add(Me.PanelPrPerQ)
        Me.FrameRigaList.Controls.Add(Me.Label16)
        Me.FrameRigaList.Controls.Add(Me.pConfermaRigaList)
        Me.FrameRigaList.Controls.Add(Me.pEliminaRigaList)
        Me.FrameRigaList.Controls.Add(Me.pChiudiRigaList)
        Me.FrameRigaList.Location = New System.Drawing.Point(6, 300)
        Me.FrameRigaList.Name = "FrameRigaList"
        Me.FrameRigaList.Size = New System.Drawing.Size(965, 215)
        Me.FrameRigaList.TabIndex = 111
        Me.FrameRigaList.Visible = False
        Me.FrameRigaList.zCaption = "aggiungi listino"
        'Label11
        Me.Label11.Location = New System.Drawing.Point(6, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 16)
        Me.Label11.TabIndex = 112
        Me.Label11.Text = "Listino"
        'CodList
        Me.CodList.Location = New System.Drawing.Point(74, 6)
        Me.CodList.Name = "CodList"
        Me.CodList.Size = New System.Drawing.Size(400, 23)
        Me.CodList.TabIndex = 113
        Me.CodList.zCaption = "Listino"
        Me.CodList.zLunCod = 80
        Me.CodList.zLunLabel = 60
        Me.CodList.zNomeCampoDescr = "Descrizione"
        Me.CodList.zNomeCampoIngresso = "Cod"
        Me.CodList.zOrderBy = "Cod"
        Me.CodList.zRecordSource = "Select * from zListini"
        Me.CodList.zTipo = GetType(String)
        'PosiList
        Me.PosiList.Location = New System.Drawing.Point(482, 6)
        Me.PosiList.Name = "PosiList"
        Me.PosiList.Size = New System.Drawing.Size(160, 23)
        Me.PosiList.TabIndex = 114
        Me.PosiList.zCaption = "Posizione"
        Me.PosiList.zLunLabel = 70
        Me.PosiList.zTipo = GetType(Integer)
        'DescrizioneList
        Me.DescrizioneList.Location = New System.Drawing.Point(6, 33)
        Me.DescrizioneList.Name = "DescrizioneList"
        Me.DescrizioneList.Size = New System.Drawing.Size(330, 23)
        Me.DescrizioneList.TabIndex = 115
        Me.DescrizioneList.zCaption = "Descrizione"
        Me.DescrizioneList.zLunLabel = 80
        Me.DescrizioneList.zTipo = GetType(String)
        'Label4
        Me.Label4.Location = New System.Drawing.Point(344, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Prezzo"
        'PrezzoList
        Me.PrezzoList.Location = New System.Drawing.Point(402, 33)
        Me.PrezzoList.Name = "PrezzoList"
        Me.PrezzoList.Size = New System.Drawing.Size(180, 23)
        Me.PrezzoList.TabIndex = 117
        Me.PrezzoList.zCaption = "Prezzo"
        Me.PrezzoList.zLunLabel = 60
        Me.PrezzoList.zTipo = GetType(Decimal)
        'Sc1List
        Me.Sc1List.Location = New System.Drawing.Point(590, 33)
        Me.Sc1List.Name = "Sc1List"
        Me.Sc1List.Size = New System.Drawing.Size(110, 23)
        Me.Sc1List.TabIndex = 118
        Me.Sc1List.zCaption = "Sc.1"
        Me.Sc1List.zLunLabel = 40
        Me.Sc1List.zTipo = GetType(Decimal)
        'Sc2List
        Me.Sc2List.Location = New System.Drawing.Point(708, 33)
        Me.Sc2List.Name = "Sc2List"
        Me.Sc2List.Size = New System.Drawing.Size(110, 23)
        Me.Sc2List.TabIndex = 119
        Me.Sc2List.zCaption = "Sc.2"
        Me.Sc2List.zLunLabel = 40
        Me.Sc2List.zTipo = GetType(Decimal)
        'Sc3List
        Me.Sc3List.Location = New System.Drawing.Point(826, 33)
        Me.Sc3List.Name = "Sc3List"
        Me.Sc3List.Size = New System.Drawing.Size(110, 23)
        Me.Sc3List.TabIndex = 120
        Me.Sc3List.zCaption = "Sc.3"
        Me.Sc3List.zLunLabel = 40
        Me.Sc3List.zTipo = GetType(Decimal)
        'Label3
        Me.Label3.Location = New System.Drawing.Point(6, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Provv.%"
        'ProvvList
        Me.ProvvList.Location = New System.Drawing.Point(69, 60)
        Me.ProvvList.Name = "ProvvList"
        Me.ProvvList.Size = New System.Drawing.Size(70, 23)
        Me.ProvvList.TabIndex = 122
        Me.ProvvList.zCaption = ""
        Me.ProvvList.zLunLabel = 0
        Me.ProvvList.zTipo = GetType(Decimal)
        'Label5
        Me.Label5.Location = New System.Drawing.Point(147, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "Prezzo prec."
        'PrPrecList
        Me.PrPrecList.Location = New System.Drawing.Point(235, 60)
        Me.PrPrecList.Name = "PrPrecList"
        Me.PrPrecList.Size = New System.Drawing.Size(100, 23)
        Me.PrPrecList.TabIndex = 124
        Me.PrPrecList.zCaption = ""
        Me.PrPrecList.zLunLabel = 0
        Me.PrPrecList.zTipo = GetType(Decimal)
        'Label6
        Me.Label6.Location = New System.Drawing.Point(343, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Rif.cliente"
        'CodPrCliList
        Me.CodPrCliList.Location = New System.Drawing.Point(431, 60)
        Me.CodPrCliList.Name = "CodPrCliList"
        Me.CodPrCliList.Size = New System.Drawing.Size(150, 23)
        Me.CodPrCliList.TabIndex = 126
        Me.CodPrCliList.zCaption = ""
        Me.CodPrCliList.zLunLabel = 0
        Me.CodPrCliList.zTipo = GetType(String)
        'IvaInclusaList
        Me.IvaInclusaList.Location = New System.Drawing.Point(589, 60)
        Me.IvaInclusaList.Name = "IvaInclusaList"
        Me.IvaInclusaList.Size = New System.Drawing.Size(110, 23)
        Me.IvaInclusaList.TabIndex = 127
        Me.IvaInclusaList.zCaption = "Iva inclusa"
        Me.IvaInclusaList.zLunLabel = 80
        Me.IvaInclusaList.zTipo = GetType(Boolean)
        'DtAggLIst
        Me.DtAggLIst.Location = New System.Drawing.Point(707, 60)
        Me.DtAggLIst.Name = "DtAggLIst"
        Me.DtAggLIst.Size = New System.Drawing.Size(200, 23)
        Me.DtAggLIst.TabIndex = 128
        Me.DtAggLIst.zCaption = "Aggiornato il"
        Me.DtAggLIst.zLunLabel = 90
        Me.DtAggLIst.zTipo = GetType(Date)
        'PrPerQList
        Me.PrPerQList.Location = New System.Drawing.Point(6, 87)
        Me.PrPerQList.Name = "PrPerQList"
        Me.PrPerQList.Size = New System.Drawing.Size(160, 23)
        Me.PrPerQList.TabIndex = 129
        Me.PrPerQList.zCaption = "Prezzi per quantità"
        Me.PrPerQList.zLunLabel = 130
        Me.PrPerQList.zTipo = GetType(Boolean)
        'PanelPrPerQ
        Me.PanelPrPerQ.Controls.Add(Me.Label8)
        Me.PanelPrPerQ.Controls.Add(Me.Q01List)
        Me.PanelPrPerQ.Controls.Add(Me.Q02List)
        Me.PanelPrPerQ.Controls.Add(Me.Q03List)
        Me.PanelPrPerQ.Controls.Add(Me.Q04List)
        Me.PanelPrPerQ.Controls.Add(Me.Q05List)
        Me.PanelPrPerQ.Controls.Add(Me.Label2)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ01List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ02List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ03List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ04List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ05List)
        Me.PanelPrPerQ.Controls.Add(Me.Label12)
        Me.PanelPrPerQ.Controls.Add(Me.Q06List)
        Me.PanelPrPerQ.Controls.Add(Me.Q07List)
        Me.PanelPrPerQ.Controls.Add(Me.Q08List)
        Me.PanelPrPerQ.Controls.Add(Me.Q09List)
        Me.PanelPrPerQ.Controls.Add(Me.Q10List)
        Me.PanelPrPerQ.Controls.Add(Me.Label15)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ06List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ07List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ08List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ09List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ10List)
        Me.PanelPrPerQ.Location = New System.Drawing.Point(174, 87)
        Me.PanelPrPerQ.Name = "PanelPrPerQ"
        Me.PanelPrPerQ.Size = New System.Drawing.Size(700, 80)
        Me.PanelPrPerQ.TabIndex = 130
        Me.PanelPrPerQ.Visible = False
        'Label8
        Me.Label8.Location = New System.Drawing.Point(6, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "Quantità da"
        'Q01List
        Me.Q01List.Location = New System.Drawing.Point(94, 6)
        Me.Q01List.Name = "Q01List"
        Me.Q01List.Size = New System.Drawing.Size(115, 23)
        Me.Q01List.TabIndex = 132
        Me.Q01List.zCaption = ""
        Me.Q01List.zLunLabel = 0
        Me.Q01List.zTipo = GetType(Decimal)
        'Q02List
        Me.Q02List.Location = New System.Drawing.Point(217, 6)
        Me.Q02List.Name = "Q02List"
        Me.Q02List.Size = New System.Drawing.Size(115, 23)
        Me.Q02List.TabIndex = 133
        Me.Q02List.zCaption = ""
        Me.Q02List.zLunLabel = 0
        Me.Q02List.zTipo = GetType(Decimal)
        'Q03List
        Me.Q03List.Location = New System.Drawing.Point(340, 6)
        Me.Q03List.Name = "Q03List"
        Me.Q03List.Size = New System.Drawing.Size(115, 23)
        Me.Q03List.TabIndex = 134
        Me.Q03List.zCaption = ""
        Me.Q03List.zLunLabel = 0
        Me.Q03List.zTipo = GetType(Decimal)
        'Q04List
        Me.Q04List.Location = New System.Drawing.Point(463, 6)
        Me.Q04List.Name = "Q04List"
        Me.Q04List.Size = New System.Drawing.Size(115, 23)
        Me.Q04List.TabIndex = 135
        Me.Q04List.zCaption = ""
        Me.Q04List.zLunLabel = 0
        Me.Q04List.zTipo = GetType(Decimal)
        'Q05List
        Me.Q05List.Location = New System.Drawing.Point(6, 33)
        Me.Q05List.Name = "Q05List"
        Me.Q05List.Size = New System.Drawing.Size(115, 23)
        Me.Q05List.TabIndex = 136
        Me.Q05List.zCaption = ""
        Me.Q05List.zLunLabel = 0
        Me.Q05List.zTipo = GetType(Decimal)
        'Label2
        Me.Label2.Location = New System.Drawing.Point(129, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Prezzo"
        'PrezzoQ01List
        Me.PrezzoQ01List.Location = New System.Drawing.Point(217, 33)
        Me.PrezzoQ01List.Name = "PrezzoQ01List"
        Me.PrezzoQ01List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ01List.TabIndex = 138
        Me.PrezzoQ01List.zCaption = ""
        Me.PrezzoQ01List.zLunLabel = 0
        Me.PrezzoQ01List.zTipo = GetType(Decimal)
        'PrezzoQ02List
        Me.PrezzoQ02List.Location = New System.Drawing.Point(340, 33)
        Me.PrezzoQ02List.Name = "PrezzoQ02List"
        Me.PrezzoQ02List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ02List.TabIndex = 139
        Me.PrezzoQ02List.zCaption = ""
        Me.PrezzoQ02List.zLunLabel = 0
        Me.PrezzoQ02List.zTipo = GetType(Decimal)
        'PrezzoQ03List
        Me.PrezzoQ03List.Location = New System.Drawing.Point(463, 33)
        Me.PrezzoQ03List.Name = "PrezzoQ03List"
        Me.PrezzoQ03List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ03List.TabIndex = 140
        Me.PrezzoQ03List.zCaption = ""
        Me.PrezzoQ03List.zLunLabel = 0
        Me.PrezzoQ03List.zTipo = GetType(Decimal)
        'PrezzoQ04List
        Me.PrezzoQ04List.Location = New System.Drawing.Point(6, 60)
        Me.PrezzoQ04List.Name = "PrezzoQ04List"
        Me.PrezzoQ04List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ04List.TabIndex = 141
        Me.PrezzoQ04List.zCaption = ""
        Me.PrezzoQ04List.zLunLabel = 0
        Me.PrezzoQ04List.zTipo = GetType(Decimal)
        'PrezzoQ05List
        Me.PrezzoQ05List.Location = New System.Drawing.Point(129, 60)
        Me.PrezzoQ05List.Name = "PrezzoQ05List"
        Me.PrezzoQ05List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ05List.TabIndex = 142
        Me.PrezzoQ05List.zCaption = ""
        Me.PrezzoQ05List.zLunLabel = 0
        Me.PrezzoQ05List.zTipo = GetType(Decimal)
        'Label12
        Me.Label12.Location = New System.Drawing.Point(252, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 143
        Me.Label12.Text = "Quantità da"
        'Q06List
        Me.Q06List.Location = New System.Drawing.Point(340, 60)
        Me.Q06List.Name = "Q06List"
        Me.Q06List.Size = New System.Drawing.Size(115, 23)
        Me.Q06List.TabIndex = 144
        Me.Q06List.zCaption = ""
        Me.Q06List.zLunLabel = 0
        Me.Q06List.zTipo = GetType(Decimal)
        'Q07List
        Me.Q07List.Location = New System.Drawing.Point(463, 60)
        Me.Q07List.Name = "Q07List"
        Me.Q07List.Size = New System.Drawing.Size(115, 23)
        Me.Q07List.TabIndex = 145
        Me.Q07List.zCaption = ""
        Me.Q07List.zLunLabel = 0
        Me.Q07List.zTipo = GetType(Decimal)
        'Q08List
        Me.Q08List.Location = New System.Drawing.Point(6, 87)
        Me.Q08List.Name = "Q08List"
        Me.Q08List.Size = New System.Drawing.Size(115, 23)
        Me.Q08List.TabIndex = 146
        Me.Q08List.zCaption = ""
        Me.Q08List.zLunLabel = 0
        Me.Q08List.zTipo = GetType(Decimal)
        'Q09List
        Me.Q09List.Location = New System.Drawing.Point(129, 87)
        Me.Q09List.Name = "Q09List"
        Me.Q09List.Size = New System.Drawing.Size(115, 23)
        Me.Q09List.TabIndex = 147
        Me.Q09List.zCaption = ""
        Me.Q09List.zLunLabel = 0
        Me.Q09List.zTipo = GetType(Decimal)
        'Q10List
        Me.Q10List.Location = New System.Drawing.Point(252, 87)
        Me.Q10List.Name = "Q10List"
        Me.Q10List.Size = New System.Drawing.Size(115, 23)
        Me.Q10List.TabIndex = 148
        Me.Q10List.zCaption = ""
        Me.Q10List.zLunLabel = 0
        Me.Q10List.zTipo = GetType(Decimal)
        'Label15
        Me.Label15.Location = New System.Drawing.Point(375, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 149
        Me.Label15.Text = "Prezzo"
        'PrezzoQ06List
        Me.PrezzoQ06List.Location = New System.Drawing.Point(463, 87)
        Me.PrezzoQ06List.Name = "PrezzoQ06List"
        Me.PrezzoQ06List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ06List.TabIndex = 150
        Me.PrezzoQ06List.zCaption = ""
        Me.PrezzoQ06List.zLunLabel = 0
        Me.PrezzoQ06List.zTipo = GetType(Decimal)
        'PrezzoQ07List
        Me.PrezzoQ07List.Location = New System.Drawing.Point(6, 114)
        Me.PrezzoQ07List.Name = "PrezzoQ07List"
        Me.PrezzoQ07List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ07List.TabIndex = 151
        Me.PrezzoQ07List.zCaption = ""
        Me.PrezzoQ07List.zLunLabel = 0
        Me.PrezzoQ07List.zTipo = GetType(Decimal)
        'PrezzoQ08List
        Me.PrezzoQ08List.Location = New System.Drawing.Point(129, 114)
        Me.PrezzoQ08List.Name = "PrezzoQ08List"
        Me.PrezzoQ08List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ08List.TabIndex = 152
        Me.PrezzoQ08List.zCaption = ""
        Me.PrezzoQ08List.zLunLabel = 0
        Me.PrezzoQ08List.zTipo = GetType(Decimal)
        'PrezzoQ09List
        Me.PrezzoQ09List.Location = New System.Drawing.Point(252, 114)
        Me.PrezzoQ09List.Name = "PrezzoQ09List"
        Me.PrezzoQ09List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ09List.TabIndex = 153
        Me.PrezzoQ09List.zCaption = ""
        Me.PrezzoQ09List.zLunLabel = 0
        Me.PrezzoQ09List.zTipo = GetType(Decimal)
        'PrezzoQ10List
        Me.PrezzoQ10List.Location = New System.Drawing.Point(375, 114)
        Me.PrezzoQ10List.Name = "PrezzoQ10List"
        Me.PrezzoQ10List.Size = New System.Drawing.Size(115, 23)
        Me.PrezzoQ10List.TabIndex = 154
        Me.PrezzoQ10List.zCaption = ""
        Me.PrezzoQ10List.zLunLabel = 0
        Me.PrezzoQ10List.zTipo = GetType(Decimal)
        'Label16
        Me.Label16.Location = New System.Drawing.Point(882, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(10, 16)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = ""
        'pConfermaRigaList
        Me.pConfermaRigaList.Location = New System.Drawing.Point(6, 171)
        Me.pConfermaRigaList.Name = "pConfermaRigaList"
        Me.pConfermaRigaList.Size = New System.Drawing.Size(95, 33)
        Me.pConfermaRigaList.TabIndex = 156
        Me.pConfermaRigaList.Text = "Conferma"
        Me.pConfermaRigaList.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Conferma
        'pEliminaRigaList
        Me.pEliminaRigaList.Location = New System.Drawing.Point(109, 171)
        Me.pEliminaRigaList.Name = "pEliminaRigaList"
        Me.pEliminaRigaList.Size = New System.Drawing.Size(95, 33)
        Me.pEliminaRigaList.TabIndex = 157
        Me.pEliminaRigaList.Text = "Elimina"
        Me.pEliminaRigaList.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Elimina
        'pChiudiRigaList
        Me.pChiudiRigaList.Location = New System.Drawing.Point(212, 171)
        Me.pChiudiRigaList.Name = "pChiudiRigaList"
        Me.pChiudiRigaList.Size = New System.Drawing.Size(80, 25)
        Me.pChiudiRigaList.TabIndex = 158
        Me.pChiudiRigaList.Text = "chiudi"
        Me.pChiudiRigaList.UseVisualStyleBackColor = True
        'GestLotti
        Me.GestLotti.Location = New System.Drawing.Point(6, 6)
        Me.GestLotti.Name = "GestLotti"
        Me.GestLotti.Size = New System.Drawing.Size(280, 23)
        Me.GestLotti.TabIndex = 159
        Me.GestLotti.zCaption = "Movimentazione magazzino a lotti"
        Me.GestLotti.zLunLabel = 250
        Me.GestLotti.zRsData = "TaInte"
        Me.GestLotti.zTipo = GetType(Boolean)
        'GestSN
        Me.GestSN.Location = New System.Drawing.Point(294, 6)
        Me.GestSN.Name = "GestSN"
        Me.GestSN.Size = New System.Drawing.Size(280, 23)
        Me.GestSN.TabIndex = 160
        Me.GestSN.zCaption = "Gestione serial number"
        Me.GestSN.zLunLabel = 250
        Me.GestSN.zRsData = "TaInte"
        Me.GestSN.zTipo = GetType(Boolean)
        'NoMovMag
        Me.NoMovMag.Location = New System.Drawing.Point(582, 6)
        Me.NoMovMag.Name = "NoMovMag"
        Me.NoMovMag.Size = New System.Drawing.Size(360, 23)
        Me.NoMovMag.TabIndex = 161
        Me.NoMovMag.zCaption = "Da non considerare nella movimentazione magazzino"
        Me.NoMovMag.zLunLabel = 330
        Me.NoMovMag.zRsData = "TaInte"
        Me.NoMovMag.zTipo = GetType(Boolean)
        'ScrittaLotto
        Me.ScrittaLotto.Location = New System.Drawing.Point(6, 33)
        Me.ScrittaLotto.Name = "ScrittaLotto"
        Me.ScrittaLotto.Size = New System.Drawing.Size(470, 23)
        Me.ScrittaLotto.TabIndex = 162
        Me.ScrittaLotto.zCaption = "Scritta lotto"
        Me.ScrittaLotto.zLunLabel = 130
        Me.ScrittaLotto.zRsData = "TaInte"
        Me.ScrittaLotto.zTipo = GetType(String)
        'PosMag
        Me.PosMag.Location = New System.Drawing.Point(484, 33)
        Me.PosMag.Name = "PosMag"
        Me.PosMag.Size = New System.Drawing.Size(470, 23)
        Me.PosMag.TabIndex = 163
        Me.PosMag.zCaption = "Posizione magazzino"
        Me.PosMag.zLunLabel = 130
        Me.PosMag.zRsData = "TaInte"
        Me.PosMag.zTipo = GetType(String)
        'Contenitore
        Me.Contenitore.Location = New System.Drawing.Point(6, 60)
        Me.Contenitore.Name = "Contenitore"
        Me.Contenitore.Size = New System.Drawing.Size(280, 23)
        Me.Contenitore.TabIndex = 164
        Me.Contenitore.zCaption = "Contenitore"
        Me.Contenitore.zLunLabel = 250
        Me.Contenitore.zRsData = "TaInte"
        Me.Contenitore.zTipo = GetType(Boolean)
        'EscludoDaFatt
        Me.EscludoDaFatt.Location = New System.Drawing.Point(294, 60)
        Me.EscludoDaFatt.Name = "EscludoDaFatt"
        Me.EscludoDaFatt.Size = New System.Drawing.Size(280, 23)
        Me.EscludoDaFatt.TabIndex = 165
        Me.EscludoDaFatt.zCaption = "Escludo da fatturazione"
        Me.EscludoDaFatt.zLunLabel = 250
        Me.EscludoDaFatt.zRsData = "TaInte"
        Me.EscludoDaFatt.zTipo = GetType(Boolean)
        'NoAggListino
        Me.NoAggListino.Location = New System.Drawing.Point(582, 60)
        Me.NoAggListino.Name = "NoAggListino"
        Me.NoAggListino.Size = New System.Drawing.Size(280, 23)
        Me.NoAggListino.TabIndex = 166
        Me.NoAggListino.zCaption = "Non aggiorna listino da documenti"
        Me.NoAggListino.zLunLabel = 250
        Me.NoAggListino.zRsData = "TaInte"
        Me.NoAggListino.zTipo = GetType(Boolean)
        'Panel1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Umx)
        Me.Panel1.Controls.Add(Me.ConvUmx)
        Me.Panel1.Controls.Add(Me.PesoUmx)
        Me.Panel1.Location = New System.Drawing.Point(6, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(960, 30)
        Me.Panel1.TabIndex = 167
        'Label1
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 168
        Me.Label1.Text = "Seconda unità di misura"
        'Umx
        Me.Umx.Location = New System.Drawing.Point(174, 6)
        Me.Umx.Name = "Umx"
        Me.Umx.Size = New System.Drawing.Size(150, 23)
        Me.Umx.TabIndex = 169
        Me.Umx.zCaption = "UMx"
        Me.Umx.zLunLabel = 50
        Me.Umx.zRsData = "TaInte"
        Me.Umx.zTipo = GetType(String)
        'ConvUmx
        Me.ConvUmx.Location = New System.Drawing.Point(332, 6)
        Me.ConvUmx.Name = "ConvUmx"
        Me.ConvUmx.Size = New System.Drawing.Size(280, 23)
        Me.ConvUmx.TabIndex = 170
        Me.ConvUmx.zCaption = "Fattore conversione"
        Me.ConvUmx.zLunLabel = 130
        Me.ConvUmx.zRsData = "TaInte"
        Me.ConvUmx.zTipo = GetType(Decimal)
        'PesoUmx
        Me.PesoUmx.Location = New System.Drawing.Point(620, 6)
        Me.PesoUmx.Name = "PesoUmx"
        Me.PesoUmx.Size = New System.Drawing.Size(280, 23)
        Me.PesoUmx.TabIndex = 171
        Me.PesoUmx.zCaption = "Peso UMx"
        Me.PesoUmx.zLunLabel = 130
        Me.PesoUmx.zRsData = "TaInte"
        Me.PesoUmx.zTipo = GetType(Decimal)
        'CauTrasp
        Me.CauTrasp.Location = New System.Drawing.Point(6, 121)
        Me.CauTrasp.Name = "CauTrasp"
        Me.CauTrasp.Size = New System.Drawing.Size(600, 23)
        Me.CauTrasp.TabIndex = 172
        Me.CauTrasp.zCaption = "Causale trasporto"
        Me.CauTrasp.zLunCod = 50
        Me.CauTrasp.zLunLabel = 130
        Me.CauTrasp.zNomeCampoDescr = "Descrizione"
        Me.CauTrasp.zNomeCampoIngresso = "Cod"
        Me.CauTrasp.zOrderBy = "Cod"
        Me.CauTrasp.zRecordSource = "Select * from zwcautrasp"
        Me.CauTrasp.zRsData = "TaInte"
        Me.CauTrasp.zTipo = GetType(String)
        Me.CauTrasp.zTrePt = True
        'TipoSpesaSanitaria
        Me.TipoSpesaSanitaria.Location = New System.Drawing.Point(6, 148)
        Me.TipoSpesaSanitaria.Name = "TipoSpesaSanitaria"
        Me.TipoSpesaSanitaria.Size = New System.Drawing.Size(600, 23)
        Me.TipoSpesaSanitaria.TabIndex = 173
        Me.TipoSpesaSanitaria.zCaption = "Tipo spesa sanitaria"
        Me.TipoSpesaSanitaria.zLunCod = 80
        Me.TipoSpesaSanitaria.zLunLabel = 130
        Me.TipoSpesaSanitaria.zNomeCampoDescr = "Descrizione"
        Me.TipoSpesaSanitaria.zNomeCampoIngresso = "Cod"
        Me.TipoSpesaSanitaria.zOrderBy = "Cod"
        Me.TipoSpesaSanitaria.zRecordSource = "Select * from TipiSpesaSanitaria"
        Me.TipoSpesaSanitaria.zRsData = "TaInte"
        Me.TipoSpesaSanitaria.zTipo = GetType(String)
        'CodTipo
        Me.CodTipo.Location = New System.Drawing.Point(6, 175)
        Me.CodTipo.Name = "CodTipo"
        Me.CodTipo.Size = New System.Drawing.Size(470, 23)
        Me.CodTipo.TabIndex = 174
        Me.CodTipo.zCaption = "Codice tipo (fatt.elettronica)"
        Me.CodTipo.zLunLabel = 130
        Me.CodTipo.zRsData = "TaInte"
        Me.CodTipo.zTipo = GetType(String)
        'CodValore
        Me.CodValore.Location = New System.Drawing.Point(484, 175)
        Me.CodValore.Name = "CodValore"
        Me.CodValore.Size = New System.Drawing.Size(470, 23)
        Me.CodValore.TabIndex = 175
        Me.CodValore.zCaption = "Codice valore (fatt.elettronica)"
        Me.CodValore.zLunLabel = 130
        Me.CodValore.zRsData = "TaInte"
        Me.CodValore.zTipo = GetType(String)
        'Label7
        Me.Label7.Location = New System.Drawing.Point(6, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(960, 16)
        Me.Label7.TabIndex = 176
        Me.Label7.Text = "Dati personalizzati"
        'DatoPers1
        Me.DatoPers1.Location = New System.Drawing.Point(6, 222)
        Me.DatoPers1.Name = "DatoPers1"
        Me.DatoPers1.Size = New System.Drawing.Size(470, 23)
        Me.DatoPers1.TabIndex = 177
        Me.DatoPers1.zCaption = "Dato personalizzato 1"
        Me.DatoPers1.zLunLabel = 130
        Me.DatoPers1.zRsData = "TaInte"
        Me.DatoPers1.zTipo = GetType(String)
        'DatoPers2
        Me.DatoPers2.Location = New System.Drawing.Point(484, 222)
        Me.DatoPers2.Name = "DatoPers2"
        Me.DatoPers2.Size = New System.Drawing.Size(470, 23)
        Me.DatoPers2.TabIndex = 178
        Me.DatoPers2.zCaption = "Dato personalizzato 2"
        Me.DatoPers2.zLunLabel = 130
        Me.DatoPers2.zRsData = "TaInte"
        Me.DatoPers2.zTipo = GetType(String)
        'DatoPers3
        Me.DatoPers3.Location = New System.Drawing.Point(6, 249)
        Me.DatoPers3.Name = "DatoPers3"
        Me.DatoPers3.Size = New System.Drawing.Size(470, 23)
        Me.DatoPers3.TabIndex = 179
        Me.DatoPers3.zCaption = "Dato personalizzato 3"
        Me.DatoPers3.zLunLabel = 130
        Me.DatoPers3.zRsData = "TaInte"
        Me.DatoPers3.zTipo = GetType(String)
        'DatoPers4
        Me.DatoPers4.Location = New System.Drawing.Point(484, 249)
        Me.DatoPers4.Name = "DatoPers4"
        Me.DatoPers4.Size = New System.Drawing.Size(470, 23)
        Me.DatoPers4.TabIndex = 180
        Me.DatoPers4.zCaption = "Dato personalizzato 4"
        Me.DatoPers4.zLunLabel = 130
        Me.DatoPers4.zRsData = "TaInte"
        Me.DatoPers4.zTipo = GetType(String)
        'DatoPers5
        Me.DatoPers5.Location = New System.Drawing.Point(6, 276)
        Me.DatoPers5.Name = "DatoPers5"
        Me.DatoPers5.Size = New System.Drawing.Size(470, 23)
        Me.DatoPers5.TabIndex = 181
        Me.DatoPers5.zCaption = "Dato personalizzato 5"
        Me.DatoPers5.zLunLabel = 130
        Me.DatoPers5.zRsData = "TaInte"
        Me.DatoPers5.zTipo = GetType(String)
        'pVediDoveMovimentato
        Me.pVediDoveMovimentato.Location = New System.Drawing.Point(484, 276)
        Me.pVediDoveMovimentato.Name = "pVediDoveMovimentato"
        Me.pVediDoveMovimentato.Size = New System.Drawing.Size(200, 25)
        Me.pVediDoveMovimentato.TabIndex = 182
        Me.pVediDoveMovimentato.Text = "vedi dove è movimentato"
        Me.pVediDoveMovimentato.UseVisualStyleBackColor = True
        'GrigliaMov
        Me.GrigliaMov.Location = New System.Drawing.Point(6, 305)
        Me.GrigliaMov.Name = "GrigliaMov"
        Me.GrigliaMov.Size = New System.Drawing.Size(960, 150)
        Me.GrigliaMov.TabIndex = 183
        Me.GrigliaMov.zCaption = ""
        '
        'zCodiciRiga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Name = "zCodiciRiga"
        Me.Text = "Archivio prodotti e servizi"
        Me.Controls.Add(Me.TabControl1)
        Me.Panel1.ResumeLayout(False)
        Me.PanelPrPerQ.ResumeLayout(False)
        Me.FrameRigaList.ResumeLayout(False)
        Me.FrameList.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameRigaDB.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.TabDati5.ResumeLayout(False)
        Me.TabDati4.ResumeLayout(False)
        Me.TabDati3.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.FrameVariazPrezzi.ResumeLayout(False)
        Me.FrameImpostazioni.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
