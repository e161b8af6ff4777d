Partial Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioniPrimaNota))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame()
        Me.ForzaAfrticolo = New System.Windows.Forms.Button()
        Me.SalvoRegistrazionePreimpostata = New System.Windows.Forms.CheckBox()
        Me.ContropAutomatiche = New BrariZa.iDatiText()
        Me.LabelCausale = New BrariZa.LabelMultiLine()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Articolo = New BrariZa.iDatiText()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.LabelRegCorrelate = New BrariZa.LabelMultiLine()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.FrameRigaMov = New BrariZa.Frame()
        Me.pInserisciSaldo = New System.Windows.Forms.Button()
        Me.CdCR1 = New BrariZa.Rt()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.Posi = New BrariZa.iDatiText()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.Ant = New BrariZa.iDatiText()
        Me.ContoR1 = New BrariZa.Rt()
        Me.InserisciSbilancio = New System.Windows.Forms.Button()
        Me.AntFatt = New BrariZa.iDatiText()
        Me.ImpoDare = New BrariZa.iDatiText()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.cfpR1 = New BrariZa.RtCombo()
        Me.DescrizioneMov = New BrariZa.iDatiText()
        Me.nl = New BrariZa.iDatiText()
        Me.FrameControp = New BrariZa.Frame()
        Me.DiversiControp = New BrariZa.iDatiText()
        Me.CfpControp = New BrariZa.RtCombo()
        Me.ContoControp = New BrariZa.Rt()
        Me.pEliminaRiga = New BrariZa.Bottone(Me.components)
        Me.PConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.ImpoAvere = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.NProt = New BrariZa.iDatiText()
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.Est = New BrariZa.iDatiText()
        Me.GrigliaRigheMov = New BrariZa.GrigliaX()
        Me.CausaleArt = New BrariZa.Rt()
        Me.DtDoc = New BrariZa.iDatiText()
        Me.Data = New BrariZa.iDatiText()
        Me.Sbilancio = New BrariZa.McTotali()
        Me.NDoc = New BrariZa.iDatiText()
        Me.TotAvere = New BrariZa.McTotali()
        Me.Riva = New BrariZa.iDatiText()
        Me.TotDare = New BrariZa.McTotali()
        Me.Frame2 = New BrariZa.Frame()
        Me.CfpA = New BrariZa.iDatiText()
        Me.CfpD = New BrariZa.iDatiText()
        Me.ContoD = New BrariZa.iDatiText()
        Me.ContoA = New BrariZa.iDatiText()
        Me.Anno = New BrariZa.iDatiText()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Frame3 = New BrariZa.Frame()
        Me.LabelDescrArt = New BrariZa.LabelMultiLine()
        Me.NprotEst = New BrariZa.iDatiText()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.ArticoloX = New BrariZa.Rt()
        Me.NprotX = New BrariZa.Rt()
        Me.FrameRiprotocollo = New BrariZa.Frame()
        Me.McHelp6 = New BrariZa.McHelp()
        Me.PConfermaRiprot = New BrariZa.Bottone(Me.components)
        Me.RiprotAaNProt = New BrariZa.Rt()
        Me.RiprotDaNProt = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.Frame1 = New BrariZa.Frame()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.pNuovo = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameRigaMov.SuspendLayout()
        Me.FrameControp.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FrameRiprotocollo.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(935, 623)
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
        Me.TabInserimentoDati.Size = New System.Drawing.Size(931, 600)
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
        Me.PElimina.Location = New System.Drawing.Point(818, 563)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 401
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
        Me.PConferma.Location = New System.Drawing.Point(706, 563)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 400
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(0, 0)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(931, 596)
        Me.TabControlInserimentoDati.TabIndex = 5
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 45
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(927, 573)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = ""
        Me.TabDati1.zVisible = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.ForzaAfrticolo)
        Me.Frame5.Controls.Add(Me.SalvoRegistrazionePreimpostata)
        Me.Frame5.Controls.Add(Me.ContropAutomatiche)
        Me.Frame5.Controls.Add(Me.LabelCausale)
        Me.Frame5.Controls.Add(Me.Button1)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.LabelRegCorrelate)
        Me.Frame5.Controls.Add(Me.McHelp3)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.FrameRigaMov)
        Me.Frame5.Controls.Add(Me.Descrizione)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.PNuovaRiga)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame5.Controls.Add(Me.CausaleArt)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.Sbilancio)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.TotAvere)
        Me.Frame5.Controls.Add(Me.Riva)
        Me.Frame5.Controls.Add(Me.TotDare)
        Me.Frame5.Controls.Add(Me.Frame2)
        Me.Frame5.Controls.Add(Me.Anno)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(917, 565)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = ""
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'ForzaAfrticolo
        '
        Me.ForzaAfrticolo.Location = New System.Drawing.Point(901, 4)
        Me.ForzaAfrticolo.Name = "ForzaAfrticolo"
        Me.ForzaAfrticolo.Size = New System.Drawing.Size(11, 18)
        Me.ForzaAfrticolo.TabIndex = 327
        Me.ForzaAfrticolo.Text = "Forza numero registrazione (articolo)"
        Me.ForzaAfrticolo.UseVisualStyleBackColor = True
        '
        'SalvoRegistrazionePreimpostata
        '
        Me.SalvoRegistrazionePreimpostata.AutoSize = True
        Me.SalvoRegistrazionePreimpostata.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvoRegistrazionePreimpostata.Location = New System.Drawing.Point(510, 550)
        Me.SalvoRegistrazionePreimpostata.Name = "SalvoRegistrazionePreimpostata"
        Me.SalvoRegistrazionePreimpostata.Size = New System.Drawing.Size(184, 16)
        Me.SalvoRegistrazionePreimpostata.TabIndex = 326
        Me.SalvoRegistrazionePreimpostata.Text = "Salvo come registrazione preimpostata"
        Me.SalvoRegistrazionePreimpostata.UseVisualStyleBackColor = True
        '
        'ContropAutomatiche
        '
        Me.ContropAutomatiche.BackColor = System.Drawing.Color.Transparent
        Me.ContropAutomatiche.Location = New System.Drawing.Point(728, 194)
        Me.ContropAutomatiche.Name = "ContropAutomatiche"
        Me.ContropAutomatiche.Size = New System.Drawing.Size(174, 23)
        Me.ContropAutomatiche.TabIndex = 200
        Me.ContropAutomatiche.Value = ""
        Me.ContropAutomatiche.zAllineaDx = False
        Me.ContropAutomatiche.zCaption = "contropartite automatiche"
        Me.ContropAutomatiche.zColoreBlu = False
        Me.ContropAutomatiche.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        'LabelCausale
        '
        Me.LabelCausale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelCausale.Location = New System.Drawing.Point(149, 130)
        Me.LabelCausale.Name = "LabelCausale"
        Me.LabelCausale.Size = New System.Drawing.Size(764, 18)
        Me.LabelCausale.TabIndex = 202
        Me.LabelCausale.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelCausale.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.LabelCausale.zText = "LabelCausale"
        Me.LabelCausale.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(636, 187)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 23)
        Me.Button1.TabIndex = 325
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(808, 2)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(87, 20)
        Me.Articolo.TabIndex = 11
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = True
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Articolo.zLunLabel = 40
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
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(301, 55)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 324
        Me.ArcDoc1.TabStop = False
        '
        'LabelRegCorrelate
        '
        Me.LabelRegCorrelate.Location = New System.Drawing.Point(594, 29)
        Me.LabelRegCorrelate.Name = "LabelRegCorrelate"
        Me.LabelRegCorrelate.Size = New System.Drawing.Size(311, 63)
        Me.LabelRegCorrelate.TabIndex = 318
        Me.LabelRegCorrelate.zBackColor = System.Drawing.Color.White
        Me.LabelRegCorrelate.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelRegCorrelate.zText = "LabelRegCorrelate"
        Me.LabelRegCorrelate.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(728, 164)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(180, 30)
        Me.McHelp3.TabIndex = 80
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "istruzioni sulle contropartite automatiche"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp3.zFileDaAprire = "RegistrazioniPrimaNota-McHelp.html#ContropAuto"
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(15, 4)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(278, 40)
        Me.McHelp2.TabIndex = 79
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sulle registrazioni in partita  doppia"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp2.zFileDaAprire = "RegistrazioniPrimaNota-McHelp.html#Dati"
        '
        'FrameRigaMov
        '
        Me.FrameRigaMov.Controls.Add(Me.pInserisciSaldo)
        Me.FrameRigaMov.Controls.Add(Me.CdCR1)
        Me.FrameRigaMov.Controls.Add(Me.Label12)
        Me.FrameRigaMov.Controls.Add(Me.Posi)
        Me.FrameRigaMov.Controls.Add(Me.McHelp4)
        Me.FrameRigaMov.Controls.Add(Me.Ant)
        Me.FrameRigaMov.Controls.Add(Me.ContoR1)
        Me.FrameRigaMov.Controls.Add(Me.InserisciSbilancio)
        Me.FrameRigaMov.Controls.Add(Me.AntFatt)
        Me.FrameRigaMov.Controls.Add(Me.ImpoDare)
        Me.FrameRigaMov.Controls.Add(Me.Label2)
        Me.FrameRigaMov.Controls.Add(Me.Label1)
        Me.FrameRigaMov.Controls.Add(Me.cfpR1)
        Me.FrameRigaMov.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaMov.Controls.Add(Me.nl)
        Me.FrameRigaMov.Controls.Add(Me.FrameControp)
        Me.FrameRigaMov.Controls.Add(Me.pEliminaRiga)
        Me.FrameRigaMov.Controls.Add(Me.PConfermaRiga)
        Me.FrameRigaMov.Controls.Add(Me.ImpoAvere)
        Me.FrameRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaMov.Location = New System.Drawing.Point(14, 431)
        Me.FrameRigaMov.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaMov.Name = "FrameRigaMov"
        Me.FrameRigaMov.Size = New System.Drawing.Size(899, 115)
        Me.FrameRigaMov.TabIndex = 72
        Me.FrameRigaMov.zCaption = "Dati riga"
        Me.FrameRigaMov.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaMov.zSpessoreBordo = 1
        Me.FrameRigaMov.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaMov.zTred = False
        '
        'pInserisciSaldo
        '
        Me.pInserisciSaldo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pInserisciSaldo.Location = New System.Drawing.Point(453, 33)
        Me.pInserisciSaldo.Name = "pInserisciSaldo"
        Me.pInserisciSaldo.Size = New System.Drawing.Size(14, 20)
        Me.pInserisciSaldo.TabIndex = 724
        Me.pInserisciSaldo.Text = "s"
        Me.pInserisciSaldo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pInserisciSaldo.UseVisualStyleBackColor = True
        '
        'CdCR1
        '
        Me.CdCR1.BackColor = System.Drawing.Color.Transparent
        Me.CdCR1.Location = New System.Drawing.Point(586, 81)
        Me.CdCR1.Name = "CdCR1"
        Me.CdCR1.Size = New System.Drawing.Size(74, 23)
        Me.CdCR1.TabIndex = 722
        Me.CdCR1.Value = ""
        Me.CdCR1.zAllineaDx = False
        Me.CdCR1.zCaption = "CdCR1"
        Me.CdCR1.zColoreBlu = False
        Me.CdCR1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CdCR1.zEsceAncheSeNonEsiste = False
        Me.CdCR1.zEventoBinocolo = False
        Me.CdCR1.zINIfile = ""
        Me.CdCR1.zLunCod = 50
        Me.CdCR1.zLunLabel = 0
        Me.CdCR1.zMaiuscolo = True
        Me.CdCR1.zMaxLength = 32767
        Me.CdCR1.zNomeCampoDescr = "descrizione"
        Me.CdCR1.zNomeCampoDescr1 = ""
        Me.CdCR1.zNomeCampoField = "CdC"
        Me.CdCR1.zNomeCampoIngresso = "cod"
        Me.CdCR1.zObbligatorio = False
        Me.CdCR1.zOrderBy = "cod"
        Me.CdCR1.zOrdineDescrescente = False
        Me.CdCR1.zPriorita = 0
        Me.CdCR1.zRecordSource = "Select * from zCdC"
        Me.CdCR1.zRsData = "TaRigheMov"
        Me.CdCR1.zSt = Nothing
        Me.CdCR1.zTipo = GetType(String)
        Me.CdCR1.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
        Me.CdCR1.zToolTipDescrizione = Nothing
        Me.CdCR1.zTrePt = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label12.Location = New System.Drawing.Point(584, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 723
        Me.Label12.Text = "CdC"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(823, 8)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(35, 18)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 0
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheMov"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(685, 8)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(142, 20)
        Me.McHelp4.TabIndex = 314
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "istruzioni su anticipi"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp4.zFileDaAprire = "RegistrazioneAnticipi.html"
        '
        'Ant
        '
        Me.Ant.BackColor = System.Drawing.Color.Transparent
        Me.Ant.Location = New System.Drawing.Point(685, 26)
        Me.Ant.Name = "Ant"
        Me.Ant.Size = New System.Drawing.Size(117, 33)
        Me.Ant.TabIndex = 304
        Me.Ant.Value = ""
        Me.Ant.zAllineaDx = False
        Me.Ant.zCaption = "Anticipo su fattura da emettere o ricevere"
        Me.Ant.zColoreBlu = False
        Me.Ant.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Ant.zLunLabel = 100
        Me.Ant.zMaiuscolo = False
        Me.Ant.zMaxDecimali = -1
        Me.Ant.zMaxLength = 32767
        Me.Ant.zMultiLine = False
        Me.Ant.zNomeCampoField = Nothing
        Me.Ant.zNumDecimali = 2
        Me.Ant.zPriorita = 0
        Me.Ant.zRsData = "tarighemov"
        Me.Ant.zTipo = GetType(Boolean)
        Me.Ant.zToolTipDescrizione = Nothing
        '
        'ContoR1
        '
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(4, 32)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(435, 24)
        Me.ContoR1.TabIndex = 301
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "ContoR1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.PiuGrande
        Me.ContoR1.zEsceAncheSeNonEsiste = False
        Me.ContoR1.zEventoBinocolo = False
        Me.ContoR1.zINIfile = ""
        Me.ContoR1.zLunCod = 80
        Me.ContoR1.zLunLabel = 0
        Me.ContoR1.zMaiuscolo = True
        Me.ContoR1.zMaxLength = 32767
        Me.ContoR1.zNomeCampoDescr = "Descrizione1"
        Me.ContoR1.zNomeCampoDescr1 = ""
        Me.ContoR1.zNomeCampoField = "conto"
        Me.ContoR1.zNomeCampoIngresso = "cod"
        Me.ContoR1.zObbligatorio = False
        Me.ContoR1.zOrderBy = "cod"
        Me.ContoR1.zOrdineDescrescente = False
        Me.ContoR1.zPriorita = 0
        Me.ContoR1.zRecordSource = ""
        Me.ContoR1.zRsData = "TaRigheMov"
        Me.ContoR1.zSt = Nothing
        Me.ContoR1.zTipo = GetType(String)
        Me.ContoR1.zTitolo = "Ricerca conti"
        Me.ContoR1.zToolTipDescrizione = Nothing
        Me.ContoR1.zTrePt = True
        '
        'InserisciSbilancio
        '
        Me.InserisciSbilancio.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciSbilancio.Location = New System.Drawing.Point(469, 33)
        Me.InserisciSbilancio.Name = "InserisciSbilancio"
        Me.InserisciSbilancio.Size = New System.Drawing.Size(14, 20)
        Me.InserisciSbilancio.TabIndex = 312
        Me.InserisciSbilancio.Text = "i"
        Me.InserisciSbilancio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciSbilancio.UseVisualStyleBackColor = True
        '
        'AntFatt
        '
        Me.AntFatt.BackColor = System.Drawing.Color.Transparent
        Me.AntFatt.Enabled = False
        Me.AntFatt.Location = New System.Drawing.Point(808, 30)
        Me.AntFatt.Name = "AntFatt"
        Me.AntFatt.Size = New System.Drawing.Size(61, 26)
        Me.AntFatt.TabIndex = 305
        Me.AntFatt.Value = ""
        Me.AntFatt.zAllineaDx = False
        Me.AntFatt.zCaption = "AntFatt"
        Me.AntFatt.zColoreBlu = False
        Me.AntFatt.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AntFatt.zLunLabel = 100
        Me.AntFatt.zMaiuscolo = False
        Me.AntFatt.zMaxDecimali = -1
        Me.AntFatt.zMaxLength = 32767
        Me.AntFatt.zMultiLine = False
        Me.AntFatt.zNomeCampoField = Nothing
        Me.AntFatt.zNumDecimali = 2
        Me.AntFatt.zPriorita = 0
        Me.AntFatt.zRsData = "tarighemov"
        Me.AntFatt.zTipo = GetType(Boolean)
        Me.AntFatt.zToolTipDescrizione = Nothing
        '
        'ImpoDare
        '
        Me.ImpoDare.BackColor = System.Drawing.Color.Transparent
        Me.ImpoDare.Location = New System.Drawing.Point(487, 31)
        Me.ImpoDare.Name = "ImpoDare"
        Me.ImpoDare.Size = New System.Drawing.Size(83, 24)
        Me.ImpoDare.TabIndex = 302
        Me.ImpoDare.Value = ""
        Me.ImpoDare.zAllineaDx = True
        Me.ImpoDare.zCaption = "dare"
        Me.ImpoDare.zColoreBlu = False
        Me.ImpoDare.zDimensione = BrariZa.Varie.Dimensioni.PiuGrande
        Me.ImpoDare.zLunLabel = 0
        Me.ImpoDare.zMaiuscolo = False
        Me.ImpoDare.zMaxDecimali = -1
        Me.ImpoDare.zMaxLength = 32767
        Me.ImpoDare.zMultiLine = False
        Me.ImpoDare.zNomeCampoField = Nothing
        Me.ImpoDare.zNumDecimali = 2
        Me.ImpoDare.zPriorita = 0
        Me.ImpoDare.zRsData = "TaRigheMov"
        Me.ImpoDare.zTipo = GetType(Decimal)
        Me.ImpoDare.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(576, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 17)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "avere"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(488, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 17)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "dare"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'cfpR1
        '
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(4, 9)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(104, 24)
        Me.cfpR1.TabIndex = 300
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.cfpR1.zLunLabel = 80
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = "TaRigheMov"
        Me.cfpR1.zT1Invisible = True
        '
        'DescrizioneMov
        '
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(1, 70)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(278, 33)
        Me.DescrizioneMov.TabIndex = 306
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DescrizioneMov.zLunLabel = 60
        Me.DescrizioneMov.zMaiuscolo = False
        Me.DescrizioneMov.zMaxDecimali = -1
        Me.DescrizioneMov.zMaxLength = 32767
        Me.DescrizioneMov.zMultiLine = True
        Me.DescrizioneMov.zNomeCampoField = "Descrizione"
        Me.DescrizioneMov.zNumDecimali = 0
        Me.DescrizioneMov.zPriorita = 0
        Me.DescrizioneMov.zRsData = "TaRigheMov"
        Me.DescrizioneMov.zTipo = GetType(String)
        Me.DescrizioneMov.zToolTipDescrizione = Nothing
        '
        'nl
        '
        Me.nl.BackColor = System.Drawing.Color.Transparent
        Me.nl.Enabled = False
        Me.nl.Location = New System.Drawing.Point(859, 8)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(32, 18)
        Me.nl.TabIndex = 50
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.nl.zLunLabel = 0
        Me.nl.zMaiuscolo = False
        Me.nl.zMaxDecimali = -1
        Me.nl.zMaxLength = 32767
        Me.nl.zMultiLine = False
        Me.nl.zNomeCampoField = Nothing
        Me.nl.zNumDecimali = 0
        Me.nl.zPriorita = 0
        Me.nl.zRsData = "TaRigheIva"
        Me.nl.zTipo = GetType(String)
        Me.nl.zToolTipDescrizione = Nothing
        '
        'FrameControp
        '
        Me.FrameControp.Controls.Add(Me.DiversiControp)
        Me.FrameControp.Controls.Add(Me.CfpControp)
        Me.FrameControp.Controls.Add(Me.ContoControp)
        Me.FrameControp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameControp.Location = New System.Drawing.Point(280, 69)
        Me.FrameControp.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameControp.Name = "FrameControp"
        Me.FrameControp.Size = New System.Drawing.Size(301, 37)
        Me.FrameControp.TabIndex = 49
        Me.FrameControp.zCaption = "contropartita"
        Me.FrameControp.zColore = System.Drawing.Color.Transparent
        Me.FrameControp.zColoreLabel = System.Drawing.Color.Gray
        Me.FrameControp.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameControp.zSpessoreBordo = 1
        Me.FrameControp.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameControp.zTred = False
        '
        'DiversiControp
        '
        Me.DiversiControp.BackColor = System.Drawing.Color.Transparent
        Me.DiversiControp.Location = New System.Drawing.Point(246, 13)
        Me.DiversiControp.Name = "DiversiControp"
        Me.DiversiControp.Size = New System.Drawing.Size(49, 20)
        Me.DiversiControp.TabIndex = 309
        Me.DiversiControp.Value = ""
        Me.DiversiControp.zAllineaDx = False
        Me.DiversiControp.zCaption = "Diversi"
        Me.DiversiControp.zColoreBlu = False
        Me.DiversiControp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DiversiControp.zLunLabel = 100
        Me.DiversiControp.zMaiuscolo = False
        Me.DiversiControp.zMaxDecimali = -1
        Me.DiversiControp.zMaxLength = 32767
        Me.DiversiControp.zMultiLine = False
        Me.DiversiControp.zNomeCampoField = Nothing
        Me.DiversiControp.zNumDecimali = 2
        Me.DiversiControp.zPriorita = 0
        Me.DiversiControp.zRsData = "tarighemov"
        Me.DiversiControp.zTipo = GetType(Boolean)
        Me.DiversiControp.zToolTipDescrizione = Nothing
        '
        'CfpControp
        '
        Me.CfpControp.BackColor = System.Drawing.Color.Transparent
        Me.CfpControp.Location = New System.Drawing.Point(4, 14)
        Me.CfpControp.Name = "CfpControp"
        Me.CfpControp.Size = New System.Drawing.Size(71, 21)
        Me.CfpControp.TabIndex = 307
        Me.CfpControp.Value = ""
        Me.CfpControp.zAllineaDx = False
        Me.CfpControp.zCaption = "contropartita"
        Me.CfpControp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CfpControp.zLunLabel = 0
        Me.CfpControp.zNomeCampoField = ""
        Me.CfpControp.zPriorita = 1
        Me.CfpControp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpControp.zRsData = "TaRigheMov"
        Me.CfpControp.zT1Invisible = False
        '
        'ContoControp
        '
        Me.ContoControp.BackColor = System.Drawing.Color.Transparent
        Me.ContoControp.Location = New System.Drawing.Point(81, 14)
        Me.ContoControp.Name = "ContoControp"
        Me.ContoControp.Size = New System.Drawing.Size(167, 20)
        Me.ContoControp.TabIndex = 308
        Me.ContoControp.Value = ""
        Me.ContoControp.zAllineaDx = False
        Me.ContoControp.zCaption = "ContoControp"
        Me.ContoControp.zColoreBlu = False
        Me.ContoControp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ContoControp.zEsceAncheSeNonEsiste = False
        Me.ContoControp.zEventoBinocolo = False
        Me.ContoControp.zINIfile = ""
        Me.ContoControp.zLunCod = 60
        Me.ContoControp.zLunLabel = 0
        Me.ContoControp.zMaiuscolo = True
        Me.ContoControp.zMaxLength = 32767
        Me.ContoControp.zNomeCampoDescr = "Descrizione1"
        Me.ContoControp.zNomeCampoDescr1 = ""
        Me.ContoControp.zNomeCampoField = ""
        Me.ContoControp.zNomeCampoIngresso = "cod"
        Me.ContoControp.zObbligatorio = False
        Me.ContoControp.zOrderBy = "cod"
        Me.ContoControp.zOrdineDescrescente = False
        Me.ContoControp.zPriorita = 0
        Me.ContoControp.zRecordSource = ""
        Me.ContoControp.zRsData = "TaRigheMov"
        Me.ContoControp.zSt = Nothing
        Me.ContoControp.zTipo = GetType(String)
        Me.ContoControp.zTitolo = "Ricerca conti"
        Me.ContoControp.zToolTipDescrizione = Nothing
        Me.ContoControp.zTrePt = False
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(794, 73)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(95, 30)
        Me.pEliminaRiga.TabIndex = 311
        Me.pEliminaRiga.Text = "Elimina riga"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.EliminaRiga
        Me.pEliminaRiga.zTred = False
        '
        'PConfermaRiga
        '
        Me.PConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiga.Location = New System.Drawing.Point(666, 73)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(122, 32)
        Me.PConfermaRiga.TabIndex = 310
        Me.PConfermaRiga.Text = "Conferma riga"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        Me.PConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.ConfermaRiga
        Me.PConfermaRiga.zTred = False
        '
        'ImpoAvere
        '
        Me.ImpoAvere.BackColor = System.Drawing.Color.Transparent
        Me.ImpoAvere.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImpoAvere.Location = New System.Drawing.Point(573, 31)
        Me.ImpoAvere.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImpoAvere.Name = "ImpoAvere"
        Me.ImpoAvere.Size = New System.Drawing.Size(89, 24)
        Me.ImpoAvere.TabIndex = 303
        Me.ImpoAvere.Value = ""
        Me.ImpoAvere.zAllineaDx = True
        Me.ImpoAvere.zCaption = "avere"
        Me.ImpoAvere.zColoreBlu = False
        Me.ImpoAvere.zDimensione = BrariZa.Varie.Dimensioni.PiuGrande
        Me.ImpoAvere.zLunLabel = 0
        Me.ImpoAvere.zMaiuscolo = False
        Me.ImpoAvere.zMaxDecimali = -1
        Me.ImpoAvere.zMaxLength = 32767
        Me.ImpoAvere.zMultiLine = False
        Me.ImpoAvere.zNomeCampoField = Nothing
        Me.ImpoAvere.zNumDecimali = 2
        Me.ImpoAvere.zPriorita = 0
        Me.ImpoAvere.zRsData = "TaRigheMov"
        Me.ImpoAvere.zTipo = GetType(Decimal)
        Me.ImpoAvere.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(240, 157)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(355, 54)
        Me.Descrizione.TabIndex = 106
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Descrizione.zLunLabel = 80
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
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(15, 55)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(205, 23)
        Me.NProt.TabIndex = 100
        Me.NProt.Value = ""
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N. Protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NProt.zLunLabel = 140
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
        'PNuovaRiga
        '
        Me.PNuovaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRiga.Location = New System.Drawing.Point(14, 440)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 107
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.Altro
        Me.PNuovaRiga.zTred = False
        '
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(218, 56)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(40, 23)
        Me.Est.TabIndex = 101
        Me.Est.Value = ""
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(15, 212)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(896, 212)
        Me.GrigliaRigheMov.TabIndex = 201
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheMov.zCaption = "registrazione contabile"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheMov.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheMov.ZOrderBy = Nothing
        Me.GrigliaRigheMov.zOrdineDescrescente = False
        Me.GrigliaRigheMov.ZRecordSource = Nothing
        Me.GrigliaRigheMov.zSpessoreBordo = 1
        Me.GrigliaRigheMov.ZTabTemp = ""
        Me.GrigliaRigheMov.zTred = False
        Me.GrigliaRigheMov.zValoreIniziale = Nothing
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(14, 107)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(567, 23)
        Me.CausaleArt.TabIndex = 103
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 45
        Me.CausaleArt.zLunLabel = 140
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
        Me.DtDoc.Location = New System.Drawing.Point(14, 154)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(220, 23)
        Me.DtDoc.TabIndex = 104
        Me.DtDoc.Value = ""
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DtDoc.zLunLabel = 140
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
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(14, 82)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(206, 24)
        Me.Data.TabIndex = 102
        Me.Data.Value = ""
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data Registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Data.zLunLabel = 140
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
        'Sbilancio
        '
        Me.Sbilancio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sbilancio.Location = New System.Drawing.Point(743, 431)
        Me.Sbilancio.Name = "Sbilancio"
        Me.Sbilancio.Size = New System.Drawing.Size(155, 20)
        Me.Sbilancio.TabIndex = 77
        Me.Sbilancio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sbilancio.zCaption = "Sbilancio"
        Me.Sbilancio.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Sbilancio.ZLarghezza = 0
        Me.Sbilancio.zMaschera = "#,###,##0.00"
        '
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(14, 181)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(220, 23)
        Me.NDoc.TabIndex = 108
        Me.NDoc.Value = ""
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N. documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NDoc.zLunLabel = 140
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
        'TotAvere
        '
        Me.TotAvere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotAvere.Location = New System.Drawing.Point(559, 431)
        Me.TotAvere.Name = "TotAvere"
        Me.TotAvere.Size = New System.Drawing.Size(178, 20)
        Me.TotAvere.TabIndex = 76
        Me.TotAvere.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotAvere.zCaption = "Totale avere"
        Me.TotAvere.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TotAvere.ZLarghezza = 0
        Me.TotAvere.zMaschera = "#,###,##0.00"
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(218, 3)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(111, 20)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.Visible = False
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Riva.zLunLabel = 85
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
        'TotDare
        '
        Me.TotDare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDare.Location = New System.Drawing.Point(382, 431)
        Me.TotDare.Name = "TotDare"
        Me.TotDare.Size = New System.Drawing.Size(171, 20)
        Me.TotDare.TabIndex = 75
        Me.TotDare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDare.zCaption = "Totale dare"
        Me.TotDare.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TotDare.ZLarghezza = 0
        Me.TotDare.zMaschera = "#,###,##0.00"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.CfpA)
        Me.Frame2.Controls.Add(Me.CfpD)
        Me.Frame2.Controls.Add(Me.ContoD)
        Me.Frame2.Controls.Add(Me.ContoA)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(267, 452)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(518, 39)
        Me.Frame2.TabIndex = 50
        Me.Frame2.Visible = False
        Me.Frame2.zCaption = "Frame"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'CfpA
        '
        Me.CfpA.BackColor = System.Drawing.Color.Transparent
        Me.CfpA.Location = New System.Drawing.Point(255, 12)
        Me.CfpA.Name = "CfpA"
        Me.CfpA.Size = New System.Drawing.Size(88, 20)
        Me.CfpA.TabIndex = 49
        Me.CfpA.Value = ""
        Me.CfpA.Visible = False
        Me.CfpA.zAllineaDx = False
        Me.CfpA.zCaption = "CfpA"
        Me.CfpA.zColoreBlu = False
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        Me.CfpD.Location = New System.Drawing.Point(0, 12)
        Me.CfpD.Name = "CfpD"
        Me.CfpD.Size = New System.Drawing.Size(80, 20)
        Me.CfpD.TabIndex = 47
        Me.CfpD.Value = ""
        Me.CfpD.Visible = False
        Me.CfpD.zAllineaDx = False
        Me.CfpD.zCaption = "CfpD"
        Me.CfpD.zColoreBlu = False
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        Me.ContoD.Location = New System.Drawing.Point(86, 12)
        Me.ContoD.Name = "ContoD"
        Me.ContoD.Size = New System.Drawing.Size(150, 20)
        Me.ContoD.TabIndex = 46
        Me.ContoD.Value = ""
        Me.ContoD.Visible = False
        Me.ContoD.zAllineaDx = False
        Me.ContoD.zCaption = "ContoD"
        Me.ContoD.zColoreBlu = False
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        Me.ContoA.Location = New System.Drawing.Point(349, 12)
        Me.ContoA.Name = "ContoA"
        Me.ContoA.Size = New System.Drawing.Size(150, 20)
        Me.ContoA.TabIndex = 45
        Me.ContoA.Value = ""
        Me.ContoA.Visible = False
        Me.ContoA.zAllineaDx = False
        Me.ContoA.zCaption = "ContoA"
        Me.ContoA.zColoreBlu = False
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(318, 4)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(72, 18)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = True
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Controls.Add(Me.FrameRiprotocollo)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Controls.Add(Me.RIvaX)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(931, 600)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(488, 10)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 98
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.LabelDescrArt)
        Me.Frame3.Controls.Add(Me.NprotEst)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.ArticoloX)
        Me.Frame3.Controls.Add(Me.NprotX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(47, 363)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(813, 127)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = "Apri registrazione già inserita"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'LabelDescrArt
        '
        Me.LabelDescrArt.Location = New System.Drawing.Point(206, 15)
        Me.LabelDescrArt.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(416, 100)
        Me.LabelDescrArt.TabIndex = 42
        Me.LabelDescrArt.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDescrArt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.LabelDescrArt.zText = "Label1"
        Me.LabelDescrArt.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NprotEst
        '
        Me.NprotEst.BackColor = System.Drawing.Color.Transparent
        Me.NprotEst.Location = New System.Drawing.Point(20, 34)
        Me.NprotEst.Name = "NprotEst"
        Me.NprotEst.Size = New System.Drawing.Size(156, 23)
        Me.NprotEst.TabIndex = 3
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
        Me.PApri.Location = New System.Drawing.Point(20, 64)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(171, 33)
        Me.PApri.TabIndex = 5
        Me.PApri.Text = "Apri registrazione"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Prosegui
        Me.PApri.zTred = False
        '
        'ArticoloX
        '
        Me.ArticoloX.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloX.Location = New System.Drawing.Point(656, 5)
        Me.ArticoloX.Margin = New System.Windows.Forms.Padding(4)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(153, 34)
        Me.ArticoloX.TabIndex = 6
        Me.ArticoloX.Value = ""
        Me.ArticoloX.zAllineaDx = True
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        'NprotX
        '
        Me.NprotX.BackColor = System.Drawing.Color.Transparent
        Me.NprotX.Location = New System.Drawing.Point(177, 33)
        Me.NprotX.Margin = New System.Windows.Forms.Padding(4)
        Me.NprotX.Name = "NprotX"
        Me.NprotX.Size = New System.Drawing.Size(25, 24)
        Me.NprotX.TabIndex = 4
        Me.NprotX.Value = ""
        Me.NprotX.zAllineaDx = True
        Me.NprotX.zCaption = "N.Protocollo"
        Me.NprotX.zColoreBlu = False
        Me.NprotX.zDimensione = BrariZa.Varie.Dimensioni.PiuGrande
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
        'FrameRiprotocollo
        '
        Me.FrameRiprotocollo.Controls.Add(Me.McHelp6)
        Me.FrameRiprotocollo.Controls.Add(Me.PConfermaRiprot)
        Me.FrameRiprotocollo.Controls.Add(Me.RiprotAaNProt)
        Me.FrameRiprotocollo.Controls.Add(Me.RiprotDaNProt)
        Me.FrameRiprotocollo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiprotocollo.Location = New System.Drawing.Point(47, 514)
        Me.FrameRiprotocollo.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRiprotocollo.Name = "FrameRiprotocollo"
        Me.FrameRiprotocollo.Size = New System.Drawing.Size(813, 74)
        Me.FrameRiprotocollo.TabIndex = 61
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
        Me.McHelp6.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp6.zFileDaAprire = "RegistrazioniIva-McHelp.html#RiprotocolloRegistrazioni"
        '
        'PConfermaRiprot
        '
        Me.PConfermaRiprot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PConfermaRiprot.ForeColor = System.Drawing.Color.Black
        Me.PConfermaRiprot.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiprot.Location = New System.Drawing.Point(380, 21)
        Me.PConfermaRiprot.Name = "PConfermaRiprot"
        Me.PConfermaRiprot.Size = New System.Drawing.Size(144, 46)
        Me.PConfermaRiprot.TabIndex = 11
        Me.PConfermaRiprot.Text = "Conferma riprotocollo registrazioni"
        Me.PConfermaRiprot.UseVisualStyleBackColor = True
        Me.PConfermaRiprot.zTipo = BrariZa.Bottone.TipiBottone.Storicizza
        Me.PConfermaRiprot.zTred = False
        '
        'RiprotAaNProt
        '
        Me.RiprotAaNProt.BackColor = System.Drawing.Color.Transparent
        Me.RiprotAaNProt.Location = New System.Drawing.Point(213, 42)
        Me.RiprotAaNProt.Margin = New System.Windows.Forms.Padding(4)
        Me.RiprotAaNProt.Name = "RiprotAaNProt"
        Me.RiprotAaNProt.Size = New System.Drawing.Size(160, 20)
        Me.RiprotAaNProt.TabIndex = 10
        Me.RiprotAaNProt.Value = ""
        Me.RiprotAaNProt.zAllineaDx = False
        Me.RiprotAaNProt.zCaption = "a N. Protocollo"
        Me.RiprotAaNProt.zColoreBlu = False
        Me.RiprotAaNProt.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RiprotAaNProt.zEsceAncheSeNonEsiste = False
        Me.RiprotAaNProt.zEventoBinocolo = False
        Me.RiprotAaNProt.zINIfile = ""
        Me.RiprotAaNProt.zLunCod = 50
        Me.RiprotAaNProt.zLunLabel = 80
        Me.RiprotAaNProt.zMaiuscolo = True
        Me.RiprotAaNProt.zMaxLength = 32767
        Me.RiprotAaNProt.zNomeCampoDescr = ""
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
        Me.RiprotDaNProt.Size = New System.Drawing.Size(160, 20)
        Me.RiprotDaNProt.TabIndex = 9
        Me.RiprotDaNProt.Value = ""
        Me.RiprotDaNProt.zAllineaDx = False
        Me.RiprotDaNProt.zCaption = "Da N.Protocollo"
        Me.RiprotDaNProt.zColoreBlu = False
        Me.RiprotDaNProt.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RiprotDaNProt.zEsceAncheSeNonEsiste = False
        Me.RiprotDaNProt.zEventoBinocolo = False
        Me.RiprotDaNProt.zINIfile = ""
        Me.RiprotDaNProt.zLunCod = 50
        Me.RiprotDaNProt.zLunLabel = 80
        Me.RiprotDaNProt.zMaiuscolo = True
        Me.RiprotDaNProt.zMaxLength = 32767
        Me.RiprotDaNProt.zNomeCampoDescr = ""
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 26)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(388, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "RegistrazioniPrimaNota-McHelp.html"
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(47, 84)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(116, 24)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.PiuGrande
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 45
        Me.AnnoX.zLunLabel = 45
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
        Me.RIvaX.Location = New System.Drawing.Point(703, 74)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(174, 30)
        Me.RIvaX.TabIndex = 37
        Me.RIvaX.Value = ""
        Me.RIvaX.Visible = False
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Selezionare registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        Me.Frame1.Controls.Add(Me.Button7)
        Me.Frame1.Controls.Add(Me.Button6)
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Controls.Add(Me.Button5)
        Me.Frame1.Controls.Add(Me.Button4)
        Me.Frame1.Controls.Add(Me.Button3)
        Me.Frame1.Controls.Add(Me.pNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(47, 112)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(813, 232)
        Me.Frame1.TabIndex = 1
        Me.Frame1.zCaption = "Nuova registrazione"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Blue
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button7.Location = New System.Drawing.Point(216, 132)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(208, 24)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "Anticipi fornitori"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Blue
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button6.Location = New System.Drawing.Point(13, 132)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(183, 24)
        Me.Button6.TabIndex = 10
        Me.Button6.Text = "Anticipi clienti"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button2.Location = New System.Drawing.Point(13, 189)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(411, 24)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Registrazione pagamento ritenute d'acconto"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Blue
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(13, 161)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(411, 24)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Inserim.manuale saldi apertura clienti/fornitori e scadenze"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Blue
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(13, 95)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(411, 33)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Registrazione pagamenti tramite selezione fatture"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(13, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(411, 33)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Registrazione pagamenti tramite selezione scadenze"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'pNuovo
        '
        Me.pNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pNuovo.ForeColor = System.Drawing.Color.Blue
        Me.pNuovo.Image = CType(resources.GetObject("pNuovo.Image"), System.Drawing.Image)
        Me.pNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pNuovo.Location = New System.Drawing.Point(13, 21)
        Me.pNuovo.Name = "pNuovo"
        Me.pNuovo.Size = New System.Drawing.Size(411, 33)
        Me.pNuovo.TabIndex = 3
        Me.pNuovo.Text = "Registrazione generica"
        Me.pNuovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pNuovo.UseVisualStyleBackColor = True
        '
        'RegistrazioniPrimaNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 625)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RegistrazioniPrimaNota"
        Me.Tag = "NOTAB"
        Me.Text = "Registrazioni non iva, prima nota, varie (NI)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.FrameRigaMov.ResumeLayout(False)
        Me.FrameRigaMov.PerformLayout()
        Me.FrameControp.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.FrameRiprotocollo.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
