Partial Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCodiciPagamento))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.pDuplica = New System.Windows.Forms.Button()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Bic = New BrariZa.iDatiText()
        Me.Banca = New BrariZa.iDatiText()
        Me.Iban = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.DescrPerFat = New BrariZa.iDatiText()
        Me.DescrizioneEstesa = New BrariZa.iDatiText()
        Me.Frame7 = New BrariZa.Frame()
        Me.PInserimentoRate = New System.Windows.Forms.Button()
        Me.Frame5 = New BrariZa.Frame()
        Me.Label15 = New BrariZa.LabelMultiLine()
        Me.CreoRegistrazPagamento = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.PCreaDescrizione = New System.Windows.Forms.Button()
        Me.Cod = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.FrameRegPagamento = New BrariZa.Frame()
        Me.ModoPagamentoTaInte = New BrariZa.Rt()
        Me.CausaleArtNotaVar = New BrariZa.Rt()
        Me.Conto = New BrariZa.Rt()
        Me.CausaleArt = New BrariZa.Rt()
        Me.PercImporto = New BrariZa.iDatiText()
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.McHelp3 = New BrariZa.McHelp()
        Me.FrameRigaX = New BrariZa.Frame()
        Me.FissoRighe = New BrariZa.iDatiText()
        Me.ModoPagamento = New BrariZa.Rt()
        Me.ComboMesi = New System.Windows.Forms.ComboBox()
        Me.DopoGiorni = New BrariZa.iDatiText()
        Me.Frame6 = New BrariZa.Frame()
        Me.DtScad = New BrariZa.iDatiText()
        Me.pTest = New System.Windows.Forms.Button()
        Me.DtFat = New BrariZa.iDatiText()
        Me.Rata = New BrariZa.iDatiText()
        Me.Tipo = New BrariZa.Rt()
        Me.Frame2 = New BrariZa.Frame()
        Me.ComboAamm2 = New System.Windows.Forms.ComboBox()
        Me.ComboAamm = New System.Windows.Forms.ComboBox()
        Me.ComboDamm2 = New System.Windows.Forms.ComboBox()
        Me.ComboDamm = New System.Windows.Forms.ComboBox()
        Me.Damm2 = New BrariZa.iDatiText()
        Me.Aamm = New BrariZa.iDatiText()
        Me.Aamm2 = New BrariZa.iDatiText()
        Me.Damm = New BrariZa.iDatiText()
        Me.GGSpost2 = New BrariZa.iDatiText()
        Me.AaGG2 = New BrariZa.iDatiText()
        Me.DaGG2 = New BrariZa.iDatiText()
        Me.GGSpost = New BrariZa.iDatiText()
        Me.DaGG = New BrariZa.iDatiText()
        Me.AaGG = New BrariZa.iDatiText()
        Me.PercImporto_r = New BrariZa.iDatiText()
        Me.DescrizioneRighe = New BrariZa.iDatiText()
        Me.DopoMesi = New BrariZa.iDatiText()
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.GGFisso = New BrariZa.iDatiText()
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.DataFattura = New BrariZa.iDatiText()
        Me.Posi = New BrariZa.iDatiText()
        Me.FineMese = New BrariZa.iDatiText()
        Me.GiornoFisso = New BrariZa.iDatiText()
        Me.GrigliaRigheX = New BrariZa.GrigliaX()
        Me.FrameTest = New BrariZa.Frame()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.DtFat2 = New BrariZa.iDatiText()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pEseguiTest = New System.Windows.Forms.Button()
        Me.Importo = New BrariZa.iDatiText()
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameRegPagamento.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameTest.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(812, 640)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(808, 617)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(45, 455)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(213, 25)
        Me.pStampa.TabIndex = 526
        Me.pStampa.Text = "stampa elenco codici pagamento"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 59)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(400, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.McHelp1.zFileDaAprire = "zCodiciPagamento-McHelp.html"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 124)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(630, 70)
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
        Me.PNuovo.Location = New System.Drawing.Point(21, 21)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Controls.Add(Me.LabelMultiLine1)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(45, 214)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(630, 220)
        Me.Frame3.TabIndex = 4
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'pDuplica
        '
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDuplica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pDuplica.Location = New System.Drawing.Point(21, 105)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(71, 21)
        Me.pDuplica.TabIndex = 528
        Me.pDuplica.Text = "Duplica "
        Me.pDuplica.UseVisualStyleBackColor = True
        Me.pDuplica.Visible = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.Black
        Me.LabelMultiLine1.Location = New System.Drawing.Point(184, 52)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(432, 152)
        Me.LabelMultiLine1.TabIndex = 90
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.LabelMultiLine1.zText = "LabelMultiLine1"
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(21, 52)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 6
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(21, 21)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(595, 24)
        Me.Rt1.TabIndex = 5
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Dimensione3
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 50
        Me.Rt1.zLunLabel = 90
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(808, 617)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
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
        Me.PElimina.Location = New System.Drawing.Point(709, 582)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 301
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
        Me.PConferma.Location = New System.Drawing.Point(591, 580)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 300
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(5, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(798, 588)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Bic)
        Me.TabDati1.Controls.Add(Me.Banca)
        Me.TabDati1.Controls.Add(Me.Iban)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.DescrPerFat)
        Me.TabDati1.Controls.Add(Me.DescrizioneEstesa)
        Me.TabDati1.Controls.Add(Me.Frame7)
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Controls.Add(Me.CreoRegistrazPagamento)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.PCreaDescrizione)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.FrameRegPagamento)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(794, 565)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "videata 1"
        Me.TabDati1.zVisible = True
        '
        'Bic
        '
        Me.Bic.BackColor = System.Drawing.Color.Transparent
        Me.Bic.Location = New System.Drawing.Point(405, 501)
        Me.Bic.Name = "Bic"
        Me.Bic.Size = New System.Drawing.Size(135, 24)
        Me.Bic.TabIndex = 211
        Me.Bic.Value = ""
        Me.Bic.zAllineaDx = False
        Me.Bic.zCaption = "bic"
        Me.Bic.zColoreBlu = False
        Me.Bic.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Bic.zLunLabel = 30
        Me.Bic.zMaiuscolo = True
        Me.Bic.zMaxDecimali = -1
        Me.Bic.zMaxLength = 32767
        Me.Bic.zMultiLine = False
        Me.Bic.zNomeCampoField = ""
        Me.Bic.zNumDecimali = 0
        Me.Bic.zPriorita = 0
        Me.Bic.zRsData = "TaInte"
        Me.Bic.zTipo = GetType(String)
        Me.Bic.zToolTipDescrizione = Nothing
        '
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(23, 525)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(457, 23)
        Me.Banca.TabIndex = 204
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "Banca in chiaro"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Banca.zLunLabel = 130
        Me.Banca.zMaiuscolo = False
        Me.Banca.zMaxDecimali = -1
        Me.Banca.zMaxLength = 32767
        Me.Banca.zMultiLine = False
        Me.Banca.zNomeCampoField = ""
        Me.Banca.zNumDecimali = 0
        Me.Banca.zPriorita = 0
        Me.Banca.zRsData = "TaInte"
        Me.Banca.zTipo = GetType(String)
        Me.Banca.zToolTipDescrizione = Nothing
        '
        'Iban
        '
        Me.Iban.BackColor = System.Drawing.Color.Transparent
        Me.Iban.Location = New System.Drawing.Point(23, 501)
        Me.Iban.Name = "Iban"
        Me.Iban.Size = New System.Drawing.Size(376, 23)
        Me.Iban.TabIndex = 203
        Me.Iban.Value = ""
        Me.Iban.zAllineaDx = False
        Me.Iban.zCaption = "Codice Iban"
        Me.Iban.zColoreBlu = False
        Me.Iban.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Iban.zLunLabel = 130
        Me.Iban.zMaiuscolo = True
        Me.Iban.zMaxDecimali = -1
        Me.Iban.zMaxLength = 32767
        Me.Iban.zMultiLine = False
        Me.Iban.zNomeCampoField = ""
        Me.Iban.zNumDecimali = 0
        Me.Iban.zPriorita = 0
        Me.Iban.zRsData = "TaInte"
        Me.Iban.zTipo = GetType(String)
        Me.Iban.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(26, 5)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 124
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.McHelp2.zFileDaAprire = "zCodiciPagamento-McHelp.html#Dati"
        '
        'DescrPerFat
        '
        Me.DescrPerFat.BackColor = System.Drawing.Color.Transparent
        Me.DescrPerFat.Location = New System.Drawing.Point(26, 106)
        Me.DescrPerFat.Name = "DescrPerFat"
        Me.DescrPerFat.Size = New System.Drawing.Size(388, 43)
        Me.DescrPerFat.TabIndex = 104
        Me.DescrPerFat.Value = ""
        Me.DescrPerFat.zAllineaDx = False
        Me.DescrPerFat.zCaption = "descrizione per fatture emesse"
        Me.DescrPerFat.zColoreBlu = False
        Me.DescrPerFat.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.DescrPerFat.zLunLabel = 110
        Me.DescrPerFat.zMaiuscolo = False
        Me.DescrPerFat.zMaxDecimali = -1
        Me.DescrPerFat.zMaxLength = 32767
        Me.DescrPerFat.zMultiLine = True
        Me.DescrPerFat.zNomeCampoField = Nothing
        Me.DescrPerFat.zNumDecimali = 0
        Me.DescrPerFat.zPriorita = 0
        Me.DescrPerFat.zRsData = "TaInte"
        Me.DescrPerFat.zTipo = GetType(String)
        Me.DescrPerFat.zToolTipDescrizione = Nothing
        '
        'DescrizioneEstesa
        '
        Me.DescrizioneEstesa.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneEstesa.Location = New System.Drawing.Point(508, 412)
        Me.DescrizioneEstesa.Name = "DescrizioneEstesa"
        Me.DescrizioneEstesa.Size = New System.Drawing.Size(234, 22)
        Me.DescrizioneEstesa.TabIndex = 72
        Me.DescrizioneEstesa.Value = ""
        Me.DescrizioneEstesa.Visible = False
        Me.DescrizioneEstesa.zAllineaDx = False
        Me.DescrizioneEstesa.zCaption = "Descrizione estesa"
        Me.DescrizioneEstesa.zColoreBlu = False
        Me.DescrizioneEstesa.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.DescrizioneEstesa.zLunLabel = 0
        Me.DescrizioneEstesa.zMaiuscolo = False
        Me.DescrizioneEstesa.zMaxDecimali = -1
        Me.DescrizioneEstesa.zMaxLength = 32767
        Me.DescrizioneEstesa.zMultiLine = True
        Me.DescrizioneEstesa.zNomeCampoField = Nothing
        Me.DescrizioneEstesa.zNumDecimali = 0
        Me.DescrizioneEstesa.zPriorita = 0
        Me.DescrizioneEstesa.zRsData = "TaInte"
        Me.DescrizioneEstesa.zTipo = GetType(String)
        Me.DescrizioneEstesa.zToolTipDescrizione = Nothing
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.PInserimentoRate)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(23, 313)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(623, 60)
        Me.Frame7.TabIndex = 110
        Me.Frame7.zCaption = "Rate di pagamento"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Black
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 1
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'PInserimentoRate
        '
        Me.PInserimentoRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PInserimentoRate.ForeColor = System.Drawing.Color.Blue
        Me.PInserimentoRate.Location = New System.Drawing.Point(6, 22)
        Me.PInserimentoRate.Name = "PInserimentoRate"
        Me.PInserimentoRate.Size = New System.Drawing.Size(163, 25)
        Me.PInserimentoRate.TabIndex = 111
        Me.PInserimentoRate.Text = "Inserimento rate"
        Me.PInserimentoRate.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Label15)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(23, 386)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(475, 106)
        Me.Frame5.TabIndex = 120
        Me.Frame5.zCaption = "descrizione estesa del codice pagamento"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Black
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(466, 88)
        Me.Label15.TabIndex = 89
        Me.Label15.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Label15.zText = "Label15"
        Me.Label15.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CreoRegistrazPagamento
        '
        Me.CreoRegistrazPagamento.BackColor = System.Drawing.Color.Transparent
        Me.CreoRegistrazPagamento.Location = New System.Drawing.Point(29, 155)
        Me.CreoRegistrazPagamento.Name = "CreoRegistrazPagamento"
        Me.CreoRegistrazPagamento.Size = New System.Drawing.Size(507, 24)
        Me.CreoRegistrazPagamento.TabIndex = 105
        Me.CreoRegistrazPagamento.Value = ""
        Me.CreoRegistrazPagamento.zAllineaDx = False
        Me.CreoRegistrazPagamento.zCaption = "Creo la registrazione contabile del pagamento quando si registra la fattura"
        Me.CreoRegistrazPagamento.zColoreBlu = False
        Me.CreoRegistrazPagamento.zDimensione = BrariZa.Varie.Dimensioni.Dimensione3
        Me.CreoRegistrazPagamento.zLunLabel = 130
        Me.CreoRegistrazPagamento.zMaiuscolo = False
        Me.CreoRegistrazPagamento.zMaxDecimali = -1
        Me.CreoRegistrazPagamento.zMaxLength = 32767
        Me.CreoRegistrazPagamento.zMultiLine = False
        Me.CreoRegistrazPagamento.zNomeCampoField = Nothing
        Me.CreoRegistrazPagamento.zNumDecimali = 2
        Me.CreoRegistrazPagamento.zPriorita = 0
        Me.CreoRegistrazPagamento.zRsData = "TaInte"
        Me.CreoRegistrazPagamento.zTipo = GetType(Boolean)
        Me.CreoRegistrazPagamento.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(26, 76)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(528, 24)
        Me.Descrizione.TabIndex = 102
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Dimensione3
        Me.Descrizione.zLunLabel = 110
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'PCreaDescrizione
        '
        Me.PCreaDescrizione.Location = New System.Drawing.Point(560, 76)
        Me.PCreaDescrizione.Name = "PCreaDescrizione"
        Me.PCreaDescrizione.Size = New System.Drawing.Size(163, 42)
        Me.PCreaDescrizione.TabIndex = 103
        Me.PCreaDescrizione.Text = "Crea/aggiorna descrizione in base alle impostazioni delle rate"
        Me.PCreaDescrizione.UseVisualStyleBackColor = True
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(26, 50)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(160, 24)
        Me.Cod.TabIndex = 100
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Dimensione3
        Me.Cod.zLunLabel = 110
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(195, 51)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 101
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        Me.Fisso.zToolTipDescrizione = Nothing
        '
        'FrameRegPagamento
        '
        Me.FrameRegPagamento.Controls.Add(Me.ModoPagamentoTaInte)
        Me.FrameRegPagamento.Controls.Add(Me.CausaleArtNotaVar)
        Me.FrameRegPagamento.Controls.Add(Me.Conto)
        Me.FrameRegPagamento.Controls.Add(Me.CausaleArt)
        Me.FrameRegPagamento.Controls.Add(Me.PercImporto)
        Me.FrameRegPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRegPagamento.Location = New System.Drawing.Point(23, 169)
        Me.FrameRegPagamento.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRegPagamento.Name = "FrameRegPagamento"
        Me.FrameRegPagamento.Size = New System.Drawing.Size(769, 132)
        Me.FrameRegPagamento.TabIndex = 106
        Me.FrameRegPagamento.zCaption = ""
        Me.FrameRegPagamento.zColore = System.Drawing.Color.Transparent
        Me.FrameRegPagamento.zColoreLabel = System.Drawing.Color.Black
        Me.FrameRegPagamento.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRegPagamento.zSpessoreBordo = 1
        Me.FrameRegPagamento.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRegPagamento.zTred = False
        '
        'ModoPagamentoTaInte
        '
        Me.ModoPagamentoTaInte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ModoPagamentoTaInte.Location = New System.Drawing.Point(362, 94)
        Me.ModoPagamentoTaInte.Name = "ModoPagamentoTaInte"
        Me.ModoPagamentoTaInte.Size = New System.Drawing.Size(395, 32)
        Me.ModoPagamentoTaInte.TabIndex = 229
        Me.ModoPagamentoTaInte.Value = ""
        Me.ModoPagamentoTaInte.Visible = False
        Me.ModoPagamentoTaInte.zAllineaDx = False
        Me.ModoPagamentoTaInte.zCaption = "Modo pagamento per fatture elettroniche"
        Me.ModoPagamentoTaInte.zColoreBlu = False
        Me.ModoPagamentoTaInte.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.ModoPagamentoTaInte.zEsceAncheSeNonEsiste = False
        Me.ModoPagamentoTaInte.zEventoBinocolo = False
        Me.ModoPagamentoTaInte.zINIfile = ""
        Me.ModoPagamentoTaInte.zLunCod = 50
        Me.ModoPagamentoTaInte.zLunLabel = 110
        Me.ModoPagamentoTaInte.zMaiuscolo = True
        Me.ModoPagamentoTaInte.zMaxLength = 32767
        Me.ModoPagamentoTaInte.zNomeCampoDescr = "Descrizione"
        Me.ModoPagamentoTaInte.zNomeCampoDescr1 = ""
        Me.ModoPagamentoTaInte.zNomeCampoField = "ModoPagamento"
        Me.ModoPagamentoTaInte.zNomeCampoIngresso = "cod"
        Me.ModoPagamentoTaInte.zObbligatorio = False
        Me.ModoPagamentoTaInte.zOrderBy = "cod"
        Me.ModoPagamentoTaInte.zOrdineDescrescente = False
        Me.ModoPagamentoTaInte.zPriorita = 0
        Me.ModoPagamentoTaInte.zRecordSource = "Select * from PA_ModoPagamento"
        Me.ModoPagamentoTaInte.zRsData = "TaInte"
        Me.ModoPagamentoTaInte.zSt = Nothing
        Me.ModoPagamentoTaInte.zTipo = GetType(String)
        Me.ModoPagamentoTaInte.zTitolo = "Ricerca Piano dei Conti"
        Me.ModoPagamentoTaInte.zToolTipDescrizione = Nothing
        Me.ModoPagamentoTaInte.zTrePt = False
        '
        'CausaleArtNotaVar
        '
        Me.CausaleArtNotaVar.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtNotaVar.Location = New System.Drawing.Point(6, 70)
        Me.CausaleArtNotaVar.Name = "CausaleArtNotaVar"
        Me.CausaleArtNotaVar.Size = New System.Drawing.Size(584, 23)
        Me.CausaleArtNotaVar.TabIndex = 230
        Me.CausaleArtNotaVar.Value = ""
        Me.CausaleArtNotaVar.zAllineaDx = False
        Me.CausaleArtNotaVar.zCaption = "Causale nota cred."
        Me.CausaleArtNotaVar.zColoreBlu = False
        Me.CausaleArtNotaVar.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.CausaleArtNotaVar.zEsceAncheSeNonEsiste = False
        Me.CausaleArtNotaVar.zEventoBinocolo = False
        Me.CausaleArtNotaVar.zINIfile = ""
        Me.CausaleArtNotaVar.zLunCod = 80
        Me.CausaleArtNotaVar.zLunLabel = 140
        Me.CausaleArtNotaVar.zMaiuscolo = True
        Me.CausaleArtNotaVar.zMaxLength = 32767
        Me.CausaleArtNotaVar.zNomeCampoDescr = "Descrizione"
        Me.CausaleArtNotaVar.zNomeCampoDescr1 = ""
        Me.CausaleArtNotaVar.zNomeCampoField = ""
        Me.CausaleArtNotaVar.zNomeCampoIngresso = "Cod"
        Me.CausaleArtNotaVar.zObbligatorio = False
        Me.CausaleArtNotaVar.zOrderBy = "Cod"
        Me.CausaleArtNotaVar.zOrdineDescrescente = False
        Me.CausaleArtNotaVar.zPriorita = 1
        Me.CausaleArtNotaVar.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArtNotaVar.zRsData = "TaInte"
        Me.CausaleArtNotaVar.zSt = Nothing
        Me.CausaleArtNotaVar.zTipo = GetType(String)
        Me.CausaleArtNotaVar.zTitolo = "Ricerca Causali contabili"
        Me.CausaleArtNotaVar.zToolTipDescrizione = Nothing
        Me.CausaleArtNotaVar.zTrePt = True
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(6, 16)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(584, 23)
        Me.Conto.TabIndex = 107
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Contropartita"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = True
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 140
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 1
        Me.Conto.zRecordSource = "Select * from zConti where cfp='P' and ContoRiepCF='P'"
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = True
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(6, 41)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(584, 23)
        Me.CausaleArt.TabIndex = 108
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 80
        Me.CausaleArt.zLunLabel = 140
        Me.CausaleArt.zMaiuscolo = True
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = ""
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = False
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = False
        Me.CausaleArt.zPriorita = 1
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "TaInte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Ricerca Causali contabili"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = True
        '
        'PercImporto
        '
        Me.PercImporto.BackColor = System.Drawing.Color.Transparent
        Me.PercImporto.Location = New System.Drawing.Point(6, 99)
        Me.PercImporto.Name = "PercImporto"
        Me.PercImporto.Size = New System.Drawing.Size(308, 25)
        Me.PercImporto.TabIndex = 109
        Me.PercImporto.Value = ""
        Me.PercImporto.zAllineaDx = False
        Me.PercImporto.zCaption = "percentuale sull'importo della fattura"
        Me.PercImporto.zColoreBlu = False
        Me.PercImporto.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.PercImporto.zLunLabel = 250
        Me.PercImporto.zMaiuscolo = False
        Me.PercImporto.zMaxDecimali = -1
        Me.PercImporto.zMaxLength = 32767
        Me.PercImporto.zMultiLine = False
        Me.PercImporto.zNomeCampoField = Nothing
        Me.PercImporto.zNumDecimali = 2
        Me.PercImporto.zPriorita = 1
        Me.PercImporto.zRsData = "TaInte"
        Me.PercImporto.zTipo = GetType(Decimal)
        Me.PercImporto.zToolTipDescrizione = Nothing
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.McHelp3)
        Me.TabDati2.Controls.Add(Me.FrameRigaX)
        Me.TabDati2.Controls.Add(Me.GrigliaRigheX)
        Me.TabDati2.Controls.Add(Me.FrameTest)
        Me.TabDati2.Controls.Add(Me.PNuovaRigaX)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(794, 565)
        Me.TabDati2.TabIndex = 218
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "videata 2 (rate pagamento)"
        Me.TabDati2.zVisible = True
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(10, 16)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(245, 40)
        Me.McHelp3.TabIndex = 47
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.McHelp3.zFileDaAprire = "zCodiciPagamento-McHelp.html#Rate"
        '
        'FrameRigaX
        '
        Me.FrameRigaX.Controls.Add(Me.FissoRighe)
        Me.FrameRigaX.Controls.Add(Me.ModoPagamento)
        Me.FrameRigaX.Controls.Add(Me.ComboMesi)
        Me.FrameRigaX.Controls.Add(Me.DopoGiorni)
        Me.FrameRigaX.Controls.Add(Me.Frame6)
        Me.FrameRigaX.Controls.Add(Me.Rata)
        Me.FrameRigaX.Controls.Add(Me.Tipo)
        Me.FrameRigaX.Controls.Add(Me.Frame2)
        Me.FrameRigaX.Controls.Add(Me.PercImporto_r)
        Me.FrameRigaX.Controls.Add(Me.DescrizioneRighe)
        Me.FrameRigaX.Controls.Add(Me.DopoMesi)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.GGFisso)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.DataFattura)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Controls.Add(Me.FineMese)
        Me.FrameRigaX.Controls.Add(Me.GiornoFisso)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(10, 204)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(727, 223)
        Me.FrameRigaX.TabIndex = 202
        Me.FrameRigaX.zCaption = "Dati rata"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'FissoRighe
        '
        Me.FissoRighe.BackColor = System.Drawing.Color.Transparent
        Me.FissoRighe.Location = New System.Drawing.Point(402, 184)
        Me.FissoRighe.Name = "FissoRighe"
        Me.FissoRighe.Size = New System.Drawing.Size(41, 23)
        Me.FissoRighe.TabIndex = 229
        Me.FissoRighe.Value = ""
        Me.FissoRighe.zAllineaDx = False
        Me.FissoRighe.zCaption = "Fisso"
        Me.FissoRighe.zColoreBlu = False
        Me.FissoRighe.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.FissoRighe.zLunLabel = 130
        Me.FissoRighe.zMaiuscolo = False
        Me.FissoRighe.zMaxDecimali = -1
        Me.FissoRighe.zMaxLength = 32767
        Me.FissoRighe.zMultiLine = False
        Me.FissoRighe.zNomeCampoField = "Fisso"
        Me.FissoRighe.zNumDecimali = 0
        Me.FissoRighe.zPriorita = 0
        Me.FissoRighe.zRsData = "TaRigheX"
        Me.FissoRighe.zTipo = GetType(Boolean)
        Me.FissoRighe.zToolTipDescrizione = Nothing
        '
        'ModoPagamento
        '
        Me.ModoPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ModoPagamento.Location = New System.Drawing.Point(283, 12)
        Me.ModoPagamento.Name = "ModoPagamento"
        Me.ModoPagamento.Size = New System.Drawing.Size(416, 32)
        Me.ModoPagamento.TabIndex = 228
        Me.ModoPagamento.Value = ""
        Me.ModoPagamento.zAllineaDx = False
        Me.ModoPagamento.zCaption = "Modo pagamento per fatture elettroniche"
        Me.ModoPagamento.zColoreBlu = False
        Me.ModoPagamento.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.ModoPagamento.zEsceAncheSeNonEsiste = False
        Me.ModoPagamento.zEventoBinocolo = False
        Me.ModoPagamento.zINIfile = ""
        Me.ModoPagamento.zLunCod = 50
        Me.ModoPagamento.zLunLabel = 110
        Me.ModoPagamento.zMaiuscolo = True
        Me.ModoPagamento.zMaxLength = 32767
        Me.ModoPagamento.zNomeCampoDescr = "Descrizione"
        Me.ModoPagamento.zNomeCampoDescr1 = ""
        Me.ModoPagamento.zNomeCampoField = ""
        Me.ModoPagamento.zNomeCampoIngresso = "cod"
        Me.ModoPagamento.zObbligatorio = False
        Me.ModoPagamento.zOrderBy = "cod"
        Me.ModoPagamento.zOrdineDescrescente = False
        Me.ModoPagamento.zPriorita = 0
        Me.ModoPagamento.zRecordSource = "Select * from PA_ModoPagamento"
        Me.ModoPagamento.zRsData = "TaRigheX"
        Me.ModoPagamento.zSt = Nothing
        Me.ModoPagamento.zTipo = GetType(String)
        Me.ModoPagamento.zTitolo = "Ricerca Piano dei Conti"
        Me.ModoPagamento.zToolTipDescrizione = Nothing
        Me.ModoPagamento.zTrePt = False
        '
        'ComboMesi
        '
        Me.ComboMesi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMesi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMesi.FormattingEnabled = True
        Me.ComboMesi.Location = New System.Drawing.Point(358, 67)
        Me.ComboMesi.Name = "ComboMesi"
        Me.ComboMesi.Size = New System.Drawing.Size(116, 24)
        Me.ComboMesi.TabIndex = 206
        '
        'DopoGiorni
        '
        Me.DopoGiorni.BackColor = System.Drawing.Color.Transparent
        Me.DopoGiorni.Location = New System.Drawing.Point(474, 67)
        Me.DopoGiorni.Name = "DopoGiorni"
        Me.DopoGiorni.Size = New System.Drawing.Size(59, 23)
        Me.DopoGiorni.TabIndex = 207
        Me.DopoGiorni.Value = ""
        Me.DopoGiorni.zAllineaDx = False
        Me.DopoGiorni.zCaption = "+gg"
        Me.DopoGiorni.zColoreBlu = False
        Me.DopoGiorni.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.DopoGiorni.zLunLabel = 31
        Me.DopoGiorni.zMaiuscolo = False
        Me.DopoGiorni.zMaxDecimali = -1
        Me.DopoGiorni.zMaxLength = 32767
        Me.DopoGiorni.zMultiLine = False
        Me.DopoGiorni.zNomeCampoField = Nothing
        Me.DopoGiorni.zNumDecimali = 2
        Me.DopoGiorni.zPriorita = 0
        Me.DopoGiorni.zRsData = "TaRigheX"
        Me.DopoGiorni.zTipo = GetType(String)
        Me.DopoGiorni.zToolTipDescrizione = Nothing
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.DtScad)
        Me.Frame6.Controls.Add(Me.pTest)
        Me.Frame6.Controls.Add(Me.DtFat)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(10, 171)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(274, 41)
        Me.Frame6.TabIndex = 45
        Me.Frame6.zCaption = "test data scadenza rata"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'DtScad
        '
        Me.DtScad.BackColor = System.Drawing.Color.Transparent
        Me.DtScad.Enabled = False
        Me.DtScad.Location = New System.Drawing.Point(154, 16)
        Me.DtScad.Name = "DtScad"
        Me.DtScad.Size = New System.Drawing.Size(114, 20)
        Me.DtScad.TabIndex = 225
        Me.DtScad.Value = ""
        Me.DtScad.zAllineaDx = False
        Me.DtScad.zCaption = "data scad."
        Me.DtScad.zColoreBlu = False
        Me.DtScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.DtScad.zLunLabel = 55
        Me.DtScad.zMaiuscolo = False
        Me.DtScad.zMaxDecimali = -1
        Me.DtScad.zMaxLength = 32767
        Me.DtScad.zMultiLine = False
        Me.DtScad.zNomeCampoField = Nothing
        Me.DtScad.zNumDecimali = 2
        Me.DtScad.zPriorita = 0
        Me.DtScad.zRsData = ""
        Me.DtScad.zTipo = GetType(Date)
        Me.DtScad.zToolTipDescrizione = Nothing
        '
        'pTest
        '
        Me.pTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTest.Location = New System.Drawing.Point(126, 16)
        Me.pTest.Name = "pTest"
        Me.pTest.Size = New System.Drawing.Size(22, 20)
        Me.pTest.TabIndex = 224
        Me.pTest.Text = "˅"
        Me.pTest.UseVisualStyleBackColor = True
        '
        'DtFat
        '
        Me.DtFat.BackColor = System.Drawing.Color.Transparent
        Me.DtFat.Location = New System.Drawing.Point(6, 16)
        Me.DtFat.Name = "DtFat"
        Me.DtFat.Size = New System.Drawing.Size(114, 20)
        Me.DtFat.TabIndex = 223
        Me.DtFat.Value = ""
        Me.DtFat.zAllineaDx = False
        Me.DtFat.zCaption = "data fatt."
        Me.DtFat.zColoreBlu = False
        Me.DtFat.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.DtFat.zLunLabel = 50
        Me.DtFat.zMaiuscolo = False
        Me.DtFat.zMaxDecimali = -1
        Me.DtFat.zMaxLength = 32767
        Me.DtFat.zMultiLine = False
        Me.DtFat.zNomeCampoField = Nothing
        Me.DtFat.zNumDecimali = 2
        Me.DtFat.zPriorita = 0
        Me.DtFat.zRsData = ""
        Me.DtFat.zTipo = GetType(Date)
        Me.DtFat.zToolTipDescrizione = Nothing
        '
        'Rata
        '
        Me.Rata.BackColor = System.Drawing.Color.Transparent
        Me.Rata.Enabled = False
        Me.Rata.Location = New System.Drawing.Point(10, 18)
        Me.Rata.Name = "Rata"
        Me.Rata.Size = New System.Drawing.Size(63, 23)
        Me.Rata.TabIndex = 203
        Me.Rata.Value = ""
        Me.Rata.zAllineaDx = False
        Me.Rata.zCaption = "Rata"
        Me.Rata.zColoreBlu = False
        Me.Rata.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Rata.zLunLabel = 35
        Me.Rata.zMaiuscolo = False
        Me.Rata.zMaxDecimali = -1
        Me.Rata.zMaxLength = 32767
        Me.Rata.zMultiLine = False
        Me.Rata.zNomeCampoField = Nothing
        Me.Rata.zNumDecimali = 2
        Me.Rata.zPriorita = 0
        Me.Rata.zRsData = "TaRigheX"
        Me.Rata.zTipo = GetType(String)
        Me.Rata.zToolTipDescrizione = Nothing
        '
        'Tipo
        '
        Me.Tipo.BackColor = System.Drawing.Color.Transparent
        Me.Tipo.Location = New System.Drawing.Point(79, 18)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(184, 23)
        Me.Tipo.TabIndex = 204
        Me.Tipo.Value = ""
        Me.Tipo.zAllineaDx = False
        Me.Tipo.zCaption = "Tipo"
        Me.Tipo.zColoreBlu = False
        Me.Tipo.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Tipo.zEsceAncheSeNonEsiste = False
        Me.Tipo.zEventoBinocolo = False
        Me.Tipo.zINIfile = ""
        Me.Tipo.zLunCod = 25
        Me.Tipo.zLunLabel = 35
        Me.Tipo.zMaiuscolo = True
        Me.Tipo.zMaxLength = 32767
        Me.Tipo.zNomeCampoDescr = "descrizione"
        Me.Tipo.zNomeCampoDescr1 = ""
        Me.Tipo.zNomeCampoField = ""
        Me.Tipo.zNomeCampoIngresso = "Cod"
        Me.Tipo.zObbligatorio = False
        Me.Tipo.zOrderBy = "cod"
        Me.Tipo.zOrdineDescrescente = False
        Me.Tipo.zPriorita = 0
        Me.Tipo.zRecordSource = "Select * from TipiPagamento"
        Me.Tipo.zRsData = "TaRigheX"
        Me.Tipo.zSt = Nothing
        Me.Tipo.zTipo = GetType(String)
        Me.Tipo.zTitolo = "Ricerca tipo pagamento"
        Me.Tipo.zToolTipDescrizione = Nothing
        Me.Tipo.zTrePt = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.ComboAamm2)
        Me.Frame2.Controls.Add(Me.ComboAamm)
        Me.Frame2.Controls.Add(Me.ComboDamm2)
        Me.Frame2.Controls.Add(Me.ComboDamm)
        Me.Frame2.Controls.Add(Me.Damm2)
        Me.Frame2.Controls.Add(Me.Aamm)
        Me.Frame2.Controls.Add(Me.Aamm2)
        Me.Frame2.Controls.Add(Me.Damm)
        Me.Frame2.Controls.Add(Me.GGSpost2)
        Me.Frame2.Controls.Add(Me.AaGG2)
        Me.Frame2.Controls.Add(Me.DaGG2)
        Me.Frame2.Controls.Add(Me.GGSpost)
        Me.Frame2.Controls.Add(Me.DaGG)
        Me.Frame2.Controls.Add(Me.AaGG)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(10, 103)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(501, 60)
        Me.Frame2.TabIndex = 212
        Me.Frame2.zCaption = "spostare le scadenze"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'ComboAamm2
        '
        Me.ComboAamm2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAamm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAamm2.FormattingEnabled = True
        Me.ComboAamm2.Location = New System.Drawing.Point(265, 36)
        Me.ComboAamm2.Name = "ComboAamm2"
        Me.ComboAamm2.Size = New System.Drawing.Size(47, 20)
        Me.ComboAamm2.TabIndex = 221
        '
        'ComboAamm
        '
        Me.ComboAamm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAamm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAamm.FormattingEnabled = True
        Me.ComboAamm.Location = New System.Drawing.Point(265, 9)
        Me.ComboAamm.Name = "ComboAamm"
        Me.ComboAamm.Size = New System.Drawing.Size(46, 20)
        Me.ComboAamm.TabIndex = 216
        '
        'ComboDamm2
        '
        Me.ComboDamm2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDamm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDamm2.FormattingEnabled = True
        Me.ComboDamm2.Location = New System.Drawing.Point(112, 36)
        Me.ComboDamm2.Name = "ComboDamm2"
        Me.ComboDamm2.Size = New System.Drawing.Size(40, 20)
        Me.ComboDamm2.TabIndex = 219
        '
        'ComboDamm
        '
        Me.ComboDamm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDamm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDamm.FormattingEnabled = True
        Me.ComboDamm.Location = New System.Drawing.Point(112, 9)
        Me.ComboDamm.Name = "ComboDamm"
        Me.ComboDamm.Size = New System.Drawing.Size(41, 20)
        Me.ComboDamm.TabIndex = 214
        '
        'Damm2
        '
        Me.Damm2.BackColor = System.Drawing.Color.Transparent
        Me.Damm2.Enabled = False
        Me.Damm2.Location = New System.Drawing.Point(102, 36)
        Me.Damm2.Name = "Damm2"
        Me.Damm2.Size = New System.Drawing.Size(33, 20)
        Me.Damm2.TabIndex = 36
        Me.Damm2.TabStop = False
        Me.Damm2.Value = ""
        Me.Damm2.zAllineaDx = False
        Me.Damm2.zCaption = "/"
        Me.Damm2.zColoreBlu = False
        Me.Damm2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Damm2.zLunLabel = 10
        Me.Damm2.zMaiuscolo = False
        Me.Damm2.zMaxDecimali = -1
        Me.Damm2.zMaxLength = 32767
        Me.Damm2.zMultiLine = False
        Me.Damm2.zNomeCampoField = Nothing
        Me.Damm2.zNumDecimali = 2
        Me.Damm2.zPriorita = 0
        Me.Damm2.zRsData = "TaRigheX"
        Me.Damm2.zTipo = GetType(Short)
        Me.Damm2.zToolTipDescrizione = Nothing
        '
        'Aamm
        '
        Me.Aamm.BackColor = System.Drawing.Color.Transparent
        Me.Aamm.Enabled = False
        Me.Aamm.Location = New System.Drawing.Point(255, 9)
        Me.Aamm.Name = "Aamm"
        Me.Aamm.Size = New System.Drawing.Size(35, 20)
        Me.Aamm.TabIndex = 35
        Me.Aamm.TabStop = False
        Me.Aamm.Value = ""
        Me.Aamm.zAllineaDx = False
        Me.Aamm.zCaption = "/"
        Me.Aamm.zColoreBlu = False
        Me.Aamm.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Aamm.zLunLabel = 10
        Me.Aamm.zMaiuscolo = False
        Me.Aamm.zMaxDecimali = -1
        Me.Aamm.zMaxLength = 32767
        Me.Aamm.zMultiLine = False
        Me.Aamm.zNomeCampoField = Nothing
        Me.Aamm.zNumDecimali = 2
        Me.Aamm.zPriorita = 0
        Me.Aamm.zRsData = "TaRigheX"
        Me.Aamm.zTipo = GetType(Short)
        Me.Aamm.zToolTipDescrizione = Nothing
        '
        'Aamm2
        '
        Me.Aamm2.BackColor = System.Drawing.Color.Transparent
        Me.Aamm2.Enabled = False
        Me.Aamm2.Location = New System.Drawing.Point(255, 36)
        Me.Aamm2.Name = "Aamm2"
        Me.Aamm2.Size = New System.Drawing.Size(27, 20)
        Me.Aamm2.TabIndex = 34
        Me.Aamm2.TabStop = False
        Me.Aamm2.Value = ""
        Me.Aamm2.zAllineaDx = False
        Me.Aamm2.zCaption = "/"
        Me.Aamm2.zColoreBlu = False
        Me.Aamm2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Aamm2.zLunLabel = 10
        Me.Aamm2.zMaiuscolo = False
        Me.Aamm2.zMaxDecimali = -1
        Me.Aamm2.zMaxLength = 32767
        Me.Aamm2.zMultiLine = False
        Me.Aamm2.zNomeCampoField = Nothing
        Me.Aamm2.zNumDecimali = 2
        Me.Aamm2.zPriorita = 0
        Me.Aamm2.zRsData = "TaRigheX"
        Me.Aamm2.zTipo = GetType(Short)
        Me.Aamm2.zToolTipDescrizione = Nothing
        '
        'Damm
        '
        Me.Damm.BackColor = System.Drawing.Color.Transparent
        Me.Damm.Enabled = False
        Me.Damm.Location = New System.Drawing.Point(102, 9)
        Me.Damm.Name = "Damm"
        Me.Damm.Size = New System.Drawing.Size(33, 20)
        Me.Damm.TabIndex = 33
        Me.Damm.TabStop = False
        Me.Damm.Value = ""
        Me.Damm.zAllineaDx = False
        Me.Damm.zCaption = "/"
        Me.Damm.zColoreBlu = False
        Me.Damm.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Damm.zLunLabel = 10
        Me.Damm.zMaiuscolo = False
        Me.Damm.zMaxDecimali = -1
        Me.Damm.zMaxLength = 32767
        Me.Damm.zMultiLine = False
        Me.Damm.zNomeCampoField = Nothing
        Me.Damm.zNumDecimali = 2
        Me.Damm.zPriorita = 0
        Me.Damm.zRsData = "TaRigheX"
        Me.Damm.zTipo = GetType(Short)
        Me.Damm.zToolTipDescrizione = Nothing
        '
        'GGSpost2
        '
        Me.GGSpost2.BackColor = System.Drawing.Color.Transparent
        Me.GGSpost2.Location = New System.Drawing.Point(317, 34)
        Me.GGSpost2.Name = "GGSpost2"
        Me.GGSpost2.Size = New System.Drawing.Size(180, 18)
        Me.GGSpost2.TabIndex = 222
        Me.GGSpost2.Value = ""
        Me.GGSpost2.zAllineaDx = False
        Me.GGSpost2.zCaption = "al giorno del mese successivo"
        Me.GGSpost2.zColoreBlu = False
        Me.GGSpost2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.GGSpost2.zLunLabel = 150
        Me.GGSpost2.zMaiuscolo = False
        Me.GGSpost2.zMaxDecimali = -1
        Me.GGSpost2.zMaxLength = 32767
        Me.GGSpost2.zMultiLine = False
        Me.GGSpost2.zNomeCampoField = Nothing
        Me.GGSpost2.zNumDecimali = 2
        Me.GGSpost2.zPriorita = 0
        Me.GGSpost2.zRsData = "TaRigheX"
        Me.GGSpost2.zTipo = GetType(String)
        Me.GGSpost2.zToolTipDescrizione = Nothing
        '
        'AaGG2
        '
        Me.AaGG2.BackColor = System.Drawing.Color.Transparent
        Me.AaGG2.Location = New System.Drawing.Point(160, 36)
        Me.AaGG2.Name = "AaGG2"
        Me.AaGG2.Size = New System.Drawing.Size(93, 20)
        Me.AaGG2.TabIndex = 220
        Me.AaGG2.Value = ""
        Me.AaGG2.zAllineaDx = False
        Me.AaGG2.zCaption = "al (gg/mese)"
        Me.AaGG2.zColoreBlu = False
        Me.AaGG2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.AaGG2.zLunLabel = 65
        Me.AaGG2.zMaiuscolo = False
        Me.AaGG2.zMaxDecimali = -1
        Me.AaGG2.zMaxLength = 32767
        Me.AaGG2.zMultiLine = False
        Me.AaGG2.zNomeCampoField = Nothing
        Me.AaGG2.zNumDecimali = 2
        Me.AaGG2.zPriorita = 0
        Me.AaGG2.zRsData = "TaRigheX"
        Me.AaGG2.zTipo = GetType(Short)
        Me.AaGG2.zToolTipDescrizione = Nothing
        '
        'DaGG2
        '
        Me.DaGG2.BackColor = System.Drawing.Color.Transparent
        Me.DaGG2.Location = New System.Drawing.Point(5, 36)
        Me.DaGG2.Name = "DaGG2"
        Me.DaGG2.Size = New System.Drawing.Size(95, 20)
        Me.DaGG2.TabIndex = 28
        Me.DaGG2.Value = ""
        Me.DaGG2.zAllineaDx = False
        Me.DaGG2.zCaption = "dal (gg/mese)"
        Me.DaGG2.zColoreBlu = False
        Me.DaGG2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.DaGG2.zLunLabel = 70
        Me.DaGG2.zMaiuscolo = False
        Me.DaGG2.zMaxDecimali = -1
        Me.DaGG2.zMaxLength = 32767
        Me.DaGG2.zMultiLine = False
        Me.DaGG2.zNomeCampoField = Nothing
        Me.DaGG2.zNumDecimali = 2
        Me.DaGG2.zPriorita = 0
        Me.DaGG2.zRsData = "TaRigheX"
        Me.DaGG2.zTipo = GetType(Short)
        Me.DaGG2.zToolTipDescrizione = Nothing
        '
        'GGSpost
        '
        Me.GGSpost.BackColor = System.Drawing.Color.Transparent
        Me.GGSpost.Location = New System.Drawing.Point(317, 11)
        Me.GGSpost.Name = "GGSpost"
        Me.GGSpost.Size = New System.Drawing.Size(180, 18)
        Me.GGSpost.TabIndex = 217
        Me.GGSpost.Value = ""
        Me.GGSpost.zAllineaDx = False
        Me.GGSpost.zCaption = "al giorno del mese successivo"
        Me.GGSpost.zColoreBlu = False
        Me.GGSpost.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.GGSpost.zLunLabel = 150
        Me.GGSpost.zMaiuscolo = False
        Me.GGSpost.zMaxDecimali = -1
        Me.GGSpost.zMaxLength = 32767
        Me.GGSpost.zMultiLine = False
        Me.GGSpost.zNomeCampoField = Nothing
        Me.GGSpost.zNumDecimali = 2
        Me.GGSpost.zPriorita = 0
        Me.GGSpost.zRsData = "TaRigheX"
        Me.GGSpost.zTipo = GetType(String)
        Me.GGSpost.zToolTipDescrizione = Nothing
        '
        'DaGG
        '
        Me.DaGG.BackColor = System.Drawing.Color.Transparent
        Me.DaGG.Location = New System.Drawing.Point(4, 10)
        Me.DaGG.Name = "DaGG"
        Me.DaGG.Size = New System.Drawing.Size(96, 20)
        Me.DaGG.TabIndex = 213
        Me.DaGG.Value = ""
        Me.DaGG.zAllineaDx = False
        Me.DaGG.zCaption = "dal (gg/mese)"
        Me.DaGG.zColoreBlu = False
        Me.DaGG.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.DaGG.zLunLabel = 70
        Me.DaGG.zMaiuscolo = False
        Me.DaGG.zMaxDecimali = -1
        Me.DaGG.zMaxLength = 32767
        Me.DaGG.zMultiLine = False
        Me.DaGG.zNomeCampoField = Nothing
        Me.DaGG.zNumDecimali = 2
        Me.DaGG.zPriorita = 0
        Me.DaGG.zRsData = "TaRigheX"
        Me.DaGG.zTipo = GetType(Short)
        Me.DaGG.zToolTipDescrizione = Nothing
        '
        'AaGG
        '
        Me.AaGG.BackColor = System.Drawing.Color.Transparent
        Me.AaGG.Location = New System.Drawing.Point(160, 10)
        Me.AaGG.Name = "AaGG"
        Me.AaGG.Size = New System.Drawing.Size(93, 20)
        Me.AaGG.TabIndex = 215
        Me.AaGG.Value = ""
        Me.AaGG.zAllineaDx = False
        Me.AaGG.zCaption = "al (gg/mese)"
        Me.AaGG.zColoreBlu = False
        Me.AaGG.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.AaGG.zLunLabel = 65
        Me.AaGG.zMaiuscolo = False
        Me.AaGG.zMaxDecimali = -1
        Me.AaGG.zMaxLength = 32767
        Me.AaGG.zMultiLine = False
        Me.AaGG.zNomeCampoField = Nothing
        Me.AaGG.zNumDecimali = 2
        Me.AaGG.zPriorita = 0
        Me.AaGG.zRsData = "TaRigheX"
        Me.AaGG.zTipo = GetType(Short)
        Me.AaGG.zToolTipDescrizione = Nothing
        '
        'PercImporto_r
        '
        Me.PercImporto_r.BackColor = System.Drawing.Color.Transparent
        Me.PercImporto_r.Location = New System.Drawing.Point(10, 67)
        Me.PercImporto_r.Name = "PercImporto_r"
        Me.PercImporto_r.Size = New System.Drawing.Size(198, 23)
        Me.PercImporto_r.TabIndex = 205
        Me.PercImporto_r.Value = ""
        Me.PercImporto_r.zAllineaDx = False
        Me.PercImporto_r.zCaption = "% su importo fattura"
        Me.PercImporto_r.zColoreBlu = False
        Me.PercImporto_r.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.PercImporto_r.zLunLabel = 135
        Me.PercImporto_r.zMaiuscolo = False
        Me.PercImporto_r.zMaxDecimali = -1
        Me.PercImporto_r.zMaxLength = 32767
        Me.PercImporto_r.zMultiLine = False
        Me.PercImporto_r.zNomeCampoField = "PercImporto"
        Me.PercImporto_r.zNumDecimali = 2
        Me.PercImporto_r.zPriorita = 0
        Me.PercImporto_r.zRsData = "TaRigheX"
        Me.PercImporto_r.zTipo = GetType(String)
        Me.PercImporto_r.zToolTipDescrizione = Nothing
        '
        'DescrizioneRighe
        '
        Me.DescrizioneRighe.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneRighe.Enabled = False
        Me.DescrizioneRighe.Location = New System.Drawing.Point(542, 137)
        Me.DescrizioneRighe.Name = "DescrizioneRighe"
        Me.DescrizioneRighe.Size = New System.Drawing.Size(170, 20)
        Me.DescrizioneRighe.TabIndex = 37
        Me.DescrizioneRighe.Value = ""
        Me.DescrizioneRighe.Visible = False
        Me.DescrizioneRighe.zAllineaDx = False
        Me.DescrizioneRighe.zCaption = "DescrizioneRighe"
        Me.DescrizioneRighe.zColoreBlu = False
        Me.DescrizioneRighe.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.DescrizioneRighe.zLunLabel = 0
        Me.DescrizioneRighe.zMaiuscolo = False
        Me.DescrizioneRighe.zMaxDecimali = -1
        Me.DescrizioneRighe.zMaxLength = 32767
        Me.DescrizioneRighe.zMultiLine = True
        Me.DescrizioneRighe.zNomeCampoField = "Descrizione"
        Me.DescrizioneRighe.zNumDecimali = 2
        Me.DescrizioneRighe.zPriorita = 0
        Me.DescrizioneRighe.zRsData = "TaRigheX"
        Me.DescrizioneRighe.zTipo = GetType(String)
        Me.DescrizioneRighe.zToolTipDescrizione = Nothing
        '
        'DopoMesi
        '
        Me.DopoMesi.BackColor = System.Drawing.Color.Transparent
        Me.DopoMesi.Location = New System.Drawing.Point(214, 67)
        Me.DopoMesi.Name = "DopoMesi"
        Me.DopoMesi.Size = New System.Drawing.Size(229, 23)
        Me.DopoMesi.TabIndex = 18
        Me.DopoMesi.TabStop = False
        Me.DopoMesi.Value = ""
        Me.DopoMesi.zAllineaDx = False
        Me.DopoMesi.zCaption = "Mesi dalla data fattura"
        Me.DopoMesi.zColoreBlu = False
        Me.DopoMesi.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.DopoMesi.zLunLabel = 150
        Me.DopoMesi.zMaiuscolo = False
        Me.DopoMesi.zMaxDecimali = -1
        Me.DopoMesi.zMaxLength = 32767
        Me.DopoMesi.zMultiLine = False
        Me.DopoMesi.zNomeCampoField = Nothing
        Me.DopoMesi.zNumDecimali = 2
        Me.DopoMesi.zPriorita = 0
        Me.DopoMesi.zRsData = "TaRigheX"
        Me.DopoMesi.zTipo = GetType(Short)
        Me.DopoMesi.zToolTipDescrizione = Nothing
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(602, 182)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(97, 25)
        Me.pEliminaRigaX.TabIndex = 227
        Me.pEliminaRigaX.Text = "Elimina rata"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.EliminaRiga
        Me.pEliminaRigaX.zTred = False
        '
        'GGFisso
        '
        Me.GGFisso.BackColor = System.Drawing.Color.Transparent
        Me.GGFisso.Location = New System.Drawing.Point(644, 87)
        Me.GGFisso.Name = "GGFisso"
        Me.GGFisso.Size = New System.Drawing.Size(24, 23)
        Me.GGFisso.TabIndex = 211
        Me.GGFisso.Value = ""
        Me.GGFisso.zAllineaDx = False
        Me.GGFisso.zCaption = "GGFisso"
        Me.GGFisso.zColoreBlu = False
        Me.GGFisso.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.GGFisso.zLunLabel = 0
        Me.GGFisso.zMaiuscolo = False
        Me.GGFisso.zMaxDecimali = -1
        Me.GGFisso.zMaxLength = 32767
        Me.GGFisso.zMultiLine = False
        Me.GGFisso.zNomeCampoField = Nothing
        Me.GGFisso.zNumDecimali = 2
        Me.GGFisso.zPriorita = 0
        Me.GGFisso.zRsData = "TaRigheX"
        Me.GGFisso.zTipo = GetType(Short)
        Me.GGFisso.zToolTipDescrizione = Nothing
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(466, 182)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(120, 25)
        Me.PConfermaRigaX.TabIndex = 226
        Me.PConfermaRigaX.Text = "Conferma rata"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConfermaRigaX.zTred = False
        '
        'DataFattura
        '
        Me.DataFattura.BackColor = System.Drawing.Color.Transparent
        Me.DataFattura.Location = New System.Drawing.Point(548, 68)
        Me.DataFattura.Name = "DataFattura"
        Me.DataFattura.Size = New System.Drawing.Size(90, 23)
        Me.DataFattura.TabIndex = 209
        Me.DataFattura.Value = ""
        Me.DataFattura.zAllineaDx = False
        Me.DataFattura.zCaption = "data fattura"
        Me.DataFattura.zColoreBlu = False
        Me.DataFattura.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.DataFattura.zLunLabel = 65
        Me.DataFattura.zMaiuscolo = False
        Me.DataFattura.zMaxDecimali = -1
        Me.DataFattura.zMaxLength = 32767
        Me.DataFattura.zMultiLine = False
        Me.DataFattura.zNomeCampoField = Nothing
        Me.DataFattura.zNumDecimali = 2
        Me.DataFattura.zPriorita = 0
        Me.DataFattura.zRsData = "TaRigheX"
        Me.DataFattura.zTipo = GetType(Boolean)
        Me.DataFattura.zToolTipDescrizione = Nothing
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(705, 0)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(19, 20)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheX"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'FineMese
        '
        Me.FineMese.BackColor = System.Drawing.Color.Transparent
        Me.FineMese.Location = New System.Drawing.Point(548, 50)
        Me.FineMese.Name = "FineMese"
        Me.FineMese.Size = New System.Drawing.Size(78, 23)
        Me.FineMese.TabIndex = 208
        Me.FineMese.Value = ""
        Me.FineMese.zAllineaDx = False
        Me.FineMese.zCaption = "fine mese"
        Me.FineMese.zColoreBlu = False
        Me.FineMese.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.FineMese.zLunLabel = 65
        Me.FineMese.zMaiuscolo = False
        Me.FineMese.zMaxDecimali = -1
        Me.FineMese.zMaxLength = 32767
        Me.FineMese.zMultiLine = False
        Me.FineMese.zNomeCampoField = Nothing
        Me.FineMese.zNumDecimali = 2
        Me.FineMese.zPriorita = 0
        Me.FineMese.zRsData = "TaRigheX"
        Me.FineMese.zTipo = GetType(Boolean)
        Me.FineMese.zToolTipDescrizione = Nothing
        '
        'GiornoFisso
        '
        Me.GiornoFisso.BackColor = System.Drawing.Color.Transparent
        Me.GiornoFisso.Location = New System.Drawing.Point(548, 86)
        Me.GiornoFisso.Name = "GiornoFisso"
        Me.GiornoFisso.Size = New System.Drawing.Size(95, 23)
        Me.GiornoFisso.TabIndex = 210
        Me.GiornoFisso.Value = ""
        Me.GiornoFisso.zAllineaDx = False
        Me.GiornoFisso.zCaption = "giorno fisso"
        Me.GiornoFisso.zColoreBlu = False
        Me.GiornoFisso.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.GiornoFisso.zLunLabel = 65
        Me.GiornoFisso.zMaiuscolo = False
        Me.GiornoFisso.zMaxDecimali = -1
        Me.GiornoFisso.zMaxLength = 32767
        Me.GiornoFisso.zMultiLine = False
        Me.GiornoFisso.zNomeCampoField = Nothing
        Me.GiornoFisso.zNumDecimali = 2
        Me.GiornoFisso.zPriorita = 0
        Me.GiornoFisso.zRsData = "TarigheX"
        Me.GiornoFisso.zTipo = GetType(Boolean)
        Me.GiornoFisso.zToolTipDescrizione = Nothing
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(10, 62)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(727, 135)
        Me.GrigliaRigheX.TabIndex = 201
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = Nothing
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSpessoreBordo = 1
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'FrameTest
        '
        Me.FrameTest.Controls.Add(Me.ListBox1)
        Me.FrameTest.Controls.Add(Me.DtFat2)
        Me.FrameTest.Controls.Add(Me.Label2)
        Me.FrameTest.Controls.Add(Me.pEseguiTest)
        Me.FrameTest.Controls.Add(Me.Importo)
        Me.FrameTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTest.Location = New System.Drawing.Point(8, 444)
        Me.FrameTest.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameTest.Name = "FrameTest"
        Me.FrameTest.Size = New System.Drawing.Size(729, 65)
        Me.FrameTest.TabIndex = 228
        Me.FrameTest.zCaption = " test date scadenze ed importi"
        Me.FrameTest.zColore = System.Drawing.Color.Transparent
        Me.FrameTest.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FrameTest.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTest.zSpessoreBordo = 1
        Me.FrameTest.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameTest.zTred = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(385, 7)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(204, 56)
        Me.ListBox1.TabIndex = 43
        '
        'DtFat2
        '
        Me.DtFat2.BackColor = System.Drawing.Color.Transparent
        Me.DtFat2.Location = New System.Drawing.Point(12, 21)
        Me.DtFat2.Name = "DtFat2"
        Me.DtFat2.Size = New System.Drawing.Size(125, 23)
        Me.DtFat2.TabIndex = 228
        Me.DtFat2.Value = ""
        Me.DtFat2.zAllineaDx = False
        Me.DtFat2.zCaption = "Data Fattura"
        Me.DtFat2.zColoreBlu = False
        Me.DtFat2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.DtFat2.zLunLabel = 70
        Me.DtFat2.zMaiuscolo = False
        Me.DtFat2.zMaxDecimali = -1
        Me.DtFat2.zMaxLength = 32767
        Me.DtFat2.zMultiLine = False
        Me.DtFat2.zNomeCampoField = Nothing
        Me.DtFat2.zNumDecimali = 2
        Me.DtFat2.zPriorita = 0
        Me.DtFat2.zRsData = ""
        Me.DtFat2.zTipo = GetType(Date)
        Me.DtFat2.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(327, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Scadenze:"
        '
        'pEseguiTest
        '
        Me.pEseguiTest.Location = New System.Drawing.Point(239, 21)
        Me.pEseguiTest.Name = "pEseguiTest"
        Me.pEseguiTest.Size = New System.Drawing.Size(71, 20)
        Me.pEseguiTest.TabIndex = 230
        Me.pEseguiTest.Text = "Esegui Test"
        Me.pEseguiTest.UseVisualStyleBackColor = True
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Location = New System.Drawing.Point(143, 21)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(90, 20)
        Me.Importo.TabIndex = 229
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Importo.zLunLabel = 40
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = Nothing
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = ""
        Me.Importo.zTipo = GetType(Decimal)
        Me.Importo.zToolTipDescrizione = Nothing
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(20, 204)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRigaX.TabIndex = 200
        Me.PNuovaRigaX.Text = "Nuova rata"
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.NuovaRiga
        Me.PNuovaRigaX.zTred = False
        '
        'zCodiciPagamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 639)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.Name = "zCodiciPagamento"
        Me.Tag = "NOTAB"
        Me.Text = "Codici pagamento"
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.FrameRegPagamento.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.FrameRigaX.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.FrameTest.ResumeLayout(False)
        Me.FrameTest.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
