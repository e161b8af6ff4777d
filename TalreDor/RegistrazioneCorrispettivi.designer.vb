Partial Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioneCorrispettivi))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.ObbligoTotFatDiControllo = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.LabelDescrArt = New BrariZa.LabelMultiLine()
        Me.NprotX = New BrariZa.Rt()
        Me.NprotEst = New BrariZa.iDatiText()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.ArticoloX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame()
        Me.Mese = New BrariZa.RtCombo()
        Me.Articolo = New BrariZa.iDatiText()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.ContoInte = New BrariZa.Rt()
        Me.LabelDA = New BrariZa.Label(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelNoElenco = New System.Windows.Forms.Label()
        Me.McHelp7 = New BrariZa.McHelp()
        Me.Noleggio = New BrariZa.iDatiText()
        Me.OpRevCh = New BrariZa.iDatiText()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Quadro = New BrariZa.Rt()
        Me.AutoFat = New BrariZa.iDatiText()
        Me.IvaNonEsp = New BrariZa.iDatiText()
        Me.DocRiep = New BrariZa.iDatiText()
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
        Me.CausaleArt = New BrariZa.Rt()
        Me.Data = New BrariZa.iDatiText()
        Me.NDoc = New BrariZa.iDatiText()
        Me.DtDoc = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.ep = New BrariZa.iDatiText()
        Me.CFPInte = New BrariZa.RtCombo()
        Me.TabDati5 = New BrariZa.McTabPage(Me.components)
        Me.Frame6 = New BrariZa.Frame()
        Me.McHelp8 = New BrariZa.McHelp()
        Me.TotDaPagare = New BrariZa.McTotali()
        Me.LabelPagamenti = New BrariZa.LabelMultiLine()
        Me.McHelp5 = New BrariZa.McHelp()
        Me.Label16 = New BrariZa.LabelMultiLine()
        Me.TotAnticipi = New BrariZa.McTotali()
        Me.GrigliaAnticipi = New BrariZa.GrigliaX()
        Me.LabelScadenzeCreate = New BrariZa.Label(Me.components)
        Me.FrameRigaScad = New BrariZa.Frame()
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
        Me.GrigliaRigheScad = New BrariZa.GrigliaX()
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
        Me.McHelp4 = New BrariZa.McHelp()
        Me.IvaRevCh = New BrariZa.McTotali()
        Me.TotRevCh = New BrariZa.McTotali()
        Me.CKRevChargeCosto = New System.Windows.Forms.CheckBox()
        Me.CKRevChargeAutofattura = New System.Windows.Forms.CheckBox()
        Me.FrameRevChargeAutofattura = New BrariZa.Frame()
        Me.NprotRevChargeAutofattura = New BrariZa.iDatiText()
        Me.CausaleRevChargeAutofattura = New BrariZa.Rt()
        Me.EstRevChargeAutofattura = New BrariZa.iDatiText()
        Me.ArticoloRevChargeAutofattura = New BrariZa.iDatiText()
        Me.DataRevChargeAutofattura = New BrariZa.iDatiText()
        Me.RivaRevCharge = New BrariZa.Rt()
        Me.FrameRevChargeCosto = New BrariZa.Frame()
        Me.NProtRevChargeCosto = New BrariZa.iDatiText()
        Me.DataRevChargeCosto = New BrariZa.iDatiText()
        Me.DescrizioneRevCharge = New BrariZa.iDatiText()
        Me.CausaleArtRevCharge = New BrariZa.Rt()
        Me.ArticoloRevChargeCosto = New BrariZa.iDatiText()
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame4 = New BrariZa.Frame()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.FrameRigaIva = New BrariZa.Frame()
        Me.DescrizioneMov = New BrariZa.iDatiText()
        Me.PConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.RevCh = New BrariZa.iDatiText()
        Me.nl = New BrariZa.iDatiText()
        Me.Posi = New BrariZa.iDatiText()
        Me.FrameImponibile = New BrariZa.Frame()
        Me.PanelIvaInd = New System.Windows.Forms.Panel()
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.IvaInd = New BrariZa.iDatiText()
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.DtCorrisp = New BrariZa.iDatiText()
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
        Me.CodIva = New BrariZa.Rt()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.FrameContropartite = New BrariZa.Frame()
        Me.CheckRit = New System.Windows.Forms.CheckBox()
        Me.PanelControp = New System.Windows.Forms.Panel()
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.PRisconti = New System.Windows.Forms.Button()
        Me.PCostoDed = New System.Windows.Forms.Button()
        Me.CkAltreContropartite = New System.Windows.Forms.CheckBox()
        Me.PanelControp2e3 = New System.Windows.Forms.Panel()
        Me.ImportoR2 = New BrariZa.iDatiText()
        Me.ContoR2 = New BrariZa.Rt()
        Me.ImportoR3 = New BrariZa.iDatiText()
        Me.cfpR2 = New BrariZa.RtCombo()
        Me.ContoR3 = New BrariZa.Rt()
        Me.cfpR3 = New BrariZa.RtCombo()
        Me.Label110 = New BrariZa.Label(Me.components)
        Me.cfpR1 = New BrariZa.RtCombo()
        Me.ImportoR1 = New BrariZa.iDatiText()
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
        Me.TotFat = New BrariZa.McTotali()
        Me.CfpA = New BrariZa.iDatiText()
        Me.CfpD = New BrariZa.iDatiText()
        Me.TotIva = New BrariZa.McTotali()
        Me.ContoD = New BrariZa.iDatiText()
        Me.TotImponibile = New BrariZa.McTotali()
        Me.ContoA = New BrariZa.iDatiText()
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheIva = New BrariZa.GrigliaX()
        Me.GrigliaRigheMov = New BrariZa.GrigliaX()
        Me.TotIvaInd = New BrariZa.McTotali()
        Me.TotDiControllo = New BrariZa.iDatiText()
        Me.TotRitenuta = New BrariZa.McTotali()
        Me.CodRipAcq = New BrariZa.Rt()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelDtIncasso.SuspendLayout()
        Me.TabDati5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.FrameRigaScad.SuspendLayout()
        Me.FramePagamento.SuspendLayout()
        Me.TabDati4.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.FrameRevChargeAutofattura.SuspendLayout()
        Me.FrameRevChargeCosto.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameRigaIva.SuspendLayout()
        Me.FrameImponibile.SuspendLayout()
        Me.PanelIvaInd.SuspendLayout()
        Me.PanelTotLordo.SuspendLayout()
        Me.PanelImponibileIva.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(917, 586)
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
        Me.TabNuovoApri.BackColor = System.Drawing.SystemColors.Control
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.ObbligoTotFatDiControllo)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(913, 563)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(472, 12)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 99
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ObbligoTotFatDiControllo
        '
        Me.ObbligoTotFatDiControllo.BackColor = System.Drawing.Color.Transparent
        Me.ObbligoTotFatDiControllo.Location = New System.Drawing.Point(55, 456)
        Me.ObbligoTotFatDiControllo.Name = "ObbligoTotFatDiControllo"
        Me.ObbligoTotFatDiControllo.Size = New System.Drawing.Size(265, 32)
        Me.ObbligoTotFatDiControllo.TabIndex = 63
        Me.ObbligoTotFatDiControllo.Value = ""
        Me.ObbligoTotFatDiControllo.Visible = False
        Me.ObbligoTotFatDiControllo.zAllineaDx = False
        Me.ObbligoTotFatDiControllo.zCaption = "Obbligo di digitare il Totale Fattura per controllo quadratuta con imponibile+iva"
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
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 29)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(373, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp1.zFileDaAprire = "RegistrazioneCorrispettivi-McHelp.html"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.RIvaX)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 138)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(808, 229)
        Me.Frame1.TabIndex = 1
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(26, 53)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(188, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuova registrazione"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Say
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.LabelDescrArt)
        Me.Frame3.Controls.Add(Me.NprotX)
        Me.Frame3.Controls.Add(Me.NprotEst)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.ArticoloX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(26, 98)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(751, 112)
        Me.Frame3.TabIndex = 4
        Me.Frame3.Visible = False
        Me.Frame3.zCaption = "apri registrazione già inserita"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'LabelDescrArt
        '
        Me.LabelDescrArt.Location = New System.Drawing.Point(222, 17)
        Me.LabelDescrArt.Margin = New System.Windows.Forms.Padding(5)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(377, 90)
        Me.LabelDescrArt.TabIndex = 23
        Me.LabelDescrArt.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelDescrArt.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.NprotEst.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Invio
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
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.Gigante
        Me.ArticoloX.zEsceAncheSeNonEsiste = False
        Me.ArticoloX.zEventoBinocolo = False
        Me.ArticoloX.zINIfile = ""
        Me.ArticoloX.zLunCod = 40
        Me.ArticoloX.zLunLabel = 80
        Me.ArticoloX.zMaiuscolo = True
        Me.ArticoloX.zMaxLength = 32767
        Me.ArticoloX.zNomeCampoDescr = "Nome"
        Me.ArticoloX.zNomeCampoDescr1 = ""
        Me.ArticoloX.zNomeCampoField = ""
        Me.ArticoloX.zNomeCampoIngresso = "nreg"
        Me.ArticoloX.zObbligatorio = False
        Me.ArticoloX.zOrderBy = "nreg"
        Me.ArticoloX.zOrdineDescrescente = True
        Me.ArticoloX.zPriorita = 0
        Me.ArticoloX.zRecordSource = ""
        Me.ArticoloX.zRsData = ""
        Me.ArticoloX.zSt = Nothing
        Me.ArticoloX.zTipo = GetType(Short)
        Me.ArticoloX.zTitolo = ""
        Me.ArticoloX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(26, 4)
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
        Me.RIvaX.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(45, 108)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(105, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 40
        Me.AnnoX.zMaiuscolo = True
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = True
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = False
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zTrePt = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Controls.Add(Me.TotDiControllo)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(913, 563)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = ""
        Me.TabInserimentoDati.zVisible = True
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(699, 527)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 801
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Delete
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
        Me.PConferma.Location = New System.Drawing.Point(602, 528)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 800
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati5)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati4)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(1, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(909, 534)
        Me.TabControlInserimentoDati.TabIndex = 112
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 45
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3, Me.TabDati4, Me.TabDati5})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(905, 511)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati intestazione"
        Me.TabDati1.zVisible = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Mese)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.ContoInte)
        Me.Frame5.Controls.Add(Me.LabelDA)
        Me.Frame5.Controls.Add(Me.Panel1)
        Me.Frame5.Controls.Add(Me.PanelDtIncasso)
        Me.Frame5.Controls.Add(Me.LabelRegCorrelate)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.Riva)
        Me.Frame5.Controls.Add(Me.Anno)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.Label15)
        Me.Frame5.Controls.Add(Me.Pagamento)
        Me.Frame5.Controls.Add(Me.NotaVar)
        Me.Frame5.Controls.Add(Me.CausaleArt)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.Descrizione)
        Me.Frame5.Controls.Add(Me.ep)
        Me.Frame5.Controls.Add(Me.CFPInte)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(895, 483)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = "dati intestazione"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'Mese
        '
        Me.Mese.BackColor = System.Drawing.SystemColors.Control
        Me.Mese.Location = New System.Drawing.Point(21, 268)
        Me.Mese.Name = "Mese"
        Me.Mese.Size = New System.Drawing.Size(282, 23)
        Me.Mese.TabIndex = 324
        Me.Mese.Value = ""
        Me.Mese.zAllineaDx = False
        Me.Mese.zCaption = "Periodo"
        Me.Mese.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Mese.zLunLabel = 160
        Me.Mese.zNomeCampoField = ""
        Me.Mese.zPriorita = 0
        Me.Mese.zRecordSource = ""
        Me.Mese.zRsData = ""
        Me.Mese.zT1Invisible = False
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(811, 13)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(71, 20)
        Me.Articolo.TabIndex = 101
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = False
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Articolo.zLunLabel = 30
        Me.Articolo.zMaiuscolo = False
        Me.Articolo.zMaxDecimali = -1
        Me.Articolo.zMaxLength = 32767
        Me.Articolo.zMultiLine = False
        Me.Articolo.zNomeCampoField = ""
        Me.Articolo.zNumDecimali = 0
        Me.Articolo.zPriorita = 5
        Me.Articolo.zRsData = "TaInte"
        Me.Articolo.zTipo = GetType(String)
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(517, 30)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 323
        Me.ArcDoc1.TabStop = False
        '
        'ContoInte
        '
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(182, 192)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(438, 24)
        Me.ContoInte.TabIndex = 106
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "ContoInte"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.ContoInte.zEsceAncheSeNonEsiste = False
        Me.ContoInte.zEventoBinocolo = False
        Me.ContoInte.zINIfile = ""
        Me.ContoInte.zLunCod = 90
        Me.ContoInte.zLunLabel = 0
        Me.ContoInte.zMaiuscolo = True
        Me.ContoInte.zMaxLength = 32767
        Me.ContoInte.zNomeCampoDescr = "Descrizione1"
        Me.ContoInte.zNomeCampoDescr1 = ""
        Me.ContoInte.zNomeCampoField = "conto"
        Me.ContoInte.zNomeCampoIngresso = "cod"
        Me.ContoInte.zObbligatorio = False
        Me.ContoInte.zOrderBy = "cod"
        Me.ContoInte.zOrdineDescrescente = False
        Me.ContoInte.zPriorita = 0
        Me.ContoInte.zRecordSource = ""
        Me.ContoInte.zRsData = "Tainte"
        Me.ContoInte.zSt = Nothing
        Me.ContoInte.zTipo = GetType(String)
        Me.ContoInte.zTitolo = "Inrerrogazione conti"
        Me.ContoInte.zTrePt = True
        '
        'LabelDA
        '
        Me.LabelDA.AutoSize = True
        Me.LabelDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelDA.Location = New System.Drawing.Point(120, 194)
        Me.LabelDA.Name = "LabelDA"
        Me.LabelDA.Size = New System.Drawing.Size(66, 17)
        Me.LabelDA.TabIndex = 322
        Me.LabelDA.Text = "(dddaaa)"
        Me.LabelDA.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelNoElenco)
        Me.Panel1.Controls.Add(Me.McHelp7)
        Me.Panel1.Controls.Add(Me.Noleggio)
        Me.Panel1.Controls.Add(Me.OpRevCh)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Quadro)
        Me.Panel1.Controls.Add(Me.AutoFat)
        Me.Panel1.Controls.Add(Me.IvaNonEsp)
        Me.Panel1.Controls.Add(Me.DocRiep)
        Me.Panel1.Location = New System.Drawing.Point(632, 133)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 204)
        Me.Panel1.TabIndex = 320
        Me.Panel1.Visible = False
        '
        'LabelNoElenco
        '
        Me.LabelNoElenco.AutoSize = True
        Me.LabelNoElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoElenco.ForeColor = System.Drawing.Color.Red
        Me.LabelNoElenco.Location = New System.Drawing.Point(1, 32)
        Me.LabelNoElenco.Name = "LabelNoElenco"
        Me.LabelNoElenco.Size = New System.Drawing.Size(219, 16)
        Me.LabelNoElenco.TabIndex = 711
        Me.LabelNoElenco.Text = "soggetto escluso dallo spesometro"
        '
        'McHelp7
        '
        Me.McHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp7.Location = New System.Drawing.Point(152, -1)
        Me.McHelp7.Name = "McHelp7"
        Me.McHelp7.Size = New System.Drawing.Size(97, 30)
        Me.McHelp7.TabIndex = 708
        Me.McHelp7.TabStop = False
        Me.McHelp7.zCaption = "leggi istruzioni"
        Me.McHelp7.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp7.zFileDaAprire = "Spesometro.html"
        '
        'Noleggio
        '
        Me.Noleggio.BackColor = System.Drawing.Color.Transparent
        Me.Noleggio.Location = New System.Drawing.Point(4, 152)
        Me.Noleggio.Name = "Noleggio"
        Me.Noleggio.Size = New System.Drawing.Size(109, 20)
        Me.Noleggio.TabIndex = 707
        Me.Noleggio.Value = ""
        Me.Noleggio.zAllineaDx = False
        Me.Noleggio.zCaption = "Noleggio/Leasing"
        Me.Noleggio.zColoreBlu = False
        Me.Noleggio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Noleggio.zLunLabel = 90
        Me.Noleggio.zMaiuscolo = True
        Me.Noleggio.zMaxDecimali = -1
        Me.Noleggio.zMaxLength = 32767
        Me.Noleggio.zMultiLine = False
        Me.Noleggio.zNomeCampoField = ""
        Me.Noleggio.zNumDecimali = 0
        Me.Noleggio.zPriorita = 0
        Me.Noleggio.zRsData = "TaInte"
        Me.Noleggio.zTipo = GetType(String)
        '
        'OpRevCh
        '
        Me.OpRevCh.BackColor = System.Drawing.Color.Transparent
        Me.OpRevCh.Location = New System.Drawing.Point(4, 75)
        Me.OpRevCh.Margin = New System.Windows.Forms.Padding(4)
        Me.OpRevCh.Name = "OpRevCh"
        Me.OpRevCh.Size = New System.Drawing.Size(135, 20)
        Me.OpRevCh.TabIndex = 706
        Me.OpRevCh.Value = ""
        Me.OpRevCh.zAllineaDx = False
        Me.OpRevCh.zCaption = "Reverse charge"
        Me.OpRevCh.zColoreBlu = False
        Me.OpRevCh.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.OpRevCh.zLunLabel = 120
        Me.OpRevCh.zMaiuscolo = False
        Me.OpRevCh.zMaxDecimali = -1
        Me.OpRevCh.zMaxLength = 32767
        Me.OpRevCh.zMultiLine = False
        Me.OpRevCh.zNomeCampoField = Nothing
        Me.OpRevCh.zNumDecimali = 0
        Me.OpRevCh.zPriorita = 0
        Me.OpRevCh.zRsData = "TaInte"
        Me.OpRevCh.zTipo = GetType(Boolean)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(1, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 17)
        Me.Label3.TabIndex = 321
        Me.Label3.Text = "Dati per Spesometro"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'Quadro
        '
        Me.Quadro.BackColor = System.Drawing.Color.Transparent
        Me.Quadro.Location = New System.Drawing.Point(4, 53)
        Me.Quadro.Name = "Quadro"
        Me.Quadro.Size = New System.Drawing.Size(291, 24)
        Me.Quadro.TabIndex = 702
        Me.Quadro.Value = ""
        Me.Quadro.zAllineaDx = False
        Me.Quadro.zCaption = "Quadro"
        Me.Quadro.zColoreBlu = False
        Me.Quadro.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Quadro.zEsceAncheSeNonEsiste = False
        Me.Quadro.zEventoBinocolo = False
        Me.Quadro.zINIfile = ""
        Me.Quadro.zLunCod = 25
        Me.Quadro.zLunLabel = 40
        Me.Quadro.zMaiuscolo = True
        Me.Quadro.zMaxLength = 32767
        Me.Quadro.zNomeCampoDescr = "Descrizione"
        Me.Quadro.zNomeCampoDescr1 = ""
        Me.Quadro.zNomeCampoField = ""
        Me.Quadro.zNomeCampoIngresso = "cod"
        Me.Quadro.zObbligatorio = False
        Me.Quadro.zOrderBy = "o"
        Me.Quadro.zOrdineDescrescente = False
        Me.Quadro.zPriorita = 0
        Me.Quadro.zRecordSource = "Select * from Quadri"
        Me.Quadro.zRsData = "TaInte"
        Me.Quadro.zSt = Nothing
        Me.Quadro.zTipo = GetType(String)
        Me.Quadro.zTitolo = "Quadri per spesometro"
        Me.Quadro.zTrePt = False
        '
        'AutoFat
        '
        Me.AutoFat.BackColor = System.Drawing.Color.Transparent
        Me.AutoFat.Location = New System.Drawing.Point(4, 92)
        Me.AutoFat.Margin = New System.Windows.Forms.Padding(4)
        Me.AutoFat.Name = "AutoFat"
        Me.AutoFat.Size = New System.Drawing.Size(135, 20)
        Me.AutoFat.TabIndex = 705
        Me.AutoFat.Value = ""
        Me.AutoFat.zAllineaDx = False
        Me.AutoFat.zCaption = "Autofattura"
        Me.AutoFat.zColoreBlu = False
        Me.AutoFat.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AutoFat.zLunLabel = 120
        Me.AutoFat.zMaiuscolo = False
        Me.AutoFat.zMaxDecimali = -1
        Me.AutoFat.zMaxLength = 32767
        Me.AutoFat.zMultiLine = False
        Me.AutoFat.zNomeCampoField = Nothing
        Me.AutoFat.zNumDecimali = 0
        Me.AutoFat.zPriorita = 0
        Me.AutoFat.zRsData = "TaInte"
        Me.AutoFat.zTipo = GetType(Boolean)
        '
        'IvaNonEsp
        '
        Me.IvaNonEsp.BackColor = System.Drawing.Color.Transparent
        Me.IvaNonEsp.Location = New System.Drawing.Point(4, 130)
        Me.IvaNonEsp.Margin = New System.Windows.Forms.Padding(4)
        Me.IvaNonEsp.Name = "IvaNonEsp"
        Me.IvaNonEsp.Size = New System.Drawing.Size(144, 20)
        Me.IvaNonEsp.TabIndex = 704
        Me.IvaNonEsp.Value = ""
        Me.IvaNonEsp.zAllineaDx = False
        Me.IvaNonEsp.zCaption = "Iva non esposta in fattura"
        Me.IvaNonEsp.zColoreBlu = False
        Me.IvaNonEsp.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.IvaNonEsp.zLunLabel = 120
        Me.IvaNonEsp.zMaiuscolo = False
        Me.IvaNonEsp.zMaxDecimali = -1
        Me.IvaNonEsp.zMaxLength = 32767
        Me.IvaNonEsp.zMultiLine = False
        Me.IvaNonEsp.zNomeCampoField = Nothing
        Me.IvaNonEsp.zNumDecimali = 0
        Me.IvaNonEsp.zPriorita = 0
        Me.IvaNonEsp.zRsData = "TaInte"
        Me.IvaNonEsp.zTipo = GetType(Boolean)
        '
        'DocRiep
        '
        Me.DocRiep.BackColor = System.Drawing.Color.Transparent
        Me.DocRiep.Location = New System.Drawing.Point(4, 110)
        Me.DocRiep.Margin = New System.Windows.Forms.Padding(4)
        Me.DocRiep.Name = "DocRiep"
        Me.DocRiep.Size = New System.Drawing.Size(135, 20)
        Me.DocRiep.TabIndex = 703
        Me.DocRiep.Value = ""
        Me.DocRiep.zAllineaDx = False
        Me.DocRiep.zCaption = "Documento riepilogativo"
        Me.DocRiep.zColoreBlu = False
        Me.DocRiep.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DocRiep.zLunLabel = 120
        Me.DocRiep.zMaiuscolo = False
        Me.DocRiep.zMaxDecimali = -1
        Me.DocRiep.zMaxLength = 32767
        Me.DocRiep.zMultiLine = False
        Me.DocRiep.zNomeCampoField = Nothing
        Me.DocRiep.zNumDecimali = 0
        Me.DocRiep.zPriorita = 0
        Me.DocRiep.zRsData = "TaInte"
        Me.DocRiep.zTipo = GetType(Boolean)
        '
        'PanelDtIncasso
        '
        Me.PanelDtIncasso.AutoScroll = True
        Me.PanelDtIncasso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDtIncasso.Controls.Add(Me.PercPag1)
        Me.PanelDtIncasso.Controls.Add(Me.DtIncasso5)
        Me.PanelDtIncasso.Controls.Add(Me.DtIncasso4)
        Me.PanelDtIncasso.Controls.Add(Me.DtIncasso3)
        Me.PanelDtIncasso.Controls.Add(Me.DtIncasso2)
        Me.PanelDtIncasso.Controls.Add(Me.DtIncasso1)
        Me.PanelDtIncasso.Controls.Add(Me.PercPag5)
        Me.PanelDtIncasso.Controls.Add(Me.PercPag4)
        Me.PanelDtIncasso.Controls.Add(Me.PercPag3)
        Me.PanelDtIncasso.Controls.Add(Me.PercPag2)
        Me.PanelDtIncasso.Controls.Add(Me.Label2)
        Me.PanelDtIncasso.Controls.Add(Me.Label1)
        Me.PanelDtIncasso.Location = New System.Drawing.Point(206, 363)
        Me.PanelDtIncasso.Name = "PanelDtIncasso"
        Me.PanelDtIncasso.Size = New System.Drawing.Size(176, 66)
        Me.PanelDtIncasso.TabIndex = 111
        '
        'PercPag1
        '
        Me.PercPag1.BackColor = System.Drawing.Color.Transparent
        Me.PercPag1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag1.Location = New System.Drawing.Point(85, 27)
        Me.PercPag1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag1.Name = "PercPag1"
        Me.PercPag1.Size = New System.Drawing.Size(48, 20)
        Me.PercPag1.TabIndex = 310
        Me.PercPag1.Value = ""
        Me.PercPag1.zAllineaDx = False
        Me.PercPag1.zCaption = "PercPag1"
        Me.PercPag1.zColoreBlu = False
        Me.PercPag1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.PercPag1.zLunLabel = 0
        Me.PercPag1.zMaiuscolo = False
        Me.PercPag1.zMaxDecimali = -1
        Me.PercPag1.zMaxLength = 32767
        Me.PercPag1.zMultiLine = False
        Me.PercPag1.zNomeCampoField = Nothing
        Me.PercPag1.zNumDecimali = 4
        Me.PercPag1.zPriorita = 0
        Me.PercPag1.zRsData = ""
        Me.PercPag1.zTipo = GetType(Decimal)
        '
        'DtIncasso5
        '
        Me.DtIncasso5.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso5.Location = New System.Drawing.Point(12, 101)
        Me.DtIncasso5.Name = "DtIncasso5"
        Me.DtIncasso5.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso5.TabIndex = 319
        Me.DtIncasso5.Value = ""
        Me.DtIncasso5.zAllineaDx = False
        Me.DtIncasso5.zCaption = "DtIncasso5"
        Me.DtIncasso5.zColoreBlu = False
        Me.DtIncasso5.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtIncasso5.zLunLabel = 0
        Me.DtIncasso5.zMaiuscolo = False
        Me.DtIncasso5.zMaxDecimali = -1
        Me.DtIncasso5.zMaxLength = 32767
        Me.DtIncasso5.zMultiLine = False
        Me.DtIncasso5.zNomeCampoField = Nothing
        Me.DtIncasso5.zNumDecimali = 0
        Me.DtIncasso5.zPriorita = 0
        Me.DtIncasso5.zRsData = ""
        Me.DtIncasso5.zTipo = GetType(Date)
        '
        'DtIncasso4
        '
        Me.DtIncasso4.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso4.Location = New System.Drawing.Point(12, 84)
        Me.DtIncasso4.Name = "DtIncasso4"
        Me.DtIncasso4.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso4.TabIndex = 317
        Me.DtIncasso4.Value = ""
        Me.DtIncasso4.zAllineaDx = False
        Me.DtIncasso4.zCaption = "DtIncasso4"
        Me.DtIncasso4.zColoreBlu = False
        Me.DtIncasso4.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtIncasso4.zLunLabel = 0
        Me.DtIncasso4.zMaiuscolo = False
        Me.DtIncasso4.zMaxDecimali = -1
        Me.DtIncasso4.zMaxLength = 32767
        Me.DtIncasso4.zMultiLine = False
        Me.DtIncasso4.zNomeCampoField = Nothing
        Me.DtIncasso4.zNumDecimali = 0
        Me.DtIncasso4.zPriorita = 0
        Me.DtIncasso4.zRsData = ""
        Me.DtIncasso4.zTipo = GetType(Date)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
