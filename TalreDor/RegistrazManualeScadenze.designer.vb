Partial Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazManualeScadenze))
        Me.TabControl1 = New BrariZa.McTab
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame4 = New BrariZa.Frame
        Me.McHelp3 = New BrariZa.McHelp
        Me.CfpA = New BrariZa.iDatiText
        Me.CfpD = New BrariZa.iDatiText
        Me.ContoD = New BrariZa.iDatiText
        Me.ContoA = New BrariZa.iDatiText
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.ContropAutomatiche = New BrariZa.iDatiText
        Me.FrameTotali = New BrariZa.Frame
        Me.TotAvere = New BrariZa.iDatiText
        Me.Sbilancio = New BrariZa.iDatiText
        Me.TotDare = New BrariZa.iDatiText
        Me.GrigliaRigheMov = New BrariZa.GrigliaX
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame
        Me.ArcDoc1 = New BrariZa.ArcDoc
        Me.ContoInte = New BrariZa.Rt
        Me.CFPInte = New BrariZa.RtCombo
        Me.LabelDA = New BrariZa.Label(Me.components)
        Me.LabelRegCorrelate = New BrariZa.LabelMultiLine
        Me.Label4 = New System.Windows.Forms.Label
        Me.FrameRigaScad = New BrariZa.Frame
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
        Me.ImportoTotale = New BrariZa.iDatiText
        Me.McHelp2 = New BrariZa.McHelp
        Me.NProt = New BrariZa.iDatiText
        Me.Frame6 = New BrariZa.Frame
        Me.pImpostaPagamento_e_scadenze = New BrariZa.Bottone(Me.components)
        Me.Pagamento = New BrariZa.Rt
        Me.ImportoPerScadenze = New BrariZa.iDatiText
        Me.TotScad = New BrariZa.McTotali
        Me.Anno = New BrariZa.iDatiText
        Me.Riva = New BrariZa.iDatiText
        Me.TotDaPagare = New BrariZa.McTotali
        Me.Est = New BrariZa.iDatiText
        Me.GrigliaRigheScad = New BrariZa.GrigliaX
        Me.NoRegCont = New BrariZa.iDatiText
        Me.Articolo = New BrariZa.iDatiText
        Me.Contropartita = New BrariZa.Rt
        Me.Data = New BrariZa.iDatiText
        Me.CausaleArt = New BrariZa.Rt
        Me.DtDoc = New BrariZa.iDatiText
        Me.NDoc = New BrariZa.iDatiText
        Me.Descrizione = New BrariZa.iDatiText
        Me.PNuovaRigaScad = New BrariZa.Bottone(Me.components)
        Me.LabelPagamenti = New BrariZa.LabelMultiLine
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.InfoLicN1 = New BrariZa.InfoLicN
        Me.McHelp1 = New BrariZa.McHelp
        Me.APX = New BrariZa.RtCombo
        Me.AnnoX = New BrariZa.Rt
        Me.RIvaX = New BrariZa.Rt
        Me.Frame1 = New BrariZa.Frame
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.NprotX = New BrariZa.Rt
        Me.LabelDescrArt = New BrariZa.LabelMultiLine
        Me.NprotEst = New BrariZa.iDatiText
        Me.ArticoloX = New BrariZa.Rt
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameTotali.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameRigaScad.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(917, 609)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 45
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(913, 586)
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
        Me.PElimina.Location = New System.Drawing.Point(812, 544)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.StdElimina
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
        Me.PConferma.Location = New System.Drawing.Point(708, 544)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.StdSalva
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(0, 0)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(913, 559)
        Me.TabControlInserimentoDati.TabIndex = 5
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 45
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.Frame4)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(909, 536)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "registrazione contabile"
        Me.TabDati2.zVisible = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.McHelp3)
        Me.Frame4.Controls.Add(Me.CfpA)
        Me.Frame4.Controls.Add(Me.CfpD)
        Me.Frame4.Controls.Add(Me.ContoD)
        Me.Frame4.Controls.Add(Me.ContoA)
        Me.Frame4.Controls.Add(Me.PNuovaRiga)
        Me.Frame4.Controls.Add(Me.ContropAutomatiche)
        Me.Frame4.Controls.Add(Me.FrameTotali)
        Me.Frame4.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(2, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(898, 515)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "registrazione contabile"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(34, 28)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(245, 40)
        Me.McHelp3.TabIndex = 75
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.McHelp3.zFileDaAprire = "RegistrazManualeScadenze-McHelp.html#ScritturaContabile"
        '
        'CfpA
        '
        Me.CfpA.BackColor = System.Drawing.Color.Transparent
        Me.CfpA.Location = New System.Drawing.Point(308, 138)
        Me.CfpA.Name = "CfpA"
        Me.CfpA.Size = New System.Drawing.Size(88, 20)
        Me.CfpA.TabIndex = 49
        Me.CfpA.Value = ""
        Me.CfpA.Visible = False
        Me.CfpA.zAllineaDx = False
        Me.CfpA.zCaption = "CfpA"
        Me.CfpA.zColoreBlu = False
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.CfpA.zLunLabel = 60
        Me.CfpA.zMaiuscolo = False
        Me.CfpA.zMaxDecimali = -1
        Me.CfpA.zMaxLength = 32767
        Me.CfpA.zMultiLine = False
        Me.CfpA.zNomeCampoField = Nothing
        Me.CfpA.zNumDecimali = 2
        Me.CfpA.zPriorita = 0
        Me.CfpA.zRsData = "tainte"
        Me.CfpA.zTipo = GetType(String)
        Me.CfpA.zToolTipDescrizione = Nothing
        '
        'CfpD
        '
        Me.CfpD.BackColor = System.Drawing.Color.Transparent
        Me.CfpD.Location = New System.Drawing.Point(53, 138)
        Me.CfpD.Name = "CfpD"
        Me.CfpD.Size = New System.Drawing.Size(80, 20)
        Me.CfpD.TabIndex = 47
        Me.CfpD.Value = ""
        Me.CfpD.Visible = False
        Me.CfpD.zAllineaDx = False
        Me.CfpD.zCaption = "CfpD"
        Me.CfpD.zColoreBlu = False
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.CfpD.zLunLabel = 60
        Me.CfpD.zMaiuscolo = False
        Me.CfpD.zMaxDecimali = -1
        Me.CfpD.zMaxLength = 32767
        Me.CfpD.zMultiLine = False
        Me.CfpD.zNomeCampoField = Nothing
        Me.CfpD.zNumDecimali = 2
        Me.CfpD.zPriorita = 0
        Me.CfpD.zRsData = "tainte"
        Me.CfpD.zTipo = GetType(String)
        Me.CfpD.zToolTipDescrizione = Nothing
        '
        'ContoD
        '
        Me.ContoD.BackColor = System.Drawing.Color.Transparent
        Me.ContoD.Location = New System.Drawing.Point(139, 138)
        Me.ContoD.Name = "ContoD"
        Me.ContoD.Size = New System.Drawing.Size(150, 20)
        Me.ContoD.TabIndex = 46
        Me.ContoD.Value = ""
        Me.ContoD.Visible = False
        Me.ContoD.zAllineaDx = False
        Me.ContoD.zCaption = "ContoD"
        Me.ContoD.zColoreBlu = False
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.ContoD.zLunLabel = 60
        Me.ContoD.zMaiuscolo = False
        Me.ContoD.zMaxDecimali = -1
        Me.ContoD.zMaxLength = 32767
        Me.ContoD.zMultiLine = False
        Me.ContoD.zNomeCampoField = Nothing
        Me.ContoD.zNumDecimali = 2
        Me.ContoD.zPriorita = 0
        Me.ContoD.zRsData = "tainte"
        Me.ContoD.zTipo = GetType(String)
        Me.ContoD.zToolTipDescrizione = Nothing
        '
        'ContoA
        '
        Me.ContoA.BackColor = System.Drawing.Color.Transparent
        Me.ContoA.Location = New System.Drawing.Point(402, 138)
        Me.ContoA.Name = "ContoA"
        Me.ContoA.Size = New System.Drawing.Size(150, 20)
        Me.ContoA.TabIndex = 45
        Me.ContoA.Value = ""
        Me.ContoA.Visible = False
        Me.ContoA.zAllineaDx = False
        Me.ContoA.zCaption = "ContoA"
        Me.ContoA.zColoreBlu = False
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.ContoA.zLunLabel = 60
        Me.ContoA.zMaiuscolo = False
        Me.ContoA.zMaxDecimali = -1
        Me.ContoA.zMaxLength = 32767
        Me.ContoA.zMultiLine = False
        Me.ContoA.zNomeCampoField = Nothing
        Me.ContoA.zNumDecimali = 2
        Me.ContoA.zPriorita = 0
        Me.ContoA.zRsData = "tainte"
        Me.ContoA.zTipo = GetType(String)
        Me.ContoA.zToolTipDescrizione = Nothing
        '
        'PNuovaRiga
        '
        Me.PNuovaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRiga.Location = New System.Drawing.Point(34, 358)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 71
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.Visible = False
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.StdAggiungi
        Me.PNuovaRiga.zTred = False
        '
        'ContropAutomatiche
        '
        Me.ContropAutomatiche.BackColor = System.Drawing.Color.Transparent
        Me.ContropAutomatiche.Location = New System.Drawing.Point(34, 310)
        Me.ContropAutomatiche.Name = "ContropAutomatiche"
        Me.ContropAutomatiche.Size = New System.Drawing.Size(140, 20)
        Me.ContropAutomatiche.TabIndex = 73
        Me.ContropAutomatiche.Value = ""
        Me.ContropAutomatiche.Visible = False
        Me.ContropAutomatiche.zAllineaDx = False
        Me.ContropAutomatiche.zCaption = "contropartite automatiche"
        Me.ContropAutomatiche.zColoreBlu = False
        Me.ContropAutomatiche.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.ContropAutomatiche.zLunLabel = 100
        Me.ContropAutomatiche.zMaiuscolo = False
        Me.ContropAutomatiche.zMaxDecimali = -1
        Me.ContropAutomatiche.zMaxLength = 32767
        Me.ContropAutomatiche.zMultiLine = False
        Me.ContropAutomatiche.zNomeCampoField = Nothing
        Me.ContropAutomatiche.zNumDecimali = 2
        Me.ContropAutomatiche.zPriorita = 0
        Me.ContropAutomatiche.zRsData = ""
        Me.ContropAutomatiche.zTipo = GetType(Boolean)
        Me.ContropAutomatiche.zToolTipDescrizione = Nothing
        '
        'FrameTotali
        '
        Me.FrameTotali.Controls.Add(Me.TotAvere)
        Me.FrameTotali.Controls.Add(Me.Sbilancio)
        Me.FrameTotali.Controls.Add(Me.TotDare)
        Me.FrameTotali.Enabled = False
        Me.FrameTotali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTotali.Location = New System.Drawing.Point(418, 306)
        Me.FrameTotali.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameTotali.Name = "FrameTotali"
        Me.FrameTotali.Size = New System.Drawing.Size(445, 30)
        Me.FrameTotali.TabIndex = 69
        Me.FrameTotali.Visible = False
        Me.FrameTotali.zCaption = ""
        Me.FrameTotali.zColore = System.Drawing.Color.Transparent
        Me.FrameTotali.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameTotali.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameTotali.zSpessoreBordo = 1
        Me.FrameTotali.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameTotali.zTred = False
        '
        'TotAvere
        '
        Me.TotAvere.BackColor = System.Drawing.Color.Transparent
        Me.TotAvere.Location = New System.Drawing.Point(158, 4)
        Me.TotAvere.Margin = New System.Windows.Forms.Padding(4)
        Me.TotAvere.Name = "TotAvere"
        Me.TotAvere.Size = New System.Drawing.Size(136, 23)
        Me.TotAvere.TabIndex = 35
        Me.TotAvere.Value = ""
        Me.TotAvere.zAllineaDx = True
        Me.TotAvere.zCaption = "TotAvere"
        Me.TotAvere.zColoreBlu = False
        Me.TotAvere.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.TotAvere.zLunLabel = 65
        Me.TotAvere.zMaiuscolo = False
        Me.TotAvere.zMaxDecimali = -1
        Me.TotAvere.zMaxLength = 32767
        Me.TotAvere.zMultiLine = False
        Me.TotAvere.zNomeCampoField = Nothing
        Me.TotAvere.zNumDecimali = 2
        Me.TotAvere.zPriorita = 0
        Me.TotAvere.zRsData = ""
        Me.TotAvere.zTipo = GetType(Decimal)
        Me.TotAvere.zToolTipDescrizione = Nothing
        '
        'Sbilancio
        '
        Me.Sbilancio.BackColor = System.Drawing.Color.Transparent
        Me.Sbilancio.Location = New System.Drawing.Point(302, 4)
        Me.Sbilancio.Margin = New System.Windows.Forms.Padding(4)
        Me.Sbilancio.Name = "Sbilancio"
        Me.Sbilancio.Size = New System.Drawing.Size(135, 23)
        Me.Sbilancio.TabIndex = 36
        Me.Sbilancio.Value = ""
        Me.Sbilancio.zAllineaDx = True
        Me.Sbilancio.zCaption = "Sbilancio"
        Me.Sbilancio.zColoreBlu = False
        Me.Sbilancio.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.Sbilancio.zLunLabel = 65
        Me.Sbilancio.zMaiuscolo = False
        Me.Sbilancio.zMaxDecimali = -1
        Me.Sbilancio.zMaxLength = 32767
        Me.Sbilancio.zMultiLine = False
        Me.Sbilancio.zNomeCampoField = Nothing
        Me.Sbilancio.zNumDecimali = 2
        Me.Sbilancio.zPriorita = 0
        Me.Sbilancio.zRsData = ""
        Me.Sbilancio.zTipo = GetType(Decimal)
        Me.Sbilancio.zToolTipDescrizione = Nothing
        '
        'TotDare
        '
        Me.TotDare.BackColor = System.Drawing.Color.Transparent
        Me.TotDare.Location = New System.Drawing.Point(4, 4)
        Me.TotDare.Margin = New System.Windows.Forms.Padding(4)
        Me.TotDare.Name = "TotDare"
        Me.TotDare.Size = New System.Drawing.Size(146, 23)
        Me.TotDare.TabIndex = 34
        Me.TotDare.Value = ""
        Me.TotDare.zAllineaDx = True
        Me.TotDare.zCaption = "TotDare"
        Me.TotDare.zColoreBlu = False
        Me.TotDare.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.TotDare.zLunLabel = 65
        Me.TotDare.zMaiuscolo = False
        Me.TotDare.zMaxDecimali = -1
        Me.TotDare.zMaxLength = 32767
        Me.TotDare.zMultiLine = False
        Me.TotDare.zNomeCampoField = Nothing
        Me.TotDare.zNumDecimali = 2
        Me.TotDare.zPriorita = 0
        Me.TotDare.zRsData = ""
        Me.TotDare.zTipo = GetType(Decimal)
        Me.TotDare.zToolTipDescrizione = Nothing
        '
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(34, 90)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(829, 214)
        Me.GrigliaRigheMov.TabIndex = 74
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrigliaRigheMov.zCaption = "registrazione contabile"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheMov.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheMov.ZOrderBy = Nothing
        Me.GrigliaRigheMov.zOrdineDescrescente = False
        Me.GrigliaRigheMov.ZRecordSource = Nothing
        Me.GrigliaRigheMov.zSelezBluConAspRiga = True
        Me.GrigliaRigheMov.zSpessoreBordo = 1
        Me.GrigliaRigheMov.ZTabTemp = ""
        Me.GrigliaRigheMov.zTred = False
        Me.GrigliaRigheMov.zValoreIniziale = Nothing
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(909, 536)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "inserimento scadenze"
        Me.TabDati1.zVisible = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.ContoInte)
        Me.Frame5.Controls.Add(Me.CFPInte)
        Me.Frame5.Controls.Add(Me.LabelDA)
        Me.Frame5.Controls.Add(Me.LabelRegCorrelate)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.FrameRigaScad)
        Me.Frame5.Controls.Add(Me.ImportoTotale)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.Frame6)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.GrigliaRigheScad)
        Me.Frame5.Controls.Add(Me.NoRegCont)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.Contropartita)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.CausaleArt)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.Descrizione)
        Me.Frame5.Controls.Add(Me.PNuovaRigaScad)
        Me.Frame5.Controls.Add(Me.LabelPagamenti)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(896, 528)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = ""
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(347, 59)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 325
        Me.ArcDoc1.TabStop = False
        '
        'ContoInte
        '
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(185, 181)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(462, 23)
        Me.ContoInte.TabIndex = 106
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "ContoInte"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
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
        Me.ContoInte.zToolTipDescrizione = Nothing
        Me.ContoInte.zTrePt = True
        '
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(25, 181)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(100, 25)
        Me.CFPInte.TabIndex = 105
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "RtCombo"
        Me.CFPInte.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.CFPInte.zLunLabel = 76
        Me.CFPInte.zNomeCampoField = "CFP"
        Me.CFPInte.zPriorita = 5
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPInte.zRsData = "TaInte"
        Me.CFPInte.zT1Invisible = True
        '
        'LabelDA
        '
        Me.LabelDA.AutoSize = True
        Me.LabelDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelDA.Location = New System.Drawing.Point(123, 184)
        Me.LabelDA.Name = "LabelDA"
        Me.LabelDA.Size = New System.Drawing.Size(66, 17)
        Me.LabelDA.TabIndex = 324
        Me.LabelDA.Text = "(dddaaa)"
        Me.LabelDA.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        '
        'LabelRegCorrelate
        '
        Me.LabelRegCorrelate.Location = New System.Drawing.Point(459, 20)
        Me.LabelRegCorrelate.Name = "LabelRegCorrelate"
        Me.LabelRegCorrelate.Size = New System.Drawing.Size(434, 80)
        Me.LabelRegCorrelate.TabIndex = 319
        Me.LabelRegCorrelate.zBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelRegCorrelate.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.LabelRegCorrelate.zText = "LabelRegCorrelate"
        Me.LabelRegCorrelate.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(284, 302)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(495, 49)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "<- Normalmente è sufficiente inserire l'importo in questa casella e premere Salva" & _
            "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     In alternativa premere 'Inserimento manuale partita/scaden" & _
            "za'. "
        '
        'FrameRigaScad
        '
        Me.FrameRigaScad.Controls.Add(Me.DiSc)
        Me.FrameRigaScad.Controls.Add(Me.NSc)
        Me.FrameRigaScad.Controls.Add(Me.AutoScad)
        Me.FrameRigaScad.Controls.Add(Me.Saldo)
        Me.FrameRigaScad.Controls.Add(Me.nlScad)
        Me.FrameRigaScad.Controls.Add(Me.AP)
        Me.FrameRigaScad.Controls.Add(Me.pEliminaRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.TipoScad)
        Me.FrameRigaScad.Controls.Add(Me.pConfermaRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.PosiScad)
        Me.FrameRigaScad.Controls.Add(Me.DescrizioneScad)
        Me.FrameRigaScad.Controls.Add(Me.DataScad)
        Me.FrameRigaScad.Controls.Add(Me.ImportoScad)
        Me.FrameRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaScad.Location = New System.Drawing.Point(24, 426)
        Me.FrameRigaScad.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaScad.Name = "FrameRigaScad"
        Me.FrameRigaScad.Size = New System.Drawing.Size(838, 94)
        Me.FrameRigaScad.TabIndex = 20
        Me.FrameRigaScad.zCaption = "dati scadenza"
        Me.FrameRigaScad.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaScad.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaScad.zSpessoreBordo = 1
        Me.FrameRigaScad.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaScad.zTred = False
        '
        'DiSc
        '
        Me.DiSc.BackColor = System.Drawing.Color.Transparent
        Me.DiSc.Location = New System.Drawing.Point(553, 67)
        Me.DiSc.Name = "DiSc"
        Me.DiSc.Size = New System.Drawing.Size(36, 18)
        Me.DiSc.TabIndex = 522
        Me.DiSc.Value = ""
        Me.DiSc.zAllineaDx = False
        Me.DiSc.zCaption = "di"
        Me.DiSc.zColoreBlu = False
        Me.DiSc.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.DiSc.zLunLabel = 15
        Me.DiSc.zMaiuscolo = False
        Me.DiSc.zMaxDecimali = -1
        Me.DiSc.zMaxLength = 32767
        Me.DiSc.zMultiLine = False
        Me.DiSc.zNomeCampoField = ""
        Me.DiSc.zNumDecimali = 0
        Me.DiSc.zPriorita = 0
        Me.DiSc.zRsData = "TaRigheScad"
        Me.DiSc.zTipo = GetType(String)
        Me.DiSc.zToolTipDescrizione = Nothing
        '
        'NSc
        '
        Me.NSc.BackColor = System.Drawing.Color.Transparent
        Me.NSc.Location = New System.Drawing.Point(504, 68)
        Me.NSc.Name = "NSc"
        Me.NSc.Size = New System.Drawing.Size(49, 18)
        Me.NSc.TabIndex = 521
        Me.NSc.Value = ""
        Me.NSc.zAllineaDx = False
        Me.NSc.zCaption = "scad."
        Me.NSc.zColoreBlu = False
        Me.NSc.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.NSc.zLunLabel = 30
        Me.NSc.zMaiuscolo = False
        Me.NSc.zMaxDecimali = -1
        Me.NSc.zMaxLength = 32767
        Me.NSc.zMultiLine = False
        Me.NSc.zNomeCampoField = ""
        Me.NSc.zNumDecimali = 0
        Me.NSc.zPriorita = 0
        Me.NSc.zRsData = "TaRigheScad"
        Me.NSc.zTipo = GetType(String)
        Me.NSc.zToolTipDescrizione = Nothing
        '
        'AutoScad
        '
        Me.AutoScad.BackColor = System.Drawing.Color.Transparent
        Me.AutoScad.Enabled = False
        Me.AutoScad.Location = New System.Drawing.Point(397, 53)
        Me.AutoScad.Name = "AutoScad"
        Me.AutoScad.Size = New System.Drawing.Size(90, 33)
        Me.AutoScad.TabIndex = 119
        Me.AutoScad.Value = ""
        Me.AutoScad.zAllineaDx = False
        Me.AutoScad.zCaption = "scadenza creata in automatico"
        Me.AutoScad.zColoreBlu = False
        Me.AutoScad.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.AutoScad.zLunLabel = 100
        Me.AutoScad.zMaiuscolo = False
        Me.AutoScad.zMaxDecimali = -1
        Me.AutoScad.zMaxLength = 32767
        Me.AutoScad.zMultiLine = False
        Me.AutoScad.zNomeCampoField = "Auto"
        Me.AutoScad.zNumDecimali = 2
        Me.AutoScad.zPriorita = 0
        Me.AutoScad.zRsData = "TaRigheScad"
        Me.AutoScad.zTipo = GetType(Boolean)
        Me.AutoScad.zToolTipDescrizione = Nothing
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Enabled = False
        Me.Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Saldo.Location = New System.Drawing.Point(323, 53)
        Me.Saldo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(84, 32)
        Me.Saldo.TabIndex = 118
        Me.Saldo.Value = ""
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "scadenza saldata"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.Saldo.zLunLabel = 120
        Me.Saldo.zMaiuscolo = False
        Me.Saldo.zMaxDecimali = -1
        Me.Saldo.zMaxLength = 32767
        Me.Saldo.zMultiLine = False
        Me.Saldo.zNomeCampoField = Nothing
        Me.Saldo.zNumDecimali = 2
        Me.Saldo.zPriorita = 0
        Me.Saldo.zRsData = "TaRigheScad"
        Me.Saldo.zTipo = GetType(Boolean)
        Me.Saldo.zToolTipDescrizione = Nothing
        '
        'nlScad
        '
        Me.nlScad.BackColor = System.Drawing.Color.Transparent
        Me.nlScad.Enabled = False
        Me.nlScad.Location = New System.Drawing.Point(805, 15)
        Me.nlScad.Name = "nlScad"
        Me.nlScad.Size = New System.Drawing.Size(25, 20)
        Me.nlScad.TabIndex = 47
        Me.nlScad.Value = ""
        Me.nlScad.zAllineaDx = False
        Me.nlScad.zCaption = "nlScad"
        Me.nlScad.zColoreBlu = False
        Me.nlScad.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.nlScad.zLunLabel = 0
        Me.nlScad.zMaiuscolo = False
        Me.nlScad.zMaxDecimali = -1
        Me.nlScad.zMaxLength = 32767
        Me.nlScad.zMultiLine = False
        Me.nlScad.zNomeCampoField = "nl"
        Me.nlScad.zNumDecimali = 0
        Me.nlScad.zPriorita = 0
        Me.nlScad.zRsData = "TaRigheScad"
        Me.nlScad.zTipo = GetType(String)
        Me.nlScad.zToolTipDescrizione = Nothing
        '
        'AP
        '
        Me.AP.BackColor = System.Drawing.SystemColors.Control
        Me.AP.Location = New System.Drawing.Point(3, 15)
        Me.AP.Name = "AP"
        Me.AP.Size = New System.Drawing.Size(150, 23)
        Me.AP.TabIndex = 113
        Me.AP.Value = ""
        Me.AP.zAllineaDx = False
        Me.AP.zCaption = "RtCombo"
        Me.AP.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.AP.zLunLabel = 126
        Me.AP.zNomeCampoField = ""
        Me.AP.zPriorita = 0
        Me.AP.zRecordSource = "Select * from ScadenzeAP"
        Me.AP.zRsData = "TaRigheScad"
        Me.AP.zT1Invisible = True
        '
        'pEliminaRigaScad
        '
        Me.pEliminaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaScad.Location = New System.Drawing.Point(734, 59)
        Me.pEliminaRigaScad.Name = "pEliminaRigaScad"
        Me.pEliminaRigaScad.Size = New System.Drawing.Size(96, 27)
        Me.pEliminaRigaScad.TabIndex = 121
        Me.pEliminaRigaScad.Text = "Elimina riga"
        Me.pEliminaRigaScad.UseVisualStyleBackColor = True
        Me.pEliminaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.StdCancella
        Me.pEliminaRigaScad.zTred = False
        '
        'TipoScad
        '
        Me.TipoScad.BackColor = System.Drawing.Color.Transparent
        Me.TipoScad.Location = New System.Drawing.Point(164, 15)
        Me.TipoScad.Name = "TipoScad"
        Me.TipoScad.Size = New System.Drawing.Size(308, 23)
        Me.TipoScad.TabIndex = 114
        Me.TipoScad.Value = ""
        Me.TipoScad.zAllineaDx = False
        Me.TipoScad.zCaption = "Tipo scad."
        Me.TipoScad.zColoreBlu = False
        Me.TipoScad.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.TipoScad.zEsceAncheSeNonEsiste = False
        Me.TipoScad.zEventoBinocolo = False
        Me.TipoScad.zINIfile = ""
        Me.TipoScad.zLunCod = 60
        Me.TipoScad.zLunLabel = 75
        Me.TipoScad.zMaiuscolo = True
        Me.TipoScad.zMaxLength = 32767
        Me.TipoScad.zNomeCampoDescr = "Descrizione"
        Me.TipoScad.zNomeCampoDescr1 = ""
        Me.TipoScad.zNomeCampoField = "Tipo"
        Me.TipoScad.zNomeCampoIngresso = "Cod"
        Me.TipoScad.zObbligatorio = False
        Me.TipoScad.zOrderBy = "cod"
        Me.TipoScad.zOrdineDescrescente = False
        Me.TipoScad.zPriorita = 0
        Me.TipoScad.zRecordSource = "Select * from TipiPagamento"
        Me.TipoScad.zRsData = "TaRigheScad"
        Me.TipoScad.zSt = Nothing
        Me.TipoScad.zTipo = GetType(String)
        Me.TipoScad.zTitolo = "Ricerca tipi scadenze"
        Me.TipoScad.zToolTipDescrizione = Nothing
        Me.TipoScad.zTrePt = False
        '
        'pConfermaRigaScad
        '
        Me.pConfermaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaRigaScad.Location = New System.Drawing.Point(611, 59)
        Me.pConfermaRigaScad.Name = "pConfermaRigaScad"
        Me.pConfermaRigaScad.Size = New System.Drawing.Size(120, 28)
        Me.pConfermaRigaScad.TabIndex = 120
        Me.pConfermaRigaScad.Text = "Conferma riga"
        Me.pConfermaRigaScad.UseVisualStyleBackColor = True
        Me.pConfermaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.StdInserisci
        Me.pConfermaRigaScad.zTred = False
        '
        'PosiScad
        '
        Me.PosiScad.BackColor = System.Drawing.Color.Transparent
        Me.PosiScad.Enabled = False
        Me.PosiScad.Location = New System.Drawing.Point(805, 32)
        Me.PosiScad.Name = "PosiScad"
        Me.PosiScad.Size = New System.Drawing.Size(25, 21)
        Me.PosiScad.TabIndex = 12
        Me.PosiScad.Value = ""
        Me.PosiScad.zAllineaDx = False
        Me.PosiScad.zCaption = "PosiScad"
        Me.PosiScad.zColoreBlu = False
        Me.PosiScad.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.PosiScad.zLunLabel = 0
        Me.PosiScad.zMaiuscolo = False
        Me.PosiScad.zMaxDecimali = -1
        Me.PosiScad.zMaxLength = 32767
        Me.PosiScad.zMultiLine = False
        Me.PosiScad.zNomeCampoField = "Posi"
        Me.PosiScad.zNumDecimali = 0
        Me.PosiScad.zPriorita = 0
        Me.PosiScad.zRsData = "TaRigheScad"
        Me.PosiScad.zTipo = GetType(String)
        Me.PosiScad.zToolTipDescrizione = Nothing
        '
        'DescrizioneScad
        '
        Me.DescrizioneScad.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneScad.Location = New System.Drawing.Point(13, 53)
        Me.DescrizioneScad.Name = "DescrizioneScad"
        Me.DescrizioneScad.Size = New System.Drawing.Size(284, 33)
        Me.DescrizioneScad.TabIndex = 117
        Me.DescrizioneScad.Value = ""
        Me.DescrizioneScad.zAllineaDx = False
        Me.DescrizioneScad.zCaption = "Descrizione"
        Me.DescrizioneScad.zColoreBlu = False
        Me.DescrizioneScad.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.DescrizioneScad.zLunLabel = 80
        Me.DescrizioneScad.zMaiuscolo = False
        Me.DescrizioneScad.zMaxDecimali = -1
        Me.DescrizioneScad.zMaxLength = 32767
        Me.DescrizioneScad.zMultiLine = True
        Me.DescrizioneScad.zNomeCampoField = "Descrizione"
        Me.DescrizioneScad.zNumDecimali = 0
        Me.DescrizioneScad.zPriorita = 0
        Me.DescrizioneScad.zRsData = "TaRigheScad"
        Me.DescrizioneScad.zTipo = GetType(String)
        Me.DescrizioneScad.zToolTipDescrizione = Nothing
        '
        'DataScad
        '
        Me.DataScad.BackColor = System.Drawing.Color.Transparent
        Me.DataScad.Location = New System.Drawing.Point(478, 17)
        Me.DataScad.Name = "DataScad"
        Me.DataScad.Size = New System.Drawing.Size(142, 23)
        Me.DataScad.TabIndex = 115
        Me.DataScad.Value = ""
        Me.DataScad.zAllineaDx = False
        Me.DataScad.zCaption = "Data scad."
        Me.DataScad.zColoreBlu = False
        Me.DataScad.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.DataScad.zLunLabel = 80
        Me.DataScad.zMaiuscolo = False
        Me.DataScad.zMaxDecimali = -1
        Me.DataScad.zMaxLength = 32767
        Me.DataScad.zMultiLine = False
        Me.DataScad.zNomeCampoField = Nothing
        Me.DataScad.zNumDecimali = 0
        Me.DataScad.zPriorita = 0
        Me.DataScad.zRsData = "TaRigheScad"
        Me.DataScad.zTipo = GetType(Date)
        Me.DataScad.zToolTipDescrizione = Nothing
        '
        'ImportoScad
        '
        Me.ImportoScad.BackColor = System.Drawing.Color.Transparent
        Me.ImportoScad.Location = New System.Drawing.Point(629, 17)
        Me.ImportoScad.Name = "ImportoScad"
        Me.ImportoScad.Size = New System.Drawing.Size(138, 23)
        Me.ImportoScad.TabIndex = 116
        Me.ImportoScad.Value = ""
        Me.ImportoScad.zAllineaDx = False
        Me.ImportoScad.zCaption = "Importo"
        Me.ImportoScad.zColoreBlu = False
        Me.ImportoScad.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.ImportoScad.zLunLabel = 55
        Me.ImportoScad.zMaiuscolo = False
        Me.ImportoScad.zMaxDecimali = -1
        Me.ImportoScad.zMaxLength = 32767
        Me.ImportoScad.zMultiLine = False
        Me.ImportoScad.zNomeCampoField = "importo"
        Me.ImportoScad.zNumDecimali = 0
        Me.ImportoScad.zPriorita = 0
        Me.ImportoScad.zRsData = "TaRigheScad"
        Me.ImportoScad.zTipo = GetType(String)
        Me.ImportoScad.zToolTipDescrizione = Nothing
        '
        'ImportoTotale
        '
        Me.ImportoTotale.BackColor = System.Drawing.Color.Transparent
        Me.ImportoTotale.Location = New System.Drawing.Point(24, 302)
        Me.ImportoTotale.Name = "ImportoTotale"
        Me.ImportoTotale.Size = New System.Drawing.Size(254, 24)
        Me.ImportoTotale.TabIndex = 110
        Me.ImportoTotale.Value = ""
        Me.ImportoTotale.zAllineaDx = False
        Me.ImportoTotale.zCaption = "Importo"
        Me.ImportoTotale.zColoreBlu = False
        Me.ImportoTotale.zDimensione = BrariZa.Varie.Dimensioni.StMedio
        Me.ImportoTotale.zLunLabel = 160
        Me.ImportoTotale.zMaiuscolo = False
        Me.ImportoTotale.zMaxDecimali = -1
        Me.ImportoTotale.zMaxLength = 32767
        Me.ImportoTotale.zMultiLine = False
        Me.ImportoTotale.zNomeCampoField = "importo"
        Me.ImportoTotale.zNumDecimali = 2
        Me.ImportoTotale.zPriorita = 0
        Me.ImportoTotale.zRsData = ""
        Me.ImportoTotale.zTipo = GetType(Decimal)
        Me.ImportoTotale.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(24, 16)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(407, 40)
        Me.McHelp2.TabIndex = 112
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sull'Inserimento manuale saldi apertura, scadenze, part" & _
            "ite aperte "
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.McHelp2.zFileDaAprire = "RegistrazManualeScadenze-McHelp.html#Dati"
        '
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(24, 82)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(234, 23)
        Me.NProt.TabIndex = 100
        Me.NProt.Value = ""
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N. Protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.NProt.zLunLabel = 160
        Me.NProt.zMaiuscolo = False
        Me.NProt.zMaxDecimali = -1
        Me.NProt.zMaxLength = 32767
        Me.NProt.zMultiLine = False
        Me.NProt.zNomeCampoField = "NProt"
        Me.NProt.zNumDecimali = 0
        Me.NProt.zPriorita = 0
        Me.NProt.zRsData = "TaInte"
        Me.NProt.zTipo = GetType(String)
        Me.NProt.zToolTipDescrizione = Nothing
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.pImpostaPagamento_e_scadenze)
        Me.Frame6.Controls.Add(Me.Pagamento)
        Me.Frame6.Controls.Add(Me.ImportoPerScadenze)
        Me.Frame6.Controls.Add(Me.TotScad)
        Me.Frame6.Controls.Add(Me.Anno)
        Me.Frame6.Controls.Add(Me.Riva)
        Me.Frame6.Controls.Add(Me.TotDaPagare)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(574, 232)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(256, 70)
        Me.Frame6.TabIndex = 109
        Me.Frame6.Visible = False
        Me.Frame6.zCaption = "creazione scadenze in base alle impostazioni del codice pagamento"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'pImpostaPagamento_e_scadenze
        '
        Me.pImpostaPagamento_e_scadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pImpostaPagamento_e_scadenze.ForeColor = System.Drawing.Color.Black
        Me.pImpostaPagamento_e_scadenze.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImpostaPagamento_e_scadenze.Location = New System.Drawing.Point(135, 43)
        Me.pImpostaPagamento_e_scadenze.Name = "pImpostaPagamento_e_scadenze"
        Me.pImpostaPagamento_e_scadenze.Size = New System.Drawing.Size(98, 24)
        Me.pImpostaPagamento_e_scadenze.TabIndex = 73
        Me.pImpostaPagamento_e_scadenze.Text = "crea scadenze"
        Me.pImpostaPagamento_e_scadenze.UseVisualStyleBackColor = True
        Me.pImpostaPagamento_e_scadenze.zTipo = BrariZa.Bottone.TipiBottone.StdAltro
        Me.pImpostaPagamento_e_scadenze.zTred = False
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(3, 12)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(360, 24)
        Me.Pagamento.TabIndex = 72
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.Pagamento.zEsceAncheSeNonEsiste = False
        Me.Pagamento.zEventoBinocolo = False
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 30
        Me.Pagamento.zLunLabel = 60
        Me.Pagamento.zMaiuscolo = True
        Me.Pagamento.zMaxLength = 32767
        Me.Pagamento.zNomeCampoDescr = "Descrizione"
        Me.Pagamento.zNomeCampoDescr1 = ""
        Me.Pagamento.zNomeCampoField = ""
        Me.Pagamento.zNomeCampoIngresso = "Cod"
        Me.Pagamento.zObbligatorio = False
        Me.Pagamento.zOrderBy = "cod"
        Me.Pagamento.zOrdineDescrescente = False
        Me.Pagamento.zPriorita = 0
        Me.Pagamento.zRecordSource = "Select * from pagamento"
        Me.Pagamento.zRsData = "Tainte"
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = ""
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = True
        '
        'ImportoPerScadenze
        '
        Me.ImportoPerScadenze.BackColor = System.Drawing.Color.Transparent
        Me.ImportoPerScadenze.Location = New System.Drawing.Point(3, 37)
        Me.ImportoPerScadenze.Name = "ImportoPerScadenze"
        Me.ImportoPerScadenze.Size = New System.Drawing.Size(126, 20)
        Me.ImportoPerScadenze.TabIndex = 79
        Me.ImportoPerScadenze.Value = ""
        Me.ImportoPerScadenze.zAllineaDx = False
        Me.ImportoPerScadenze.zCaption = "Importo"
        Me.ImportoPerScadenze.zColoreBlu = False
        Me.ImportoPerScadenze.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.ImportoPerScadenze.zLunLabel = 60
        Me.ImportoPerScadenze.zMaiuscolo = False
        Me.ImportoPerScadenze.zMaxDecimali = -1
        Me.ImportoPerScadenze.zMaxLength = 32767
        Me.ImportoPerScadenze.zMultiLine = False
        Me.ImportoPerScadenze.zNomeCampoField = Nothing
        Me.ImportoPerScadenze.zNumDecimali = 2
        Me.ImportoPerScadenze.zPriorita = 0
        Me.ImportoPerScadenze.zRsData = ""
        Me.ImportoPerScadenze.zTipo = GetType(Decimal)
        Me.ImportoPerScadenze.zToolTipDescrizione = Nothing
        '
        'TotScad
        '
        Me.TotScad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotScad.Location = New System.Drawing.Point(146, -2)
        Me.TotScad.Name = "TotScad"
        Me.TotScad.Size = New System.Drawing.Size(155, 16)
        Me.TotScad.TabIndex = 111
        Me.TotScad.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotScad.Visible = False
        Me.TotScad.zCaption = "totale scadenze"
        Me.TotScad.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.TotScad.ZLarghezza = 0
        Me.TotScad.zMaschera = "#,###,##0.00"
        Me.TotScad.zNoBordo = False
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(224, -43)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(75, 20)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = True
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.Anno.zLunLabel = 40
        Me.Anno.zMaiuscolo = False
        Me.Anno.zMaxDecimali = -1
        Me.Anno.zMaxLength = 32767
        Me.Anno.zMultiLine = False
        Me.Anno.zNomeCampoField = Nothing
        Me.Anno.zNumDecimali = 0
        Me.Anno.zPriorita = 0
        Me.Anno.zRsData = "TaInte"
        Me.Anno.zTipo = GetType(Short)
        Me.Anno.zToolTipDescrizione = Nothing
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(233, -64)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(68, 20)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.Visible = False
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.Riva.zLunLabel = 30
        Me.Riva.zMaiuscolo = False
        Me.Riva.zMaxDecimali = -1
        Me.Riva.zMaxLength = 4
        Me.Riva.zMultiLine = False
        Me.Riva.zNomeCampoField = Nothing
        Me.Riva.zNumDecimali = 2
        Me.Riva.zPriorita = 0
        Me.Riva.zRsData = "tainte"
        Me.Riva.zTipo = GetType(String)
        Me.Riva.zToolTipDescrizione = Nothing
        '
        'TotDaPagare
        '
        Me.TotDaPagare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDaPagare.ForeColor = System.Drawing.Color.Black
        Me.TotDaPagare.Location = New System.Drawing.Point(159, -16)
        Me.TotDaPagare.Name = "TotDaPagare"
        Me.TotDaPagare.Size = New System.Drawing.Size(142, 16)
        Me.TotDaPagare.TabIndex = 110
        Me.TotDaPagare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDaPagare.Visible = False
        Me.TotDaPagare.zCaption = "totale dovuto"
        Me.TotDaPagare.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.TotDaPagare.ZLarghezza = 0
        Me.TotDaPagare.zMaschera = "#,###,##0.00"
        Me.TotDaPagare.zNoBordo = False
        '
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(255, 82)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(40, 23)
        Me.Est.TabIndex = 101
        Me.Est.Value = ""
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.Est.zLunLabel = 10
        Me.Est.zMaiuscolo = True
        Me.Est.zMaxDecimali = -1
        Me.Est.zMaxLength = 32767
        Me.Est.zMultiLine = False
        Me.Est.zNomeCampoField = "Est"
        Me.Est.zNumDecimali = 0
        Me.Est.zPriorita = 0
        Me.Est.zRsData = "TaInte"
        Me.Est.zTipo = GetType(String)
        Me.Est.zToolTipDescrizione = Nothing
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(24, 353)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(838, 67)
        Me.GrigliaRigheScad.TabIndex = 111
        Me.GrigliaRigheScad.zAbilitaCerca = True
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = ""
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSelezBluConAspRiga = True
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'NoRegCont
        '
        Me.NoRegCont.BackColor = System.Drawing.Color.Transparent
        Me.NoRegCont.Location = New System.Drawing.Point(284, 106)
        Me.NoRegCont.Name = "NoRegCont"
        Me.NoRegCont.Size = New System.Drawing.Size(227, 23)
        Me.NoRegCont.TabIndex = 81
        Me.NoRegCont.Value = ""
        Me.NoRegCont.zAllineaDx = False
        Me.NoRegCont.zCaption = "non creo la registrazione contabile"
        Me.NoRegCont.zColoreBlu = False
        Me.NoRegCont.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.NoRegCont.zLunLabel = 100
        Me.NoRegCont.zMaiuscolo = False
        Me.NoRegCont.zMaxDecimali = -1
        Me.NoRegCont.zMaxLength = 32767
        Me.NoRegCont.zMultiLine = False
        Me.NoRegCont.zNomeCampoField = Nothing
        Me.NoRegCont.zNumDecimali = 2
        Me.NoRegCont.zPriorita = 0
        Me.NoRegCont.zRsData = ""
        Me.NoRegCont.zTipo = GetType(Boolean)
        Me.NoRegCont.zToolTipDescrizione = Nothing
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(720, 118)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(59, 20)
        Me.Articolo.TabIndex = 11
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = False
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.Articolo.zLunLabel = 30
        Me.Articolo.zMaiuscolo = False
        Me.Articolo.zMaxDecimali = -1
        Me.Articolo.zMaxLength = 32767
        Me.Articolo.zMultiLine = False
        Me.Articolo.zNomeCampoField = ""
        Me.Articolo.zNumDecimali = 0
        Me.Articolo.zPriorita = 0
        Me.Articolo.zRsData = "TaInte"
        Me.Articolo.zTipo = GetType(String)
        Me.Articolo.zToolTipDescrizione = Nothing
        '
        'Contropartita
        '
        Me.Contropartita.BackColor = System.Drawing.Color.Transparent
        Me.Contropartita.Location = New System.Drawing.Point(25, 156)
        Me.Contropartita.Name = "Contropartita"
        Me.Contropartita.Size = New System.Drawing.Size(622, 23)
        Me.Contropartita.TabIndex = 104
        Me.Contropartita.Value = ""
        Me.Contropartita.zAllineaDx = False
        Me.Contropartita.zCaption = "Contropartita (dddaaaa)"
        Me.Contropartita.zColoreBlu = False
        Me.Contropartita.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.Contropartita.zEsceAncheSeNonEsiste = False
        Me.Contropartita.zEventoBinocolo = True
        Me.Contropartita.zINIfile = "InserimManualeScadenze,Contropartita"
        Me.Contropartita.zLunCod = 90
        Me.Contropartita.zLunLabel = 160
        Me.Contropartita.zMaiuscolo = True
        Me.Contropartita.zMaxLength = 32767
        Me.Contropartita.zNomeCampoDescr = "Descrizione1"
        Me.Contropartita.zNomeCampoDescr1 = ""
        Me.Contropartita.zNomeCampoField = ""
        Me.Contropartita.zNomeCampoIngresso = "cod"
        Me.Contropartita.zObbligatorio = False
        Me.Contropartita.zOrderBy = "cod"
        Me.Contropartita.zOrdineDescrescente = False
        Me.Contropartita.zPriorita = 0
        Me.Contropartita.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Contropartita.zRsData = ""
        Me.Contropartita.zSt = Nothing
        Me.Contropartita.zTipo = GetType(String)
        Me.Contropartita.zTitolo = "Ricerca conti"
        Me.Contropartita.zToolTipDescrizione = Nothing
        Me.Contropartita.zTrePt = True
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(25, 106)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(253, 23)
        Me.Data.TabIndex = 102
        Me.Data.Value = ""
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data Registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.Data.zLunLabel = 160
        Me.Data.zMaiuscolo = False
        Me.Data.zMaxDecimali = -1
        Me.Data.zMaxLength = 32767
        Me.Data.zMultiLine = False
        Me.Data.zNomeCampoField = "Dt"
        Me.Data.zNumDecimali = 0
        Me.Data.zPriorita = 0
        Me.Data.zRsData = "TaInte"
        Me.Data.zTipo = GetType(Date)
        Me.Data.zToolTipDescrizione = Nothing
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(25, 131)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(622, 23)
        Me.CausaleArt.TabIndex = 103
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 90
        Me.CausaleArt.zLunLabel = 160
        Me.CausaleArt.zMaiuscolo = True
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = "CausaleArt"
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = False
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = False
        Me.CausaleArt.zPriorita = 0
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "tainte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Inrerrogazione causali contabilii"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = True
        '
        'DtDoc
        '
        Me.DtDoc.BackColor = System.Drawing.Color.Transparent
        Me.DtDoc.Location = New System.Drawing.Point(24, 232)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(254, 23)
        Me.DtDoc.TabIndex = 108
        Me.DtDoc.Value = ""
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data fattura/documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.DtDoc.zLunLabel = 160
        Me.DtDoc.zMaiuscolo = False
        Me.DtDoc.zMaxDecimali = -1
        Me.DtDoc.zMaxLength = 32767
        Me.DtDoc.zMultiLine = False
        Me.DtDoc.zNomeCampoField = Nothing
        Me.DtDoc.zNumDecimali = 0
        Me.DtDoc.zPriorita = 0
        Me.DtDoc.zRsData = "TaInte"
        Me.DtDoc.zTipo = GetType(Date)
        Me.DtDoc.zToolTipDescrizione = Nothing
        '
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(24, 208)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(254, 23)
        Me.NDoc.TabIndex = 107
        Me.NDoc.Value = ""
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N.fattura/documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.NDoc.zLunLabel = 160
        Me.NDoc.zMaiuscolo = False
        Me.NDoc.zMaxDecimali = -1
        Me.NDoc.zMaxLength = 32767
        Me.NDoc.zMultiLine = False
        Me.NDoc.zNomeCampoField = ""
        Me.NDoc.zNumDecimali = 0
        Me.NDoc.zPriorita = 0
        Me.NDoc.zRsData = "TaInte"
        Me.NDoc.zTipo = GetType(String)
        Me.NDoc.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(25, 258)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(413, 38)
        Me.Descrizione.TabIndex = 109
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.Descrizione.zLunLabel = 160
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'PNuovaRigaScad
        '
        Me.PNuovaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PNuovaRigaScad.ForeColor = System.Drawing.Color.Black
        Me.PNuovaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaScad.Location = New System.Drawing.Point(24, 426)
        Me.PNuovaRigaScad.Name = "PNuovaRigaScad"
        Me.PNuovaRigaScad.Size = New System.Drawing.Size(160, 43)
        Me.PNuovaRigaScad.TabIndex = 112
        Me.PNuovaRigaScad.Text = "Inserimento manuale partita/scadenza"
        Me.PNuovaRigaScad.UseVisualStyleBackColor = True
        Me.PNuovaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.StdNessuno
        Me.PNuovaRigaScad.zTred = False
        '
        'LabelPagamenti
        '
        Me.LabelPagamenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPagamenti.Location = New System.Drawing.Point(490, 430)
        Me.LabelPagamenti.Name = "LabelPagamenti"
        Me.LabelPagamenti.Size = New System.Drawing.Size(358, 71)
        Me.LabelPagamenti.TabIndex = 108
        Me.LabelPagamenti.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPagamenti.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.LabelPagamenti.zText = "LabelPagamenti"
        Me.LabelPagamenti.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.APX)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Controls.Add(Me.RIvaX)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(913, 586)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(470, 15)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 98
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e mov" & _
            "imen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 15)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(392, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.McHelp1.zFileDaAprire = "RegistrazManualeScadenze-McHelp.html"
        '
        'APX
        '
        Me.APX.BackColor = System.Drawing.SystemColors.Control
        Me.APX.Location = New System.Drawing.Point(45, 110)
        Me.APX.Name = "APX"
        Me.APX.Size = New System.Drawing.Size(365, 24)
        Me.APX.TabIndex = 1
        Me.APX.Value = ""
        Me.APX.zAllineaDx = False
        Me.APX.zCaption = "Scadenze attive o passive"
        Me.APX.zDimensione = BrariZa.Varie.Dimensioni.StMedio
        Me.APX.zLunLabel = 185
        Me.APX.zNomeCampoField = ""
        Me.APX.zPriorita = 0
        Me.APX.zRecordSource = "Select * from ScadenzeAP where cod<>'T'"
        Me.APX.zRsData = ""
        Me.APX.zT1Invisible = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(45, 81)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(106, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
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
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(703, 85)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(174, 30)
        Me.RIvaX.TabIndex = 37
        Me.RIvaX.Value = ""
        Me.RIvaX.Visible = False
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Selezionare registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.StNormale
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 60
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = False
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from RegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = ""
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 148)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(808, 236)
        Me.Frame1.TabIndex = 2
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
        Me.PNuovo.Location = New System.Drawing.Point(31, 14)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(188, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuova registrazione"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.StdNuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.NprotX)
        Me.Frame3.Controls.Add(Me.LabelDescrArt)
        Me.Frame3.Controls.Add(Me.NprotEst)
        Me.Frame3.Controls.Add(Me.ArticoloX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(15, 66)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(778, 140)
        Me.Frame3.TabIndex = 4
        Me.Frame3.zCaption = "apri registrazione già inserita"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(21, 81)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(171, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri registrazione"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.StdApri
        Me.PApri.zTred = False
        '
        'NprotX
        '
        Me.NprotX.BackColor = System.Drawing.Color.Transparent
        Me.NprotX.Location = New System.Drawing.Point(178, 30)
        Me.NprotX.Margin = New System.Windows.Forms.Padding(4)
        Me.NprotX.Name = "NprotX"
        Me.NprotX.Size = New System.Drawing.Size(24, 24)
        Me.NprotX.TabIndex = 6
        Me.NprotX.Value = ""
        Me.NprotX.zAllineaDx = True
        Me.NprotX.zCaption = "N.Protocollo"
        Me.NprotX.zColoreBlu = False
        Me.NprotX.zDimensione = BrariZa.Varie.Dimensioni.StMedio
        Me.NprotX.zEsceAncheSeNonEsiste = False
        Me.NprotX.zEventoBinocolo = False
        Me.NprotX.zINIfile = ""
        Me.NprotX.zLunCod = 0
        Me.NprotX.zLunLabel = 0
        Me.NprotX.zMaiuscolo = True
        Me.NprotX.zMaxLength = 32767
        Me.NprotX.zNomeCampoDescr = "Causale"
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
        'LabelDescrArt
        '
        Me.LabelDescrArt.Location = New System.Drawing.Point(214, 19)
        Me.LabelDescrArt.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(416, 100)
        Me.LabelDescrArt.TabIndex = 44
        Me.LabelDescrArt.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDescrArt.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
        Me.LabelDescrArt.zText = "Label1"
        Me.LabelDescrArt.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NprotEst
        '
        Me.NprotEst.BackColor = System.Drawing.Color.Transparent
        Me.NprotEst.Location = New System.Drawing.Point(21, 30)
        Me.NprotEst.Name = "NprotEst"
        Me.NprotEst.Size = New System.Drawing.Size(156, 23)
        Me.NprotEst.TabIndex = 5
        Me.NprotEst.Value = ""
        Me.NprotEst.zAllineaDx = False
        Me.NprotEst.zCaption = "N.Protocollo"
        Me.NprotEst.zColoreBlu = False
        Me.NprotEst.zDimensione = BrariZa.Varie.Dimensioni.StSottoCodice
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
        'ArticoloX
        '
        Me.ArticoloX.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloX.Location = New System.Drawing.Point(619, 7)
        Me.ArticoloX.Margin = New System.Windows.Forms.Padding(4)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(157, 36)
        Me.ArticoloX.TabIndex = 8
        Me.ArticoloX.Value = ""
        Me.ArticoloX.zAllineaDx = True
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.StNote
        Me.ArticoloX.zEsceAncheSeNonEsiste = False
        Me.ArticoloX.zEventoBinocolo = False
        Me.ArticoloX.zINIfile = ""
        Me.ArticoloX.zLunCod = 50
        Me.ArticoloX.zLunLabel = 80
        Me.ArticoloX.zMaiuscolo = True
        Me.ArticoloX.zMaxLength = 32767
        Me.ArticoloX.zNomeCampoDescr = "Causale"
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
        Me.ArticoloX.zToolTipDescrizione = Nothing
        Me.ArticoloX.zTrePt = False
        '
        'RegistrazManualeScadenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 609)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RegistrazManualeScadenze"
        Me.Tag = "NOTAB"
        Me.Text = "Inserimento manuale saldi apertura e scadenze (NI)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameTotali.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.FrameRigaScad.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
