Partial Class zCausaliArticoli
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante Progettazione codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCausaliArticoli))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Labelxxx = New BrariZa.LabelMultiLine()
        Me.DescrizionePreImp = New BrariZa.iDatiText()
        Me.ContropAutomatiche = New BrariZa.iDatiText()
        Me.FrameRigaMov = New BrariZa.Frame()
        Me.AntFatt = New BrariZa.iDatiText()
        Me.CdCR1 = New BrariZa.Rt()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.Posi = New BrariZa.iDatiText()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.Ant = New BrariZa.iDatiText()
        Me.InserisciSaldo = New System.Windows.Forms.Button()
        Me.ContoR1 = New BrariZa.Rt()
        Me.InserisciSbilancio = New System.Windows.Forms.Button()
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
        Me.pEliminaRigaMov = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaMov = New BrariZa.Bottone(Me.components)
        Me.ImpoAvere = New BrariZa.iDatiText()
        Me.PNuovaRigaMov = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheMov = New BrariZa.GrigliaX()
        Me.Sbilancio = New BrariZa.McTotali()
        Me.TotAvere = New BrariZa.McTotali()
        Me.TotDare = New BrariZa.McTotali()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.RegimeDiCassa = New BrariZa.Rt()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.Frame6 = New BrariZa.Frame()
        Me.pRegPreImp = New System.Windows.Forms.Button()
        Me.RegPreImp = New BrariZa.iDatiText()
        Me.PanelAutomatismi = New System.Windows.Forms.Panel()
        Me.ContoD = New BrariZa.Rt()
        Me.CfpD = New BrariZa.RtCombo()
        Me.ContoA = New BrariZa.Rt()
        Me.AntD = New BrariZa.iDatiText()
        Me.CfpA = New BrariZa.RtCombo()
        Me.AntA = New BrariZa.iDatiText()
        Me.Ripete = New BrariZa.iDatiText()
        Me.AutoPrimaNota = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Frame4 = New BrariZa.Frame()
        Me.ContoCassaBanca = New BrariZa.Rt()
        Me.ImportoSpese = New BrariZa.iDatiText()
        Me.ContoSpese = New BrariZa.Rt()
        Me.ContoArrot = New BrariZa.Rt()
        Me.Cod = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame5 = New BrariZa.Frame()
        Me.PConfermaStCausali = New BrariZa.Bottone(Me.components)
        Me.Frame2 = New BrariZa.Frame()
        Me.Bottone1 = New BrariZa.Bottone(Me.components)
        Me.CauPagScadPassive = New BrariZa.Rt()
        Me.CauPagScadAttive = New BrariZa.Rt()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.pDuplica = New BrariZa.Bottone(Me.components)
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.pEliminaTutteLeRighe = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.FrameRigaMov.SuspendLayout()
        Me.FrameControp.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.PanelAutomatismi.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(906, 606)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(902, 583)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(702, 543)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(794, 543)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Cancella
        Me.PElimina.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(4, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(892, 554)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.LabelMultiLine1)
        Me.TabDati2.Controls.Add(Me.Labelxxx)
        Me.TabDati2.Controls.Add(Me.DescrizionePreImp)
        Me.TabDati2.Controls.Add(Me.ContropAutomatiche)
        Me.TabDati2.Controls.Add(Me.FrameRigaMov)
        Me.TabDati2.Controls.Add(Me.PNuovaRigaMov)
        Me.TabDati2.Controls.Add(Me.GrigliaRigheMov)
        Me.TabDati2.Controls.Add(Me.Sbilancio)
        Me.TabDati2.Controls.Add(Me.TotAvere)
        Me.TabDati2.Controls.Add(Me.TotDare)
        Me.TabDati2.Controls.Add(Me.pEliminaTutteLeRighe)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(888, 531)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "registrazione preimpostata"
        Me.TabDati2.zVisible = True
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(529, 20)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(365, 60)
        Me.LabelMultiLine1.TabIndex = 211
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.LabelMultiLine1.zText = "La registrazione preimpostata si può anche recuperare da registrazioni preesisten" &
    "ti effettuate da 'registrazioni non iva prima nota'"
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Labelxxx
        '
        Me.Labelxxx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labelxxx.Location = New System.Drawing.Point(16, 19)
        Me.Labelxxx.Name = "Labelxxx"
        Me.Labelxxx.Size = New System.Drawing.Size(528, 24)
        Me.Labelxxx.TabIndex = 210
        Me.Labelxxx.zBackColor = System.Drawing.SystemColors.Control
        Me.Labelxxx.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Labelxxx.zText = "Registrazione preimpostata complessa con infiniti conti (diversi a diversi) "
        Me.Labelxxx.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'DescrizionePreImp
        '
        Me.DescrizionePreImp.BackColor = System.Drawing.Color.Transparent
        Me.DescrizionePreImp.Location = New System.Drawing.Point(12, 102)
        Me.DescrizionePreImp.Name = "DescrizionePreImp"
        Me.DescrizionePreImp.Size = New System.Drawing.Size(316, 38)
        Me.DescrizionePreImp.TabIndex = 209
        Me.DescrizionePreImp.Value = ""
        Me.DescrizionePreImp.zAllineaDx = False
        Me.DescrizionePreImp.zCaption = "descrizione"
        Me.DescrizionePreImp.zColoreBlu = False
        Me.DescrizionePreImp.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.DescrizionePreImp.zLunLabel = 80
        Me.DescrizionePreImp.zMaiuscolo = False
        Me.DescrizionePreImp.zMaxDecimali = -1
        Me.DescrizionePreImp.zMaxLength = 32767
        Me.DescrizionePreImp.zMultiLine = True
        Me.DescrizionePreImp.zNomeCampoField = Nothing
        Me.DescrizionePreImp.zNumDecimali = 0
        Me.DescrizionePreImp.zPriorita = 0
        Me.DescrizionePreImp.zRsData = "TaInte"
        Me.DescrizionePreImp.zTipo = GetType(String)
        Me.DescrizionePreImp.zToolTipDescrizione = Nothing
        '
        'ContropAutomatiche
        '
        Me.ContropAutomatiche.BackColor = System.Drawing.Color.Transparent
        Me.ContropAutomatiche.Location = New System.Drawing.Point(694, 126)
        Me.ContropAutomatiche.Name = "ContropAutomatiche"
        Me.ContropAutomatiche.Size = New System.Drawing.Size(174, 23)
        Me.ContropAutomatiche.TabIndex = 205
        Me.ContropAutomatiche.Value = ""
        Me.ContropAutomatiche.Visible = False
        Me.ContropAutomatiche.zAllineaDx = False
        Me.ContropAutomatiche.zCaption = "contropartite automatiche"
        Me.ContropAutomatiche.zColoreBlu = False
        Me.ContropAutomatiche.zDimensione = BrariZa.Varie.Dimensioni.piccola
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
        'FrameRigaMov
        '
        Me.FrameRigaMov.Controls.Add(Me.AntFatt)
        Me.FrameRigaMov.Controls.Add(Me.CdCR1)
        Me.FrameRigaMov.Controls.Add(Me.Label12)
        Me.FrameRigaMov.Controls.Add(Me.Posi)
        Me.FrameRigaMov.Controls.Add(Me.McHelp4)
        Me.FrameRigaMov.Controls.Add(Me.Ant)
        Me.FrameRigaMov.Controls.Add(Me.InserisciSaldo)
        Me.FrameRigaMov.Controls.Add(Me.ContoR1)
        Me.FrameRigaMov.Controls.Add(Me.InserisciSbilancio)
        Me.FrameRigaMov.Controls.Add(Me.ImpoDare)
        Me.FrameRigaMov.Controls.Add(Me.Label2)
        Me.FrameRigaMov.Controls.Add(Me.Label1)
        Me.FrameRigaMov.Controls.Add(Me.cfpR1)
        Me.FrameRigaMov.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaMov.Controls.Add(Me.nl)
        Me.FrameRigaMov.Controls.Add(Me.FrameControp)
        Me.FrameRigaMov.Controls.Add(Me.pEliminaRigaMov)
        Me.FrameRigaMov.Controls.Add(Me.PConfermaRigaMov)
        Me.FrameRigaMov.Controls.Add(Me.ImpoAvere)
        Me.FrameRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaMov.Location = New System.Drawing.Point(11, 363)
        Me.FrameRigaMov.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaMov.Name = "FrameRigaMov"
        Me.FrameRigaMov.Size = New System.Drawing.Size(857, 117)
        Me.FrameRigaMov.TabIndex = 202
        Me.FrameRigaMov.zCaption = "Dati riga"
        Me.FrameRigaMov.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaMov.zSpessoreBordo = 1
        Me.FrameRigaMov.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaMov.zTred = False
        '
        'AntFatt
        '
        Me.AntFatt.BackColor = System.Drawing.Color.Transparent
        Me.AntFatt.Enabled = False
        Me.AntFatt.Location = New System.Drawing.Point(681, 11)
        Me.AntFatt.Name = "AntFatt"
        Me.AntFatt.Size = New System.Drawing.Size(61, 24)
        Me.AntFatt.TabIndex = 305
        Me.AntFatt.Value = ""
        Me.AntFatt.Visible = False
        Me.AntFatt.zAllineaDx = False
        Me.AntFatt.zCaption = "AntFatt"
        Me.AntFatt.zColoreBlu = False
        Me.AntFatt.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        'CdCR1
        '
        Me.CdCR1.BackColor = System.Drawing.Color.Transparent
        Me.CdCR1.Location = New System.Drawing.Point(624, 38)
        Me.CdCR1.Name = "CdCR1"
        Me.CdCR1.Size = New System.Drawing.Size(74, 23)
        Me.CdCR1.TabIndex = 722
        Me.CdCR1.Value = ""
        Me.CdCR1.zAllineaDx = False
        Me.CdCR1.zCaption = "CdCR1"
        Me.CdCR1.zColoreBlu = False
        Me.CdCR1.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        Me.Label12.Location = New System.Drawing.Point(624, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 723
        Me.Label12.Text = "CdC"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(745, 11)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(35, 18)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.piccolissima5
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
        Me.McHelp4.Location = New System.Drawing.Point(597, 11)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(142, 20)
        Me.McHelp4.TabIndex = 314
        Me.McHelp4.TabStop = False
        Me.McHelp4.Visible = False
        Me.McHelp4.zCaption = "istruzioni su anticipi"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.piccolissima5
        Me.McHelp4.zFileDaAprire = "RegistrazioneAnticipi.html"
        '
        'Ant
        '
        Me.Ant.BackColor = System.Drawing.Color.Transparent
        Me.Ant.Location = New System.Drawing.Point(597, 1)
        Me.Ant.Name = "Ant"
        Me.Ant.Size = New System.Drawing.Size(117, 31)
        Me.Ant.TabIndex = 304
        Me.Ant.Value = ""
        Me.Ant.Visible = False
        Me.Ant.zAllineaDx = False
        Me.Ant.zCaption = "Anticipo su fattura da emettere o ricevere"
        Me.Ant.zColoreBlu = False
        Me.Ant.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        'InserisciSaldo
        '
        Me.InserisciSaldo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciSaldo.Location = New System.Drawing.Point(421, 38)
        Me.InserisciSaldo.Name = "InserisciSaldo"
        Me.InserisciSaldo.Size = New System.Drawing.Size(14, 20)
        Me.InserisciSaldo.TabIndex = 313
        Me.InserisciSaldo.Text = "s"
        Me.InserisciSaldo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciSaldo.UseVisualStyleBackColor = True
        '
        'ContoR1
        '
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(14, 34)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(404, 24)
        Me.ContoR1.TabIndex = 301
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "ContoR1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.ContoR1.zEsceAncheSeNonEsiste = False
        Me.ContoR1.zEventoBinocolo = False
        Me.ContoR1.zINIfile = ""
        Me.ContoR1.zLunCod = 70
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
        Me.InserisciSbilancio.Location = New System.Drawing.Point(436, 38)
        Me.InserisciSbilancio.Name = "InserisciSbilancio"
        Me.InserisciSbilancio.Size = New System.Drawing.Size(14, 20)
        Me.InserisciSbilancio.TabIndex = 312
        Me.InserisciSbilancio.Text = "i"
        Me.InserisciSbilancio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciSbilancio.UseVisualStyleBackColor = True
        '
        'ImpoDare
        '
        Me.ImpoDare.BackColor = System.Drawing.Color.Transparent
        Me.ImpoDare.Location = New System.Drawing.Point(454, 37)
        Me.ImpoDare.Name = "ImpoDare"
        Me.ImpoDare.Size = New System.Drawing.Size(75, 24)
        Me.ImpoDare.TabIndex = 302
        Me.ImpoDare.Value = ""
        Me.ImpoDare.zAllineaDx = True
        Me.ImpoDare.zCaption = "dare"
        Me.ImpoDare.zColoreBlu = False
        Me.ImpoDare.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.ImpoDare.zLunLabel = 0
        Me.ImpoDare.zMaiuscolo = False
        Me.ImpoDare.zMaxDecimali = -1
        Me.ImpoDare.zMaxLength = 32767
        Me.ImpoDare.zMultiLine = False
        Me.ImpoDare.zNomeCampoField = Nothing
        Me.ImpoDare.zNumDecimali = 0
        Me.ImpoDare.zPriorita = 0
        Me.ImpoDare.zRsData = "TaRigheMov"
        Me.ImpoDare.zTipo = GetType(Decimal)
        Me.ImpoDare.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(533, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "avere"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.normale
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(455, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 15)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "dare"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.normale
        '
        'cfpR1
        '
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(14, 13)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(94, 21)
        Me.cfpR1.TabIndex = 300
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.cfpR1.zLunLabel = 70
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = "TaRigheMov"
        Me.cfpR1.zT1Invisible = True
        '
        'DescrizioneMov
        '
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(11, 72)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(278, 33)
        Me.DescrizioneMov.TabIndex = 306
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        Me.nl.Location = New System.Drawing.Point(776, 9)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(32, 18)
        Me.nl.TabIndex = 50
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.piccolissima5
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
        Me.FrameControp.Location = New System.Drawing.Point(815, 9)
        Me.FrameControp.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameControp.Name = "FrameControp"
        Me.FrameControp.Size = New System.Drawing.Size(301, 37)
        Me.FrameControp.TabIndex = 49
        Me.FrameControp.Visible = False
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
        Me.DiversiControp.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        Me.CfpControp.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        Me.ContoControp.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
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
        'pEliminaRigaMov
        '
        Me.pEliminaRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaMov.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaMov.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaMov.Location = New System.Drawing.Point(582, 77)
        Me.pEliminaRigaMov.Name = "pEliminaRigaMov"
        Me.pEliminaRigaMov.Size = New System.Drawing.Size(122, 28)
        Me.pEliminaRigaMov.TabIndex = 311
        Me.pEliminaRigaMov.Text = "Elimina riga"
        Me.pEliminaRigaMov.UseVisualStyleBackColor = True
        Me.pEliminaRigaMov.zTipo = BrariZa.Bottone.TipiBottone.EliminaRiga
        Me.pEliminaRigaMov.zTred = False
        '
        'PConfermaRigaMov
        '
        Me.PConfermaRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaMov.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaMov.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaMov.Location = New System.Drawing.Point(454, 75)
        Me.PConfermaRigaMov.Name = "PConfermaRigaMov"
        Me.PConfermaRigaMov.Size = New System.Drawing.Size(122, 30)
        Me.PConfermaRigaMov.TabIndex = 310
        Me.PConfermaRigaMov.Text = "Conferma riga"
        Me.PConfermaRigaMov.UseVisualStyleBackColor = True
        Me.PConfermaRigaMov.zTipo = BrariZa.Bottone.TipiBottone.ConfermaRiga
        Me.PConfermaRigaMov.zTred = False
        '
        'ImpoAvere
        '
        Me.ImpoAvere.BackColor = System.Drawing.Color.Transparent
        Me.ImpoAvere.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImpoAvere.Location = New System.Drawing.Point(532, 37)
        Me.ImpoAvere.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImpoAvere.Name = "ImpoAvere"
        Me.ImpoAvere.Size = New System.Drawing.Size(81, 24)
        Me.ImpoAvere.TabIndex = 303
        Me.ImpoAvere.Value = ""
        Me.ImpoAvere.zAllineaDx = True
        Me.ImpoAvere.zCaption = "avere"
        Me.ImpoAvere.zColoreBlu = False
        Me.ImpoAvere.zDimensione = BrariZa.Varie.Dimensioni.normale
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
        'PNuovaRigaMov
        '
        Me.PNuovaRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaMov.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaMov.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaMov.Location = New System.Drawing.Point(12, 375)
        Me.PNuovaRigaMov.Name = "PNuovaRigaMov"
        Me.PNuovaRigaMov.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRigaMov.TabIndex = 204
        Me.PNuovaRigaMov.Text = "Nuova riga"
        Me.PNuovaRigaMov.UseVisualStyleBackColor = True
        Me.PNuovaRigaMov.zTipo = BrariZa.Bottone.TipiBottone.NuovaRiga
        Me.PNuovaRigaMov.zTred = False
        '
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(12, 146)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(856, 211)
        Me.GrigliaRigheMov.TabIndex = 203
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheMov.zCaption = "registrazione preimpostata"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'Sbilancio
        '
        Me.Sbilancio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sbilancio.Location = New System.Drawing.Point(577, 363)
        Me.Sbilancio.Name = "Sbilancio"
        Me.Sbilancio.Size = New System.Drawing.Size(139, 18)
        Me.Sbilancio.TabIndex = 208
        Me.Sbilancio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sbilancio.zCaption = "Sbilancio"
        Me.Sbilancio.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Sbilancio.ZLarghezza = 0
        Me.Sbilancio.zMaschera = "#,###,##0.00"
        Me.Sbilancio.zNoBordo = False
        '
        'TotAvere
        '
        Me.TotAvere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotAvere.Location = New System.Drawing.Point(416, 363)
        Me.TotAvere.Name = "TotAvere"
        Me.TotAvere.Size = New System.Drawing.Size(155, 18)
        Me.TotAvere.TabIndex = 207
        Me.TotAvere.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotAvere.zCaption = "Totale avere"
        Me.TotAvere.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.TotAvere.ZLarghezza = 0
        Me.TotAvere.zMaschera = "#,###,##0.00"
        Me.TotAvere.zNoBordo = False
        '
        'TotDare
        '
        Me.TotDare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDare.Location = New System.Drawing.Point(260, 363)
        Me.TotDare.Name = "TotDare"
        Me.TotDare.Size = New System.Drawing.Size(150, 18)
        Me.TotDare.TabIndex = 206
        Me.TotDare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDare.zCaption = "Totale dare"
        Me.TotDare.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.TotDare.ZLarghezza = 0
        Me.TotDare.zMaschera = "#,###,##0.00"
        Me.TotDare.zNoBordo = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.RegimeDiCassa)
        Me.TabDati1.Controls.Add(Me.McHelp3)
        Me.TabDati1.Controls.Add(Me.Frame6)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Frame4)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(888, 531)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'RegimeDiCassa
        '
        Me.RegimeDiCassa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RegimeDiCassa.BackColor = System.Drawing.Color.Transparent
        Me.RegimeDiCassa.Location = New System.Drawing.Point(49, 487)
        Me.RegimeDiCassa.Margin = New System.Windows.Forms.Padding(4)
        Me.RegimeDiCassa.Name = "RegimeDiCassa"
        Me.RegimeDiCassa.Size = New System.Drawing.Size(535, 23)
        Me.RegimeDiCassa.TabIndex = 327
        Me.RegimeDiCassa.Value = ""
        Me.RegimeDiCassa.zAllineaDx = False
        Me.RegimeDiCassa.zCaption = "Registro Incassi o Pagamenti (regime di cassa)"
        Me.RegimeDiCassa.zColoreBlu = False
        Me.RegimeDiCassa.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.RegimeDiCassa.zEsceAncheSeNonEsiste = False
        Me.RegimeDiCassa.zEventoBinocolo = False
        Me.RegimeDiCassa.zINIfile = ""
        Me.RegimeDiCassa.zLunCod = 25
        Me.RegimeDiCassa.zLunLabel = 310
        Me.RegimeDiCassa.zMaiuscolo = True
        Me.RegimeDiCassa.zMaxLength = 32767
        Me.RegimeDiCassa.zNomeCampoDescr = "Descrizione"
        Me.RegimeDiCassa.zNomeCampoDescr1 = ""
        Me.RegimeDiCassa.zNomeCampoField = ""
        Me.RegimeDiCassa.zNomeCampoIngresso = "Cod"
        Me.RegimeDiCassa.zObbligatorio = False
        Me.RegimeDiCassa.zOrderBy = "cod"
        Me.RegimeDiCassa.zOrdineDescrescente = False
        Me.RegimeDiCassa.zPriorita = 0
        Me.RegimeDiCassa.zRecordSource = "Select Cod,Descrizione,id from RegimeDiCassa"
        Me.RegimeDiCassa.zRsData = "TaInte"
        Me.RegimeDiCassa.zSt = Nothing
        Me.RegimeDiCassa.zTipo = GetType(String)
        Me.RegimeDiCassa.zTitolo = "Ricerca "
        Me.RegimeDiCassa.zToolTipDescrizione = Nothing
        Me.RegimeDiCassa.zTrePt = False
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(19, 472)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(313, 30)
        Me.McHelp3.TabIndex = 328
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "istruzioni per contabilità semplificata in regime di cassa"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        Me.McHelp3.zFileDaAprire = "RegimeDiCassa.aspx"
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.pRegPreImp)
        Me.Frame6.Controls.Add(Me.RegPreImp)
        Me.Frame6.Controls.Add(Me.PanelAutomatismi)
        Me.Frame6.Controls.Add(Me.Ripete)
        Me.Frame6.Controls.Add(Me.AutoPrimaNota)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(15, 132)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(773, 181)
        Me.Frame6.TabIndex = 105
        Me.Frame6.zCaption = "se la causale viene usata in 'registrazioni non iva prima nota'"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'pRegPreImp
        '
        Me.pRegPreImp.Location = New System.Drawing.Point(475, 143)
        Me.pRegPreImp.Name = "pRegPreImp"
        Me.pRegPreImp.Size = New System.Drawing.Size(286, 25)
        Me.pRegPreImp.TabIndex = 105
        Me.pRegPreImp.Text = "Inserisci/modifica registrazione preimpostata"
        Me.pRegPreImp.UseVisualStyleBackColor = True
        '
        'RegPreImp
        '
        Me.RegPreImp.BackColor = System.Drawing.Color.Transparent
        Me.RegPreImp.Location = New System.Drawing.Point(18, 143)
        Me.RegPreImp.Name = "RegPreImp"
        Me.RegPreImp.Size = New System.Drawing.Size(479, 23)
        Me.RegPreImp.TabIndex = 104
        Me.RegPreImp.Value = ""
        Me.RegPreImp.zAllineaDx = False
        Me.RegPreImp.zCaption = "Registrazione preimpostata complessa con infiniti conti (diversi a diversi) : "
        Me.RegPreImp.zColoreBlu = False
        Me.RegPreImp.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.RegPreImp.zLunLabel = 100
        Me.RegPreImp.zMaiuscolo = False
        Me.RegPreImp.zMaxDecimali = -1
        Me.RegPreImp.zMaxLength = 32767
        Me.RegPreImp.zMultiLine = False
        Me.RegPreImp.zNomeCampoField = ""
        Me.RegPreImp.zNumDecimali = 0
        Me.RegPreImp.zPriorita = 0
        Me.RegPreImp.zRsData = "TaInte"
        Me.RegPreImp.zTipo = GetType(Boolean)
        Me.RegPreImp.zToolTipDescrizione = Nothing
        '
        'PanelAutomatismi
        '
        Me.PanelAutomatismi.Controls.Add(Me.ContoD)
        Me.PanelAutomatismi.Controls.Add(Me.CfpD)
        Me.PanelAutomatismi.Controls.Add(Me.ContoA)
        Me.PanelAutomatismi.Controls.Add(Me.AntD)
        Me.PanelAutomatismi.Controls.Add(Me.CfpA)
        Me.PanelAutomatismi.Controls.Add(Me.AntA)
        Me.PanelAutomatismi.Location = New System.Drawing.Point(25, 68)
        Me.PanelAutomatismi.Name = "PanelAutomatismi"
        Me.PanelAutomatismi.Size = New System.Drawing.Size(720, 64)
        Me.PanelAutomatismi.TabIndex = 103
        '
        'ContoD
        '
        Me.ContoD.BackColor = System.Drawing.Color.Transparent
        Me.ContoD.Location = New System.Drawing.Point(207, 5)
        Me.ContoD.Name = "ContoD"
        Me.ContoD.Size = New System.Drawing.Size(386, 23)
        Me.ContoD.TabIndex = 92
        Me.ContoD.Value = ""
        Me.ContoD.zAllineaDx = False
        Me.ContoD.zCaption = "ContoD"
        Me.ContoD.zColoreBlu = False
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ContoD.zEsceAncheSeNonEsiste = False
        Me.ContoD.zEventoBinocolo = False
        Me.ContoD.zINIfile = ""
        Me.ContoD.zLunCod = 80
        Me.ContoD.zLunLabel = 0
        Me.ContoD.zMaiuscolo = True
        Me.ContoD.zMaxLength = 32767
        Me.ContoD.zNomeCampoDescr = "Descrizione1"
        Me.ContoD.zNomeCampoDescr1 = ""
        Me.ContoD.zNomeCampoField = ""
        Me.ContoD.zNomeCampoIngresso = "cod"
        Me.ContoD.zObbligatorio = False
        Me.ContoD.zOrderBy = "cod"
        Me.ContoD.zOrdineDescrescente = False
        Me.ContoD.zPriorita = 0
        Me.ContoD.zRecordSource = "Select * from "
        Me.ContoD.zRsData = "TaInte"
        Me.ContoD.zSt = Nothing
        Me.ContoD.zTipo = GetType(String)
        Me.ContoD.zTitolo = ""
        Me.ContoD.zToolTipDescrizione = Nothing
        Me.ContoD.zTrePt = True
        '
        'CfpD
        '
        Me.CfpD.BackColor = System.Drawing.Color.Transparent
        Me.CfpD.Location = New System.Drawing.Point(11, 5)
        Me.CfpD.Name = "CfpD"
        Me.CfpD.Size = New System.Drawing.Size(190, 21)
        Me.CfpD.TabIndex = 93
        Me.CfpD.Value = ""
        Me.CfpD.zAllineaDx = False
        Me.CfpD.zCaption = "Conto dare"
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CfpD.zLunLabel = 90
        Me.CfpD.zNomeCampoField = ""
        Me.CfpD.zPriorita = 1
        Me.CfpD.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpD.zRsData = "TaInte"
        Me.CfpD.zT1Invisible = False
        '
        'ContoA
        '
        Me.ContoA.BackColor = System.Drawing.Color.Transparent
        Me.ContoA.Location = New System.Drawing.Point(207, 31)
        Me.ContoA.Name = "ContoA"
        Me.ContoA.Size = New System.Drawing.Size(381, 23)
        Me.ContoA.TabIndex = 94
        Me.ContoA.Value = ""
        Me.ContoA.zAllineaDx = False
        Me.ContoA.zCaption = "ContoA"
        Me.ContoA.zColoreBlu = False
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ContoA.zEsceAncheSeNonEsiste = False
        Me.ContoA.zEventoBinocolo = False
        Me.ContoA.zINIfile = ""
        Me.ContoA.zLunCod = 80
        Me.ContoA.zLunLabel = 0
        Me.ContoA.zMaiuscolo = True
        Me.ContoA.zMaxLength = 32767
        Me.ContoA.zNomeCampoDescr = "Descrizione1"
        Me.ContoA.zNomeCampoDescr1 = ""
        Me.ContoA.zNomeCampoField = ""
        Me.ContoA.zNomeCampoIngresso = "cod"
        Me.ContoA.zObbligatorio = False
        Me.ContoA.zOrderBy = "cod"
        Me.ContoA.zOrdineDescrescente = False
        Me.ContoA.zPriorita = 0
        Me.ContoA.zRecordSource = "Select * from "
        Me.ContoA.zRsData = "TaInte"
        Me.ContoA.zSt = Nothing
        Me.ContoA.zTipo = GetType(String)
        Me.ContoA.zTitolo = ""
        Me.ContoA.zToolTipDescrizione = Nothing
        Me.ContoA.zTrePt = True
        '
        'AntD
        '
        Me.AntD.BackColor = System.Drawing.Color.Transparent
        Me.AntD.Location = New System.Drawing.Point(594, -4)
        Me.AntD.Name = "AntD"
        Me.AntD.Size = New System.Drawing.Size(102, 37)
        Me.AntD.TabIndex = 97
        Me.AntD.Value = ""
        Me.AntD.zAllineaDx = False
        Me.AntD.zCaption = "anticipo su fattura da ricevere"
        Me.AntD.zColoreBlu = False
        Me.AntD.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        Me.AntD.zLunLabel = 100
        Me.AntD.zMaiuscolo = False
        Me.AntD.zMaxDecimali = -1
        Me.AntD.zMaxLength = 32767
        Me.AntD.zMultiLine = False
        Me.AntD.zNomeCampoField = ""
        Me.AntD.zNumDecimali = 0
        Me.AntD.zPriorita = 0
        Me.AntD.zRsData = "TaInte"
        Me.AntD.zTipo = GetType(Boolean)
        Me.AntD.zToolTipDescrizione = Nothing
        '
        'CfpA
        '
        Me.CfpA.BackColor = System.Drawing.Color.Transparent
        Me.CfpA.Location = New System.Drawing.Point(11, 29)
        Me.CfpA.Name = "CfpA"
        Me.CfpA.Size = New System.Drawing.Size(190, 23)
        Me.CfpA.TabIndex = 95
        Me.CfpA.Value = ""
        Me.CfpA.zAllineaDx = False
        Me.CfpA.zCaption = "Conto avere"
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CfpA.zLunLabel = 90
        Me.CfpA.zNomeCampoField = ""
        Me.CfpA.zPriorita = 1
        Me.CfpA.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpA.zRsData = "TaInte"
        Me.CfpA.zT1Invisible = False
        '
        'AntA
        '
        Me.AntA.BackColor = System.Drawing.Color.Transparent
        Me.AntA.Location = New System.Drawing.Point(594, 28)
        Me.AntA.Name = "AntA"
        Me.AntA.Size = New System.Drawing.Size(110, 35)
        Me.AntA.TabIndex = 96
        Me.AntA.Value = ""
        Me.AntA.zAllineaDx = False
        Me.AntA.zCaption = "anticipo su fattura da emettere"
        Me.AntA.zColoreBlu = False
        Me.AntA.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        Me.AntA.zLunLabel = 100
        Me.AntA.zMaiuscolo = False
        Me.AntA.zMaxDecimali = -1
        Me.AntA.zMaxLength = 32767
        Me.AntA.zMultiLine = False
        Me.AntA.zNomeCampoField = ""
        Me.AntA.zNumDecimali = 0
        Me.AntA.zPriorita = 0
        Me.AntA.zRsData = "TaInte"
        Me.AntA.zTipo = GetType(Boolean)
        Me.AntA.zToolTipDescrizione = Nothing
        '
        'Ripete
        '
        Me.Ripete.BackColor = System.Drawing.Color.Transparent
        Me.Ripete.Location = New System.Drawing.Point(20, 18)
        Me.Ripete.Name = "Ripete"
        Me.Ripete.Size = New System.Drawing.Size(431, 23)
        Me.Ripete.TabIndex = 68
        Me.Ripete.Value = ""
        Me.Ripete.zAllineaDx = False
        Me.Ripete.zCaption = "Ripete ad ogni nuova riga l'importo in segno opposto (dare o avere)"
        Me.Ripete.zColoreBlu = False
        Me.Ripete.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.Ripete.zLunLabel = 100
        Me.Ripete.zMaiuscolo = False
        Me.Ripete.zMaxDecimali = -1
        Me.Ripete.zMaxLength = 32767
        Me.Ripete.zMultiLine = False
        Me.Ripete.zNomeCampoField = ""
        Me.Ripete.zNumDecimali = 0
        Me.Ripete.zPriorita = 0
        Me.Ripete.zRsData = "TaInte"
        Me.Ripete.zTipo = GetType(Boolean)
        Me.Ripete.zToolTipDescrizione = Nothing
        '
        'AutoPrimaNota
        '
        Me.AutoPrimaNota.BackColor = System.Drawing.Color.Transparent
        Me.AutoPrimaNota.Location = New System.Drawing.Point(20, 49)
        Me.AutoPrimaNota.Name = "AutoPrimaNota"
        Me.AutoPrimaNota.Size = New System.Drawing.Size(498, 23)
        Me.AutoPrimaNota.TabIndex = 102
        Me.AutoPrimaNota.Value = ""
        Me.AutoPrimaNota.zAllineaDx = False
        Me.AutoPrimaNota.zCaption = "Registrazione preimpostata semplice con due conti, uno in dare e l'altro in avere" &
    " :"
        Me.AutoPrimaNota.zColoreBlu = False
        Me.AutoPrimaNota.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.AutoPrimaNota.zLunLabel = 100
        Me.AutoPrimaNota.zMaiuscolo = False
        Me.AutoPrimaNota.zMaxDecimali = -1
        Me.AutoPrimaNota.zMaxLength = 32767
        Me.AutoPrimaNota.zMultiLine = False
        Me.AutoPrimaNota.zNomeCampoField = ""
        Me.AutoPrimaNota.zNumDecimali = 0
        Me.AutoPrimaNota.zPriorita = 0
        Me.AutoPrimaNota.zRsData = "TaInte"
        Me.AutoPrimaNota.zTipo = GetType(Boolean)
        Me.AutoPrimaNota.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(20, 12)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(194, 40)
        Me.McHelp2.TabIndex = 104
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = Nothing
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.McHelp2.zFileDaAprire = "zCausaliArticoli-McHelp.html#Dati"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.ContoCassaBanca)
        Me.Frame4.Controls.Add(Me.ImportoSpese)
        Me.Frame4.Controls.Add(Me.ContoSpese)
        Me.Frame4.Controls.Add(Me.ContoArrot)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(15, 325)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(773, 134)
        Me.Frame4.TabIndex = 100
        Me.Frame4.zCaption = "se la causale viene usata in 'registrazione pagamenti con scarico partite e scade" &
    "nze' "
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'ContoCassaBanca
        '
        Me.ContoCassaBanca.BackColor = System.Drawing.Color.Transparent
        Me.ContoCassaBanca.Location = New System.Drawing.Point(3, 16)
        Me.ContoCassaBanca.Name = "ContoCassaBanca"
        Me.ContoCassaBanca.Size = New System.Drawing.Size(574, 23)
        Me.ContoCassaBanca.TabIndex = 97
        Me.ContoCassaBanca.Value = ""
        Me.ContoCassaBanca.zAllineaDx = False
        Me.ContoCassaBanca.zCaption = "Conto(cassa,banca,...)"
        Me.ContoCassaBanca.zColoreBlu = False
        Me.ContoCassaBanca.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ContoCassaBanca.zEsceAncheSeNonEsiste = False
        Me.ContoCassaBanca.zEventoBinocolo = True
        Me.ContoCassaBanca.zINIfile = ""
        Me.ContoCassaBanca.zLunCod = 80
        Me.ContoCassaBanca.zLunLabel = 150
        Me.ContoCassaBanca.zMaiuscolo = True
        Me.ContoCassaBanca.zMaxLength = 32767
        Me.ContoCassaBanca.zNomeCampoDescr = "Descrizione1"
        Me.ContoCassaBanca.zNomeCampoDescr1 = ""
        Me.ContoCassaBanca.zNomeCampoField = ""
        Me.ContoCassaBanca.zNomeCampoIngresso = "cod"
        Me.ContoCassaBanca.zObbligatorio = False
        Me.ContoCassaBanca.zOrderBy = "cod"
        Me.ContoCassaBanca.zOrdineDescrescente = False
        Me.ContoCassaBanca.zPriorita = 0
        Me.ContoCassaBanca.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoCassaBanca.zRsData = "tainte"
        Me.ContoCassaBanca.zSt = Nothing
        Me.ContoCassaBanca.zTipo = GetType(String)
        Me.ContoCassaBanca.zTitolo = "Ricerca Piano dei conti"
        Me.ContoCassaBanca.zToolTipDescrizione = Nothing
        Me.ContoCassaBanca.zTrePt = True
        '
        'ImportoSpese
        '
        Me.ImportoSpese.BackColor = System.Drawing.Color.Transparent
        Me.ImportoSpese.Location = New System.Drawing.Point(3, 103)
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Size = New System.Drawing.Size(228, 23)
        Me.ImportoSpese.TabIndex = 99
        Me.ImportoSpese.Value = ""
        Me.ImportoSpese.zAllineaDx = False
        Me.ImportoSpese.zCaption = "ImportoSpese"
        Me.ImportoSpese.zColoreBlu = False
        Me.ImportoSpese.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ImportoSpese.zLunLabel = 150
        Me.ImportoSpese.zMaiuscolo = False
        Me.ImportoSpese.zMaxDecimali = -1
        Me.ImportoSpese.zMaxLength = 32767
        Me.ImportoSpese.zMultiLine = False
        Me.ImportoSpese.zNomeCampoField = ""
        Me.ImportoSpese.zNumDecimali = 0
        Me.ImportoSpese.zPriorita = 0
        Me.ImportoSpese.zRsData = "tainte"
        Me.ImportoSpese.zTipo = GetType(Decimal)
        Me.ImportoSpese.zToolTipDescrizione = Nothing
        '
        'ContoSpese
        '
        Me.ContoSpese.BackColor = System.Drawing.Color.Transparent
        Me.ContoSpese.Location = New System.Drawing.Point(3, 74)
        Me.ContoSpese.Name = "ContoSpese"
        Me.ContoSpese.Size = New System.Drawing.Size(574, 23)
        Me.ContoSpese.TabIndex = 98
        Me.ContoSpese.Value = ""
        Me.ContoSpese.zAllineaDx = False
        Me.ContoSpese.zCaption = "Conto spese"
        Me.ContoSpese.zColoreBlu = False
        Me.ContoSpese.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ContoSpese.zEsceAncheSeNonEsiste = False
        Me.ContoSpese.zEventoBinocolo = True
        Me.ContoSpese.zINIfile = ""
        Me.ContoSpese.zLunCod = 80
        Me.ContoSpese.zLunLabel = 150
        Me.ContoSpese.zMaiuscolo = True
        Me.ContoSpese.zMaxLength = 32767
        Me.ContoSpese.zNomeCampoDescr = "Descrizione1"
        Me.ContoSpese.zNomeCampoDescr1 = ""
        Me.ContoSpese.zNomeCampoField = ""
        Me.ContoSpese.zNomeCampoIngresso = "cod"
        Me.ContoSpese.zObbligatorio = False
        Me.ContoSpese.zOrderBy = "cod"
        Me.ContoSpese.zOrdineDescrescente = False
        Me.ContoSpese.zPriorita = 0
        Me.ContoSpese.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoSpese.zRsData = "tainte"
        Me.ContoSpese.zSt = Nothing
        Me.ContoSpese.zTipo = GetType(String)
        Me.ContoSpese.zTitolo = "Ricerca Piano dei conti"
        Me.ContoSpese.zToolTipDescrizione = Nothing
        Me.ContoSpese.zTrePt = True
        '
        'ContoArrot
        '
        Me.ContoArrot.BackColor = System.Drawing.Color.Transparent
        Me.ContoArrot.Location = New System.Drawing.Point(3, 45)
        Me.ContoArrot.Name = "ContoArrot"
        Me.ContoArrot.Size = New System.Drawing.Size(574, 23)
        Me.ContoArrot.TabIndex = 96
        Me.ContoArrot.Value = ""
        Me.ContoArrot.zAllineaDx = False
        Me.ContoArrot.zCaption = "Conto arrotondamenti"
        Me.ContoArrot.zColoreBlu = False
        Me.ContoArrot.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.ContoArrot.zEsceAncheSeNonEsiste = False
        Me.ContoArrot.zEventoBinocolo = True
        Me.ContoArrot.zINIfile = ""
        Me.ContoArrot.zLunCod = 80
        Me.ContoArrot.zLunLabel = 150
        Me.ContoArrot.zMaiuscolo = True
        Me.ContoArrot.zMaxLength = 32767
        Me.ContoArrot.zNomeCampoDescr = "Descrizione1"
        Me.ContoArrot.zNomeCampoDescr1 = ""
        Me.ContoArrot.zNomeCampoField = ""
        Me.ContoArrot.zNomeCampoIngresso = "cod"
        Me.ContoArrot.zObbligatorio = False
        Me.ContoArrot.zOrderBy = "cod"
        Me.ContoArrot.zOrdineDescrescente = False
        Me.ContoArrot.zPriorita = 0
        Me.ContoArrot.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoArrot.zRsData = "tainte"
        Me.ContoArrot.zSt = Nothing
        Me.ContoArrot.zTipo = GetType(String)
        Me.ContoArrot.zTitolo = "Ricerca Piano dei conti"
        Me.ContoArrot.zToolTipDescrizione = Nothing
        Me.ContoArrot.zTrePt = True
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(17, 58)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(168, 24)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Cod.zLunLabel = 100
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
        Me.Fisso.Location = New System.Drawing.Point(297, 58)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(64, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.Fisso.zLunLabel = 100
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
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(17, 88)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(516, 24)
        Me.Descrizione.TabIndex = 66
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Descrizione.zLunLabel = 100
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = ""
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(902, 583)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(33, 262)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(168, 25)
        Me.pStampa.TabIndex = 524
        Me.pStampa.Text = "stampa causali contabili"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(33, 22)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(471, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.McHelp1.zFileDaAprire = "zCausaliArticoli-McHelp.html"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.PConfermaStCausali)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(593, 463)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(259, 43)
        Me.Frame5.TabIndex = 57
        Me.Frame5.Visible = False
        Me.Frame5.zCaption = "Stampa elenco causali"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Black
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'PConfermaStCausali
        '
        Me.PConfermaStCausali.AutoSize = True
        Me.PConfermaStCausali.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaStCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaStCausali.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaStCausali.Image = CType(resources.GetObject("PConfermaStCausali.Image"), System.Drawing.Image)
        Me.PConfermaStCausali.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaStCausali.Location = New System.Drawing.Point(15, 18)
        Me.PConfermaStCausali.Name = "PConfermaStCausali"
        Me.PConfermaStCausali.Size = New System.Drawing.Size(205, 33)
        Me.PConfermaStCausali.TabIndex = 65
        Me.PConfermaStCausali.Text = "Stampa elenco causali"
        Me.PConfermaStCausali.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaStCausali.UseVisualStyleBackColor = True
        Me.PConfermaStCausali.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.PConfermaStCausali.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Bottone1)
        Me.Frame2.Controls.Add(Me.CauPagScadPassive)
        Me.Frame2.Controls.Add(Me.CauPagScadAttive)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(33, 425)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(525, 113)
        Me.Frame2.TabIndex = 39
        Me.Frame2.zCaption = "Causali predefinite per registrazione pagamenti con scarico partite"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Bottone1
        '
        Me.Bottone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Bottone1.ForeColor = System.Drawing.Color.Black
        Me.Bottone1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bottone1.Location = New System.Drawing.Point(161, 81)
        Me.Bottone1.Name = "Bottone1"
        Me.Bottone1.Size = New System.Drawing.Size(126, 23)
        Me.Bottone1.TabIndex = 93
        Me.Bottone1.Text = "Salva impostazioni"
        Me.Bottone1.UseVisualStyleBackColor = True
        Me.Bottone1.zTipo = BrariZa.Bottone.TipiBottone.FunzioneEsterna
        Me.Bottone1.zTred = False
        '
        'CauPagScadPassive
        '
        Me.CauPagScadPassive.BackColor = System.Drawing.Color.Transparent
        Me.CauPagScadPassive.Location = New System.Drawing.Point(8, 51)
        Me.CauPagScadPassive.Name = "CauPagScadPassive"
        Me.CauPagScadPassive.Size = New System.Drawing.Size(533, 30)
        Me.CauPagScadPassive.TabIndex = 92
        Me.CauPagScadPassive.Value = ""
        Me.CauPagScadPassive.zAllineaDx = False
        Me.CauPagScadPassive.zCaption = "Causale contabile per registrazione pagamenti di fatture passive"
        Me.CauPagScadPassive.zColoreBlu = False
        Me.CauPagScadPassive.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        Me.CauPagScadPassive.zEsceAncheSeNonEsiste = False
        Me.CauPagScadPassive.zEventoBinocolo = False
        Me.CauPagScadPassive.zINIfile = ""
        Me.CauPagScadPassive.zLunCod = 35
        Me.CauPagScadPassive.zLunLabel = 180
        Me.CauPagScadPassive.zMaiuscolo = True
        Me.CauPagScadPassive.zMaxLength = 32767
        Me.CauPagScadPassive.zNomeCampoDescr = "Descrizione"
        Me.CauPagScadPassive.zNomeCampoDescr1 = ""
        Me.CauPagScadPassive.zNomeCampoField = ""
        Me.CauPagScadPassive.zNomeCampoIngresso = "Cod"
        Me.CauPagScadPassive.zObbligatorio = False
        Me.CauPagScadPassive.zOrderBy = "Cod"
        Me.CauPagScadPassive.zOrdineDescrescente = False
        Me.CauPagScadPassive.zPriorita = 0
        Me.CauPagScadPassive.zRecordSource = "select * from causaliArt"
        Me.CauPagScadPassive.zRsData = ""
        Me.CauPagScadPassive.zSt = Nothing
        Me.CauPagScadPassive.zTipo = GetType(String)
        Me.CauPagScadPassive.zTitolo = ""
        Me.CauPagScadPassive.zToolTipDescrizione = Nothing
        Me.CauPagScadPassive.zTrePt = False
        '
        'CauPagScadAttive
        '
        Me.CauPagScadAttive.BackColor = System.Drawing.Color.Transparent
        Me.CauPagScadAttive.Location = New System.Drawing.Point(8, 23)
        Me.CauPagScadAttive.Name = "CauPagScadAttive"
        Me.CauPagScadAttive.Size = New System.Drawing.Size(533, 32)
        Me.CauPagScadAttive.TabIndex = 91
        Me.CauPagScadAttive.Value = ""
        Me.CauPagScadAttive.zAllineaDx = False
        Me.CauPagScadAttive.zCaption = "Causale contabile per registrazione pagamenti di fatture vendita"
        Me.CauPagScadAttive.zColoreBlu = False
        Me.CauPagScadAttive.zDimensione = BrariZa.Varie.Dimensioni.piccolissima
        Me.CauPagScadAttive.zEsceAncheSeNonEsiste = False
        Me.CauPagScadAttive.zEventoBinocolo = False
        Me.CauPagScadAttive.zINIfile = ""
        Me.CauPagScadAttive.zLunCod = 35
        Me.CauPagScadAttive.zLunLabel = 180
        Me.CauPagScadAttive.zMaiuscolo = True
        Me.CauPagScadAttive.zMaxLength = 32767
        Me.CauPagScadAttive.zNomeCampoDescr = "Descrizione"
        Me.CauPagScadAttive.zNomeCampoDescr1 = ""
        Me.CauPagScadAttive.zNomeCampoField = ""
        Me.CauPagScadAttive.zNomeCampoIngresso = "Cod"
        Me.CauPagScadAttive.zObbligatorio = False
        Me.CauPagScadAttive.zOrderBy = "Cod"
        Me.CauPagScadAttive.zOrdineDescrescente = False
        Me.CauPagScadAttive.zPriorita = 0
        Me.CauPagScadAttive.zRecordSource = "select * from causaliArt"
        Me.CauPagScadAttive.zRsData = ""
        Me.CauPagScadAttive.zSt = Nothing
        Me.CauPagScadAttive.zTipo = GetType(String)
        Me.CauPagScadAttive.zTitolo = ""
        Me.CauPagScadAttive.zToolTipDescrizione = Nothing
        Me.CauPagScadAttive.zTrePt = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(33, 84)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(503, 56)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.PNuovo.Location = New System.Drawing.Point(15, 16)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 2
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.NuovoRecord
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(33, 157)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 70)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'pDuplica
        '
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pDuplica.ForeColor = System.Drawing.Color.Black
        Me.pDuplica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pDuplica.Location = New System.Drawing.Point(334, 39)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(152, 23)
        Me.pDuplica.TabIndex = 62
        Me.pDuplica.Text = "Duplicazione causale"
        Me.pDuplica.UseVisualStyleBackColor = True
        Me.pDuplica.zTipo = BrariZa.Bottone.TipiBottone.FunzioneEsterna
        Me.pDuplica.zTred = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 34)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 21
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 4)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(472, 23)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 50
        Me.Rt1.zLunLabel = 50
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
        'pEliminaTutteLeRighe
        '
        Me.pEliminaTutteLeRighe.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaTutteLeRighe.Location = New System.Drawing.Point(541, 410)
        Me.pEliminaTutteLeRighe.Name = "pEliminaTutteLeRighe"
        Me.pEliminaTutteLeRighe.Size = New System.Drawing.Size(214, 21)
        Me.pEliminaTutteLeRighe.TabIndex = 212
        Me.pEliminaTutteLeRighe.Text = "Elimina la registrazione preimpostata"
        Me.pEliminaTutteLeRighe.UseVisualStyleBackColor = True
        '
        'zCausaliArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(907, 606)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zCausaliArticoli"
        Me.Text = "Tabella CAUSALI CONTABILI"
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.FrameRigaMov.ResumeLayout(False)
        Me.FrameRigaMov.PerformLayout()
        Me.FrameControp.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.PanelAutomatismi.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
