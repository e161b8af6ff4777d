Partial Class zTipiFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zTipiFatture))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Frame9 = New BrariZa.Frame()
        Me.Label14 = New BrariZa.Label(Me.components)
        Me.pSettaTuttoSaldatoSuiDocumenti = New System.Windows.Forms.Button()
        Me.pAzzeraTuttoSaldato = New System.Windows.Forms.Button()
        Me.Label13 = New BrariZa.Label(Me.components)
        Me.OptDDT = New System.Windows.Forms.RadioButton()
        Me.OptORD = New System.Windows.Forms.RadioButton()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.pDuplica = New System.Windows.Forms.Button()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.QuantResiInVarieUmx = New BrariZa.iDatiText()
        Me.PrezziIvati = New BrariZa.iDatiText()
        Me.SegnaDdtFatt = New BrariZa.iDatiText()
        Me.SiCdC = New BrariZa.iDatiText()
        Me.pImmaginePsuTutti = New System.Windows.Forms.Button()
        Me.Mag = New BrariZa.Rt()
        Me.CS = New BrariZa.RtCombo()
        Me.ScaricoUnoCaricoMolti = New BrariZa.iDatiText()
        Me.NoTD24 = New BrariZa.iDatiText()
        Me.AttivoDatiTrasp = New BrariZa.iDatiText()
        Me.RetInv = New BrariZa.iDatiText()
        Me.DocRettScar = New BrariZa.iDatiText()
        Me.CreaRigheDaDb = New BrariZa.iDatiText()
        Me.pDecPsuTutti = New System.Windows.Forms.Button()
        Me.pDecQsuTutti = New System.Windows.Forms.Button()
        Me.StampoMittDestVett = New BrariZa.iDatiText()
        Me.Frame4 = New BrariZa.Frame()
        Me.NoChiaveRic_da_Doc_a_Doc = New BrariZa.iDatiText()
        Me.EstremiSuRiga = New BrariZa.iDatiText()
        Me.SaldoContoOrd = New BrariZa.iDatiText()
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.RiferimPerFatturazione = New BrariZa.iDatiText()
        Me.NoEstremiDoc = New BrariZa.iDatiText()
        Me.NoRifCli = New BrariZa.iDatiText()
        Me.NoOrdImp = New BrariZa.iDatiText()
        Me.NoVal = New BrariZa.iDatiText()
        Me.ScaricoDb = New BrariZa.iDatiText()
        Me.Frame6 = New BrariZa.Frame()
        Me.DtFatAuto = New BrariZa.iDatiText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RiservatoAutofatture = New BrariZa.iDatiText()
        Me.RiempioDiZeri = New BrariZa.iDatiText()
        Me.Suffisso = New BrariZa.iDatiText()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Prefisso = New BrariZa.iDatiText()
        Me.NFatAuto = New BrariZa.iDatiText()
        Me.TipoDocCollegato = New BrariZa.Rt()
        Me.NoFatXml = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Cfp = New BrariZa.RtCombo()
        Me.StScadPag = New BrariZa.iDatiText()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DdtConPrezzi = New BrariZa.iDatiText()
        Me.CfpFatture = New BrariZa.RtCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CodIvaFatture = New BrariZa.Rt()
        Me.Conto = New BrariZa.Rt()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DecQ = New BrariZa.iDatiText()
        Me.ContropFatture = New BrariZa.Rt()
        Me.StTipoNum = New BrariZa.iDatiText()
        Me.Copie = New BrariZa.iDatiText()
        Me.Fatturo = New BrariZa.iDatiText()
        Me.TipoLogiaDoc = New BrariZa.Rt()
        Me.TipoStampa = New BrariZa.Rt()
        Me.ModelloStampa = New BrariZa.Rt()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.ComboImmagini = New System.Windows.Forms.ComboBox()
        Me.ImmagineIntestazione = New BrariZa.iDatiText()
        Me.NotaVar = New BrariZa.RtCombo()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Riva = New BrariZa.Rt()
        Me.DescrPerFat = New BrariZa.iDatiText()
        Me.DecP = New BrariZa.iDatiText()
        Me.Predef = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.McTabPage2 = New BrariZa.McTabPage(Me.components)
        Me.Frame10 = New BrariZa.Frame()
        Me.ComboImmagini2 = New System.Windows.Forms.ComboBox()
        Me.ImmagineIntestazione2 = New BrariZa.iDatiText()
        Me.TipoStampa2 = New BrariZa.Rt()
        Me.ModelloStampa2 = New BrariZa.Rt()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.Frame2 = New BrariZa.Frame()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.PermessiUtentiSpecifici = New BrariZa.iDatiText()
        Me.Ut5 = New BrariZa.iDatiText()
        Me.Ut4 = New BrariZa.iDatiText()
        Me.Ut3 = New BrariZa.iDatiText()
        Me.Ut2 = New BrariZa.iDatiText()
        Me.Ut1 = New BrariZa.iDatiText()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.Frame5 = New BrariZa.Frame()
        Me.ScrittaDestinazione = New BrariZa.iDatiText()
        Me.ScrittaScadenzePagamento = New BrariZa.iDatiText()
        Me.Frame7 = New BrariZa.Frame()
        Me.BinocChiaveRic = New BrariZa.iDatiText()
        Me.NoDatiPaSuRifCli = New BrariZa.iDatiText()
        Me.PesoAutoSuQuantitaUmx = New BrariZa.iDatiText()
        Me.TotPesoAuto = New BrariZa.iDatiText()
        Me.TotColliAuto = New BrariZa.iDatiText()
        Me.Varie1SuXml = New BrariZa.iDatiText()
        Me.Varie2SuXml = New BrariZa.iDatiText()
        Me.Varie3SuXml = New BrariZa.iDatiText()
        Me.Varie4SuXml = New BrariZa.iDatiText()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NonInseriscoEstremiDuplicazInVarie5 = New BrariZa.iDatiText()
        Me.Varie5suXml = New BrariZa.iDatiText()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Varie4 = New BrariZa.iDatiText()
        Me.Varie3 = New BrariZa.iDatiText()
        Me.Porto = New BrariZa.Rt()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CauTrasp = New BrariZa.Rt()
        Me.Aspetto = New BrariZa.Rt()
        Me.Vettore = New BrariZa.Rt()
        Me.Trasporto = New BrariZa.Rt()
        Me.Frame8 = New BrariZa.Frame()
        Me.LabelIstruzRiga = New BrariZa.LabelMultiLine()
        Me.EmailOggetto = New BrariZa.iDatiText()
        Me.EmailMessaggio = New BrariZa.iDatiText()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.ComboImmagini3 = New System.Windows.Forms.ComboBox()
        Me.ImmagineIntestazione3 = New BrariZa.iDatiText()
        Me.TipoStampa3 = New BrariZa.Rt()
        Me.ModelloStampa3 = New BrariZa.Rt()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.McTabPage2.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.McTabPage1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(861, 667)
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
        Me.TabNuovoApri.Controls.Add(Me.Frame9)
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(857, 644)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/apri"
        Me.TabNuovoApri.zVisible = True
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.Label14)
        Me.Frame9.Controls.Add(Me.pSettaTuttoSaldatoSuiDocumenti)
        Me.Frame9.Controls.Add(Me.pAzzeraTuttoSaldato)
        Me.Frame9.Controls.Add(Me.Label13)
        Me.Frame9.Controls.Add(Me.OptDDT)
        Me.Frame9.Controls.Add(Me.OptORD)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.Location = New System.Drawing.Point(20, 408)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(503, 94)
        Me.Frame9.TabIndex = 739
        Me.Frame9.Visible = False
        Me.Frame9.zCaption = "Velocizza scarico ordini"
        Me.Frame9.zColore = System.Drawing.Color.Transparent
        Me.Frame9.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame9.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.zSpessoreBordo = 1
        Me.Frame9.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame9.zTred = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(180, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(258, 17)
        Me.Label14.TabIndex = 742
        Me.Label14.Text = "Funzione non visibile e mai utilizzata!!!!!!!"
        Me.Label14.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'pSettaTuttoSaldatoSuiDocumenti
        '
        Me.pSettaTuttoSaldatoSuiDocumenti.Location = New System.Drawing.Point(318, 49)
        Me.pSettaTuttoSaldatoSuiDocumenti.Name = "pSettaTuttoSaldatoSuiDocumenti"
        Me.pSettaTuttoSaldatoSuiDocumenti.Size = New System.Drawing.Size(169, 33)
        Me.pSettaTuttoSaldatoSuiDocumenti.TabIndex = 736
        Me.pSettaTuttoSaldatoSuiDocumenti.Text = "Conferma"
        Me.pSettaTuttoSaldatoSuiDocumenti.UseVisualStyleBackColor = True
        '
        'pAzzeraTuttoSaldato
        '
        Me.pAzzeraTuttoSaldato.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAzzeraTuttoSaldato.Location = New System.Drawing.Point(342, 20)
        Me.pAzzeraTuttoSaldato.Name = "pAzzeraTuttoSaldato"
        Me.pAzzeraTuttoSaldato.Size = New System.Drawing.Size(127, 18)
        Me.pAzzeraTuttoSaldato.TabIndex = 741
        Me.pAzzeraTuttoSaldato.Text = "Setta TuttoSaldato=false"
        Me.pAzzeraTuttoSaldato.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label13.Location = New System.Drawing.Point(3, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(333, 31)
        Me.Label13.TabIndex = 740
        Me.Label13.Text = "Questa funzione aggiorna la casella ""totalmente scaricato/fatturato"" su tutti i d" & _
    "ocumenti di tipologia ordini e ddt."
        Me.Label13.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'OptDDT
        '
        Me.OptDDT.AutoSize = True
        Me.OptDDT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDDT.Location = New System.Drawing.Point(7, 65)
        Me.OptDDT.Name = "OptDDT"
        Me.OptDDT.Size = New System.Drawing.Size(166, 17)
        Me.OptDDT.TabIndex = 738
        Me.OptDDT.Text = "Ddt (tipologie c-DDT e f-DDT)"
        Me.OptDDT.UseVisualStyleBackColor = True
        '
        'OptORD
        '
        Me.OptORD.AutoSize = True
        Me.OptORD.Checked = True
        Me.OptORD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptORD.Location = New System.Drawing.Point(6, 49)
        Me.OptORD.Name = "OptORD"
        Me.OptORD.Size = New System.Drawing.Size(178, 17)
        Me.OptORD.TabIndex = 737
        Me.OptORD.TabStop = True
        Me.OptORD.Text = "Ordini (tipologie c-ORD e f-ORD)"
        Me.OptORD.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(20, 336)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(218, 25)
        Me.pStampa.TabIndex = 529
        Me.pStampa.Text = "stampa elenco tipi documento"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(20, 39)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(452, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "zTipiFatture-McHelp.html"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(20, 120)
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
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Aggiungi
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(20, 212)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 77)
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
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDuplica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pDuplica.Location = New System.Drawing.Point(325, 46)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(162, 21)
        Me.pDuplica.TabIndex = 527
        Me.pDuplica.Text = "Duplicazione tipo documento"
        Me.pDuplica.UseVisualStyleBackColor = True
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
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        Me.Rt1.zTitolo = "RIcerca Tipi documento per fatture, ddt, movimentazione magazzino " & _
    "ed ordini"
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(857, 644)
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
        Me.PConferma.Location = New System.Drawing.Point(600, 610)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Standard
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
        Me.PElimina.Location = New System.Drawing.Point(713, 610)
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
        Me.TabControlInserimentoDati.Controls.Add(Me.McTabPage2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.McTabPage1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(7, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(841, 630)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.McTabPage1, Me.McTabPage2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.QuantResiInVarieUmx)
        Me.TabDati1.Controls.Add(Me.PrezziIvati)
        Me.TabDati1.Controls.Add(Me.SegnaDdtFatt)
        Me.TabDati1.Controls.Add(Me.SiCdC)
        Me.TabDati1.Controls.Add(Me.pImmaginePsuTutti)
        Me.TabDati1.Controls.Add(Me.Mag)
        Me.TabDati1.Controls.Add(Me.CS)
        Me.TabDati1.Controls.Add(Me.ScaricoUnoCaricoMolti)
        Me.TabDati1.Controls.Add(Me.NoTD24)
        Me.TabDati1.Controls.Add(Me.AttivoDatiTrasp)
        Me.TabDati1.Controls.Add(Me.RetInv)
        Me.TabDati1.Controls.Add(Me.DocRettScar)
        Me.TabDati1.Controls.Add(Me.CreaRigheDaDb)
        Me.TabDati1.Controls.Add(Me.pDecPsuTutti)
        Me.TabDati1.Controls.Add(Me.pDecQsuTutti)
        Me.TabDati1.Controls.Add(Me.StampoMittDestVett)
        Me.TabDati1.Controls.Add(Me.Frame4)
        Me.TabDati1.Controls.Add(Me.NoOrdImp)
        Me.TabDati1.Controls.Add(Me.NoVal)
        Me.TabDati1.Controls.Add(Me.ScaricoDb)
        Me.TabDati1.Controls.Add(Me.Frame6)
        Me.TabDati1.Controls.Add(Me.TipoDocCollegato)
        Me.TabDati1.Controls.Add(Me.NoFatXml)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Cfp)
        Me.TabDati1.Controls.Add(Me.StScadPag)
        Me.TabDati1.Controls.Add(Me.Label4)
        Me.TabDati1.Controls.Add(Me.DdtConPrezzi)
        Me.TabDati1.Controls.Add(Me.CfpFatture)
        Me.TabDati1.Controls.Add(Me.Label2)
        Me.TabDati1.Controls.Add(Me.CodIvaFatture)
        Me.TabDati1.Controls.Add(Me.Conto)
        Me.TabDati1.Controls.Add(Me.Label1)
        Me.TabDati1.Controls.Add(Me.Label3)
        Me.TabDati1.Controls.Add(Me.DecQ)
        Me.TabDati1.Controls.Add(Me.ContropFatture)
        Me.TabDati1.Controls.Add(Me.StTipoNum)
        Me.TabDati1.Controls.Add(Me.Copie)
        Me.TabDati1.Controls.Add(Me.Fatturo)
        Me.TabDati1.Controls.Add(Me.TipoLogiaDoc)
        Me.TabDati1.Controls.Add(Me.TipoStampa)
        Me.TabDati1.Controls.Add(Me.ModelloStampa)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.ComboImmagini)
        Me.TabDati1.Controls.Add(Me.ImmagineIntestazione)
        Me.TabDati1.Controls.Add(Me.NotaVar)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Riva)
        Me.TabDati1.Controls.Add(Me.DescrPerFat)
        Me.TabDati1.Controls.Add(Me.DecP)
        Me.TabDati1.Controls.Add(Me.Predef)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(837, 607)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "impostazioni principali"
        Me.TabDati1.zVisible = True
        '
        'QuantResiInVarieUmx
        '
        Me.QuantResiInVarieUmx.BackColor = System.Drawing.Color.Transparent
        Me.QuantResiInVarieUmx.Location = New System.Drawing.Point(561, 573)
        Me.QuantResiInVarieUmx.Name = "QuantResiInVarieUmx"
        Me.QuantResiInVarieUmx.Size = New System.Drawing.Size(127, 20)
        Me.QuantResiInVarieUmx.TabIndex = 743
        Me.QuantResiInVarieUmx.Value = ""
        Me.QuantResiInVarieUmx.zAllineaDx = False
        Me.QuantResiInVarieUmx.zCaption = "QuantResiInVarieUmx"
        Me.QuantResiInVarieUmx.zColoreBlu = False
        Me.QuantResiInVarieUmx.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.QuantResiInVarieUmx.zLunLabel = 100
        Me.QuantResiInVarieUmx.zMaiuscolo = False
        Me.QuantResiInVarieUmx.zMaxDecimali = -1
        Me.QuantResiInVarieUmx.zMaxLength = 32767
        Me.QuantResiInVarieUmx.zMultiLine = False
        Me.QuantResiInVarieUmx.zNomeCampoField = Nothing
        Me.QuantResiInVarieUmx.zNumDecimali = 2
        Me.QuantResiInVarieUmx.zPriorita = 0
        Me.QuantResiInVarieUmx.zRsData = "TaInte"
        Me.QuantResiInVarieUmx.zTipo = GetType(Boolean)
        Me.QuantResiInVarieUmx.zToolTipDescrizione = Nothing
        '
        'PrezziIvati
        '
        Me.PrezziIvati.BackColor = System.Drawing.Color.Transparent
        Me.PrezziIvati.Location = New System.Drawing.Point(37, 584)
        Me.PrezziIvati.Name = "PrezziIvati"
        Me.PrezziIvati.Size = New System.Drawing.Size(403, 18)
        Me.PrezziIvati.TabIndex = 107
        Me.PrezziIvati.Value = ""
        Me.PrezziIvati.zAllineaDx = False
        Me.PrezziIvati.zCaption = "prezzi ivati e scorporo nei totali  (solo tipi FA, FF, ORD e DDT con stampa prezzi" & _
    ") OBSOLETO"
        Me.PrezziIvati.zColoreBlu = False
        Me.PrezziIvati.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.PrezziIvati.zLunLabel = 100
        Me.PrezziIvati.zMaiuscolo = False
        Me.PrezziIvati.zMaxDecimali = -1
        Me.PrezziIvati.zMaxLength = 32767
        Me.PrezziIvati.zMultiLine = False
        Me.PrezziIvati.zNomeCampoField = Nothing
        Me.PrezziIvati.zNumDecimali = 2
        Me.PrezziIvati.zPriorita = 0
        Me.PrezziIvati.zRsData = "TaInte"
        Me.PrezziIvati.zTipo = GetType(Boolean)
        Me.PrezziIvati.zToolTipDescrizione = Nothing
        '
        'SegnaDdtFatt
        '
        Me.SegnaDdtFatt.BackColor = System.Drawing.Color.Transparent
        Me.SegnaDdtFatt.Location = New System.Drawing.Point(37, 565)
        Me.SegnaDdtFatt.Name = "SegnaDdtFatt"
        Me.SegnaDdtFatt.Size = New System.Drawing.Size(378, 20)
        Me.SegnaDdtFatt.TabIndex = 742
        Me.SegnaDdtFatt.Value = ""
        Me.SegnaDdtFatt.zAllineaDx = False
        Me.SegnaDdtFatt.zCaption = "Tipo documento per contrassegnare ddt ricevuti come fatturati"
        Me.SegnaDdtFatt.zColoreBlu = False
        Me.SegnaDdtFatt.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SegnaDdtFatt.zLunLabel = 100
        Me.SegnaDdtFatt.zMaiuscolo = False
        Me.SegnaDdtFatt.zMaxDecimali = -1
        Me.SegnaDdtFatt.zMaxLength = 32767
        Me.SegnaDdtFatt.zMultiLine = False
        Me.SegnaDdtFatt.zNomeCampoField = Nothing
        Me.SegnaDdtFatt.zNumDecimali = 2
        Me.SegnaDdtFatt.zPriorita = 0
        Me.SegnaDdtFatt.zRsData = "TaInte"
        Me.SegnaDdtFatt.zTipo = GetType(Boolean)
        Me.SegnaDdtFatt.zToolTipDescrizione = Nothing
        '
        'SiCdC
        '
        Me.SiCdC.BackColor = System.Drawing.Color.Transparent
        Me.SiCdC.Location = New System.Drawing.Point(452, 560)
        Me.SiCdC.Name = "SiCdC"
        Me.SiCdC.Size = New System.Drawing.Size(82, 24)
        Me.SiCdC.TabIndex = 741
        Me.SiCdC.Value = ""
        Me.SiCdC.zAllineaDx = False
        Me.SiCdC.zCaption = "Centri di costo"
        Me.SiCdC.zColoreBlu = False
        Me.SiCdC.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SiCdC.zLunLabel = 100
        Me.SiCdC.zMaiuscolo = False
        Me.SiCdC.zMaxDecimali = -1
        Me.SiCdC.zMaxLength = 32767
        Me.SiCdC.zMultiLine = False
        Me.SiCdC.zNomeCampoField = Nothing
        Me.SiCdC.zNumDecimali = 2
        Me.SiCdC.zPriorita = 0
        Me.SiCdC.zRsData = "TaInte"
        Me.SiCdC.zTipo = GetType(Boolean)
        Me.SiCdC.zToolTipDescrizione = Nothing
        '
        'pImmaginePsuTutti
        '
        Me.pImmaginePsuTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImmaginePsuTutti.Location = New System.Drawing.Point(425, 300)
        Me.pImmaginePsuTutti.Name = "pImmaginePsuTutti"
        Me.pImmaginePsuTutti.Size = New System.Drawing.Size(139, 19)
        Me.pImmaginePsuTutti.TabIndex = 740
        Me.pImmaginePsuTutti.Text = "imposta immagine su tutti i tipi"
        Me.pImmaginePsuTutti.UseVisualStyleBackColor = True
        '
        'Mag
        '
        Me.Mag.BackColor = System.Drawing.Color.Transparent
        Me.Mag.Location = New System.Drawing.Point(143, 160)
        Me.Mag.Name = "Mag"
        Me.Mag.Size = New System.Drawing.Size(314, 20)
        Me.Mag.TabIndex = 739
        Me.Mag.Value = ""
        Me.Mag.zAllineaDx = False
        Me.Mag.zCaption = "Magazzino da movimentare"
        Me.Mag.zColoreBlu = False
        Me.Mag.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Mag.zEsceAncheSeNonEsiste = False
        Me.Mag.zEventoBinocolo = False
        Me.Mag.zINIfile = ""
        Me.Mag.zLunCod = 25
        Me.Mag.zLunLabel = 135
        Me.Mag.zMaiuscolo = True
        Me.Mag.zMaxLength = 32767
        Me.Mag.zNomeCampoDescr = "Descrizione"
        Me.Mag.zNomeCampoDescr1 = ""
        Me.Mag.zNomeCampoField = ""
        Me.Mag.zNomeCampoIngresso = "Cod"
        Me.Mag.zObbligatorio = False
        Me.Mag.zOrderBy = "cod"
        Me.Mag.zOrdineDescrescente = False
        Me.Mag.zPriorita = 0
        Me.Mag.zRecordSource = "Select * from zwmag"
        Me.Mag.zRsData = "TaInte"
        Me.Mag.zSt = Nothing
        Me.Mag.zTipo = GetType(String)
        Me.Mag.zTitolo = "magazzini"
        Me.Mag.zToolTipDescrizione = Nothing
        Me.Mag.zTrePt = False
        '
        'CS
        '
        Me.CS.BackColor = System.Drawing.SystemColors.Control
        Me.CS.Location = New System.Drawing.Point(35, 126)
        Me.CS.Name = "CS"
        Me.CS.Size = New System.Drawing.Size(395, 46)
        Me.CS.TabIndex = 145
        Me.CS.Value = ""
        Me.CS.zAllineaDx = False
        Me.CS.zCaption = "Movimentazione magazzino"
        Me.CS.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CS.zLunLabel = 110
        Me.CS.zNomeCampoField = ""
        Me.CS.zPriorita = 3
        Me.CS.zRecordSource = "select cod,descrizione from CS"
        Me.CS.zRsData = "tainte"
        Me.CS.zT1Invisible = False
        '
        'ScaricoUnoCaricoMolti
        '
        Me.ScaricoUnoCaricoMolti.BackColor = System.Drawing.Color.Transparent
        Me.ScaricoUnoCaricoMolti.Location = New System.Drawing.Point(447, 186)
        Me.ScaricoUnoCaricoMolti.Name = "ScaricoUnoCaricoMolti"
        Me.ScaricoUnoCaricoMolti.Size = New System.Drawing.Size(179, 23)
        Me.ScaricoUnoCaricoMolti.TabIndex = 738
        Me.ScaricoUnoCaricoMolti.Value = ""
        Me.ScaricoUnoCaricoMolti.zAllineaDx = False
        Me.ScaricoUnoCaricoMolti.zCaption = "ScaricoUnoCaricoMolti"
        Me.ScaricoUnoCaricoMolti.zColoreBlu = False
        Me.ScaricoUnoCaricoMolti.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ScaricoUnoCaricoMolti.zLunLabel = 100
        Me.ScaricoUnoCaricoMolti.zMaiuscolo = False
        Me.ScaricoUnoCaricoMolti.zMaxDecimali = -1
        Me.ScaricoUnoCaricoMolti.zMaxLength = 32767
        Me.ScaricoUnoCaricoMolti.zMultiLine = False
        Me.ScaricoUnoCaricoMolti.zNomeCampoField = Nothing
        Me.ScaricoUnoCaricoMolti.zNumDecimali = 2
        Me.ScaricoUnoCaricoMolti.zPriorita = 0
        Me.ScaricoUnoCaricoMolti.zRsData = "TaInte"
        Me.ScaricoUnoCaricoMolti.zTipo = GetType(Boolean)
        Me.ScaricoUnoCaricoMolti.zToolTipDescrizione = Nothing
        '
        'NoTD24
        '
        Me.NoTD24.BackColor = System.Drawing.Color.Transparent
        Me.NoTD24.Location = New System.Drawing.Point(380, 186)
        Me.NoTD24.Name = "NoTD24"
        Me.NoTD24.Size = New System.Drawing.Size(61, 20)
        Me.NoTD24.TabIndex = 737
        Me.NoTD24.Value = ""
        Me.NoTD24.zAllineaDx = False
        Me.NoTD24.zCaption = "NoTD24"
        Me.NoTD24.zColoreBlu = False
        Me.NoTD24.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoTD24.zLunLabel = 100
        Me.NoTD24.zMaiuscolo = False
        Me.NoTD24.zMaxDecimali = -1
        Me.NoTD24.zMaxLength = 32767
        Me.NoTD24.zMultiLine = False
        Me.NoTD24.zNomeCampoField = Nothing
        Me.NoTD24.zNumDecimali = 2
        Me.NoTD24.zPriorita = 0
        Me.NoTD24.zRsData = "TaInte"
        Me.NoTD24.zTipo = GetType(Boolean)
        Me.NoTD24.zToolTipDescrizione = Nothing
        '
        'AttivoDatiTrasp
        '
        Me.AttivoDatiTrasp.BackColor = System.Drawing.Color.Transparent
        Me.AttivoDatiTrasp.Location = New System.Drawing.Point(37, 548)
        Me.AttivoDatiTrasp.Name = "AttivoDatiTrasp"
        Me.AttivoDatiTrasp.Size = New System.Drawing.Size(344, 20)
        Me.AttivoDatiTrasp.TabIndex = 736
        Me.AttivoDatiTrasp.Value = ""
        Me.AttivoDatiTrasp.zAllineaDx = False
        Me.AttivoDatiTrasp.zCaption = "Attivo dati trasporto (solo per tipi ORD)"
        Me.AttivoDatiTrasp.zColoreBlu = False
        Me.AttivoDatiTrasp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AttivoDatiTrasp.zLunLabel = 100
        Me.AttivoDatiTrasp.zMaiuscolo = False
        Me.AttivoDatiTrasp.zMaxDecimali = -1
        Me.AttivoDatiTrasp.zMaxLength = 32767
        Me.AttivoDatiTrasp.zMultiLine = False
        Me.AttivoDatiTrasp.zNomeCampoField = Nothing
        Me.AttivoDatiTrasp.zNumDecimali = 2
        Me.AttivoDatiTrasp.zPriorita = 0
        Me.AttivoDatiTrasp.zRsData = "TaInte"
        Me.AttivoDatiTrasp.zTipo = GetType(Boolean)
        Me.AttivoDatiTrasp.zToolTipDescrizione = Nothing
        '
        'RetInv
        '
        Me.RetInv.BackColor = System.Drawing.Color.Transparent
        Me.RetInv.Location = New System.Drawing.Point(747, 130)
        Me.RetInv.Name = "RetInv"
        Me.RetInv.Size = New System.Drawing.Size(84, 45)
        Me.RetInv.TabIndex = 735
        Me.RetInv.Value = ""
        Me.RetInv.zAllineaDx = False
        Me.RetInv.zCaption = "Rettifiche inventariali"
        Me.RetInv.zColoreBlu = False
        Me.RetInv.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.RetInv.zLunLabel = 100
        Me.RetInv.zMaiuscolo = False
        Me.RetInv.zMaxDecimali = -1
        Me.RetInv.zMaxLength = 32767
        Me.RetInv.zMultiLine = False
        Me.RetInv.zNomeCampoField = Nothing
        Me.RetInv.zNumDecimali = 2
        Me.RetInv.zPriorita = 0
        Me.RetInv.zRsData = "TaInte"
        Me.RetInv.zTipo = GetType(Boolean)
        Me.RetInv.zToolTipDescrizione = Nothing
        '
        'DocRettScar
        '
        Me.DocRettScar.BackColor = System.Drawing.Color.Transparent
        Me.DocRettScar.Location = New System.Drawing.Point(37, 529)
        Me.DocRettScar.Name = "DocRettScar"
        Me.DocRettScar.Size = New System.Drawing.Size(344, 20)
        Me.DocRettScar.TabIndex = 734
        Me.DocRettScar.Value = ""
        Me.DocRettScar.zAllineaDx = False
        Me.DocRettScar.zCaption = "Documento speciale per rettifica scarico lotti, ordini e ddt"
        Me.DocRettScar.zColoreBlu = False
        Me.DocRettScar.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DocRettScar.zLunLabel = 100
        Me.DocRettScar.zMaiuscolo = False
        Me.DocRettScar.zMaxDecimali = -1
        Me.DocRettScar.zMaxLength = 32767
        Me.DocRettScar.zMultiLine = False
        Me.DocRettScar.zNomeCampoField = Nothing
        Me.DocRettScar.zNumDecimali = 2
        Me.DocRettScar.zPriorita = 0
        Me.DocRettScar.zRsData = "TaInte"
        Me.DocRettScar.zTipo = GetType(Boolean)
        Me.DocRettScar.zToolTipDescrizione = Nothing
        '
        'CreaRigheDaDb
        '
        Me.CreaRigheDaDb.BackColor = System.Drawing.Color.Transparent
        Me.CreaRigheDaDb.Location = New System.Drawing.Point(452, 535)
        Me.CreaRigheDaDb.Name = "CreaRigheDaDb"
        Me.CreaRigheDaDb.Size = New System.Drawing.Size(106, 24)
        Me.CreaRigheDaDb.TabIndex = 733
        Me.CreaRigheDaDb.Value = ""
        Me.CreaRigheDaDb.zAllineaDx = False
        Me.CreaRigheDaDb.zCaption = "CreaRigheDaDb"
        Me.CreaRigheDaDb.zColoreBlu = False
        Me.CreaRigheDaDb.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CreaRigheDaDb.zLunLabel = 100
        Me.CreaRigheDaDb.zMaiuscolo = False
        Me.CreaRigheDaDb.zMaxDecimali = -1
        Me.CreaRigheDaDb.zMaxLength = 32767
        Me.CreaRigheDaDb.zMultiLine = False
        Me.CreaRigheDaDb.zNomeCampoField = Nothing
        Me.CreaRigheDaDb.zNumDecimali = 2
        Me.CreaRigheDaDb.zPriorita = 0
        Me.CreaRigheDaDb.zRsData = "TaInte"
        Me.CreaRigheDaDb.zTipo = GetType(Boolean)
        Me.CreaRigheDaDb.zToolTipDescrizione = Nothing
        '
        'pDecPsuTutti
        '
        Me.pDecPsuTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDecPsuTutti.Location = New System.Drawing.Point(471, 364)
        Me.pDecPsuTutti.Name = "pDecPsuTutti"
        Me.pDecPsuTutti.Size = New System.Drawing.Size(107, 19)
        Me.pDecPsuTutti.TabIndex = 732
        Me.pDecPsuTutti.Text = "imposta su tutti i tipi"
        Me.pDecPsuTutti.UseVisualStyleBackColor = True
        '
        'pDecQsuTutti
        '
        Me.pDecQsuTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDecQsuTutti.Location = New System.Drawing.Point(200, 360)
        Me.pDecQsuTutti.Name = "pDecQsuTutti"
        Me.pDecQsuTutti.Size = New System.Drawing.Size(101, 19)
        Me.pDecQsuTutti.TabIndex = 731
        Me.pDecQsuTutti.Text = "imposta su tutti i tipi"
        Me.pDecQsuTutti.UseVisualStyleBackColor = True
        '
        'StampoMittDestVett
        '
        Me.StampoMittDestVett.BackColor = System.Drawing.Color.Transparent
        Me.StampoMittDestVett.Location = New System.Drawing.Point(325, 323)
        Me.StampoMittDestVett.Name = "StampoMittDestVett"
        Me.StampoMittDestVett.Size = New System.Drawing.Size(142, 29)
        Me.StampoMittDestVett.TabIndex = 730
        Me.StampoMittDestVett.Value = ""
        Me.StampoMittDestVett.zAllineaDx = False
        Me.StampoMittDestVett.zCaption = "Su ddt stampo scritta 'copia mitt/dest/vettore'"
        Me.StampoMittDestVett.zColoreBlu = False
        Me.StampoMittDestVett.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.StampoMittDestVett.zLunLabel = 100
        Me.StampoMittDestVett.zMaiuscolo = False
        Me.StampoMittDestVett.zMaxDecimali = -1
        Me.StampoMittDestVett.zMaxLength = 32767
        Me.StampoMittDestVett.zMultiLine = False
        Me.StampoMittDestVett.zNomeCampoField = Nothing
        Me.StampoMittDestVett.zNumDecimali = 2
        Me.StampoMittDestVett.zPriorita = 0
        Me.StampoMittDestVett.zRsData = "TaInte"
        Me.StampoMittDestVett.zTipo = GetType(Boolean)
        Me.StampoMittDestVett.zToolTipDescrizione = Nothing
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.NoChiaveRic_da_Doc_a_Doc)
        Me.Frame4.Controls.Add(Me.EstremiSuRiga)
        Me.Frame4.Controls.Add(Me.SaldoContoOrd)
        Me.Frame4.Controls.Add(Me.Label11)
        Me.Frame4.Controls.Add(Me.RiferimPerFatturazione)
        Me.Frame4.Controls.Add(Me.NoEstremiDoc)
        Me.Frame4.Controls.Add(Me.NoRifCli)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(650, 190)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(179, 164)
        Me.Frame4.TabIndex = 729
        Me.Frame4.zCaption = ""
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Black
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'NoChiaveRic_da_Doc_a_Doc
        '
        Me.NoChiaveRic_da_Doc_a_Doc.BackColor = System.Drawing.Color.Transparent
        Me.NoChiaveRic_da_Doc_a_Doc.Location = New System.Drawing.Point(12, 135)
        Me.NoChiaveRic_da_Doc_a_Doc.Name = "NoChiaveRic_da_Doc_a_Doc"
        Me.NoChiaveRic_da_Doc_a_Doc.Size = New System.Drawing.Size(158, 20)
        Me.NoChiaveRic_da_Doc_a_Doc.TabIndex = 731
        Me.NoChiaveRic_da_Doc_a_Doc.Value = ""
        Me.NoChiaveRic_da_Doc_a_Doc.zAllineaDx = False
        Me.NoChiaveRic_da_Doc_a_Doc.zCaption = "NoChiaveRic_da_Doc_a_Doc"
        Me.NoChiaveRic_da_Doc_a_Doc.zColoreBlu = False
        Me.NoChiaveRic_da_Doc_a_Doc.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.NoChiaveRic_da_Doc_a_Doc.zLunLabel = 100
        Me.NoChiaveRic_da_Doc_a_Doc.zMaiuscolo = False
        Me.NoChiaveRic_da_Doc_a_Doc.zMaxDecimali = -1
        Me.NoChiaveRic_da_Doc_a_Doc.zMaxLength = 32767
        Me.NoChiaveRic_da_Doc_a_Doc.zMultiLine = False
        Me.NoChiaveRic_da_Doc_a_Doc.zNomeCampoField = Nothing
        Me.NoChiaveRic_da_Doc_a_Doc.zNumDecimali = 2
        Me.NoChiaveRic_da_Doc_a_Doc.zPriorita = 0
        Me.NoChiaveRic_da_Doc_a_Doc.zRsData = "TaInte"
        Me.NoChiaveRic_da_Doc_a_Doc.zTipo = GetType(Boolean)
        Me.NoChiaveRic_da_Doc_a_Doc.zToolTipDescrizione = Nothing
        '
        'EstremiSuRiga
        '
        Me.EstremiSuRiga.BackColor = System.Drawing.Color.Transparent
        Me.EstremiSuRiga.Location = New System.Drawing.Point(12, 54)
        Me.EstremiSuRiga.Name = "EstremiSuRiga"
        Me.EstremiSuRiga.Size = New System.Drawing.Size(152, 20)
        Me.EstremiSuRiga.TabIndex = 730
        Me.EstremiSuRiga.Value = ""
        Me.EstremiSuRiga.zAllineaDx = False
        Me.EstremiSuRiga.zCaption = "Estremi su riga (solo ord/off)"
        Me.EstremiSuRiga.zColoreBlu = False
        Me.EstremiSuRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.EstremiSuRiga.zLunLabel = 100
        Me.EstremiSuRiga.zMaiuscolo = False
        Me.EstremiSuRiga.zMaxDecimali = -1
        Me.EstremiSuRiga.zMaxLength = 32767
        Me.EstremiSuRiga.zMultiLine = False
        Me.EstremiSuRiga.zNomeCampoField = Nothing
        Me.EstremiSuRiga.zNumDecimali = 2
        Me.EstremiSuRiga.zPriorita = 0
        Me.EstremiSuRiga.zRsData = "TaInte"
        Me.EstremiSuRiga.zTipo = GetType(Boolean)
        Me.EstremiSuRiga.zToolTipDescrizione = Nothing
        '
        'SaldoContoOrd
        '
        Me.SaldoContoOrd.BackColor = System.Drawing.Color.Transparent
        Me.SaldoContoOrd.Location = New System.Drawing.Point(12, 105)
        Me.SaldoContoOrd.Name = "SaldoContoOrd"
        Me.SaldoContoOrd.Size = New System.Drawing.Size(152, 29)
        Me.SaldoContoOrd.TabIndex = 729
        Me.SaldoContoOrd.Value = ""
        Me.SaldoContoOrd.zAllineaDx = False
        Me.SaldoContoOrd.zCaption = "Evidenzio A saldo / In Conto ordine"
        Me.SaldoContoOrd.zColoreBlu = False
        Me.SaldoContoOrd.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SaldoContoOrd.zLunLabel = 100
        Me.SaldoContoOrd.zMaiuscolo = False
        Me.SaldoContoOrd.zMaxDecimali = -1
        Me.SaldoContoOrd.zMaxLength = 32767
        Me.SaldoContoOrd.zMultiLine = False
        Me.SaldoContoOrd.zNomeCampoField = Nothing
        Me.SaldoContoOrd.zNumDecimali = 2
        Me.SaldoContoOrd.zPriorita = 0
        Me.SaldoContoOrd.zRsData = "TaInte"
        Me.SaldoContoOrd.zTipo = GetType(Boolean)
        Me.SaldoContoOrd.zToolTipDescrizione = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label11.Location = New System.Drawing.Point(6, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 728
        Me.Label11.Text = "Estremi scarico ordini e ddt"
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'RiferimPerFatturazione
        '
        Me.RiferimPerFatturazione.BackColor = System.Drawing.Color.Transparent
        Me.RiferimPerFatturazione.Location = New System.Drawing.Point(12, 74)
        Me.RiferimPerFatturazione.Name = "RiferimPerFatturazione"
        Me.RiferimPerFatturazione.Size = New System.Drawing.Size(142, 34)
        Me.RiferimPerFatturazione.TabIndex = 320
        Me.RiferimPerFatturazione.Value = ""
        Me.RiferimPerFatturazione.zAllineaDx = False
        Me.RiferimPerFatturazione.zCaption = "Scritta (es. 'ddt n.' 'ordine n.')"
        Me.RiferimPerFatturazione.zColoreBlu = False
        Me.RiferimPerFatturazione.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RiferimPerFatturazione.zLunLabel = 80
        Me.RiferimPerFatturazione.zMaiuscolo = False
        Me.RiferimPerFatturazione.zMaxDecimali = -1
        Me.RiferimPerFatturazione.zMaxLength = 32767
        Me.RiferimPerFatturazione.zMultiLine = False
        Me.RiferimPerFatturazione.zNomeCampoField = Nothing
        Me.RiferimPerFatturazione.zNumDecimali = 2
        Me.RiferimPerFatturazione.zPriorita = 0
        Me.RiferimPerFatturazione.zRsData = "TaInte"
        Me.RiferimPerFatturazione.zTipo = GetType(String)
        Me.RiferimPerFatturazione.zToolTipDescrizione = Nothing
        '
        'NoEstremiDoc
        '
        Me.NoEstremiDoc.BackColor = System.Drawing.Color.Transparent
        Me.NoEstremiDoc.Location = New System.Drawing.Point(12, 18)
        Me.NoEstremiDoc.Name = "NoEstremiDoc"
        Me.NoEstremiDoc.Size = New System.Drawing.Size(123, 20)
        Me.NoEstremiDoc.TabIndex = 726
        Me.NoEstremiDoc.Value = ""
        Me.NoEstremiDoc.zAllineaDx = False
        Me.NoEstremiDoc.zCaption = "No estremi documento"
        Me.NoEstremiDoc.zColoreBlu = False
        Me.NoEstremiDoc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoEstremiDoc.zLunLabel = 100
        Me.NoEstremiDoc.zMaiuscolo = False
        Me.NoEstremiDoc.zMaxDecimali = -1
        Me.NoEstremiDoc.zMaxLength = 32767
        Me.NoEstremiDoc.zMultiLine = False
        Me.NoEstremiDoc.zNomeCampoField = Nothing
        Me.NoEstremiDoc.zNumDecimali = 2
        Me.NoEstremiDoc.zPriorita = 0
        Me.NoEstremiDoc.zRsData = "TaInte"
        Me.NoEstremiDoc.zTipo = GetType(Boolean)
        Me.NoEstremiDoc.zToolTipDescrizione = Nothing
        '
        'NoRifCli
        '
        Me.NoRifCli.BackColor = System.Drawing.Color.Transparent
        Me.NoRifCli.Location = New System.Drawing.Point(12, 35)
        Me.NoRifCli.Name = "NoRifCli"
        Me.NoRifCli.Size = New System.Drawing.Size(127, 20)
        Me.NoRifCli.TabIndex = 727
        Me.NoRifCli.Value = ""
        Me.NoRifCli.zAllineaDx = False
        Me.NoRifCli.zCaption = "No riferimenti cliente"
        Me.NoRifCli.zColoreBlu = False
        Me.NoRifCli.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoRifCli.zLunLabel = 100
        Me.NoRifCli.zMaiuscolo = False
        Me.NoRifCli.zMaxDecimali = -1
        Me.NoRifCli.zMaxLength = 32767
        Me.NoRifCli.zMultiLine = False
        Me.NoRifCli.zNomeCampoField = Nothing
        Me.NoRifCli.zNumDecimali = 2
        Me.NoRifCli.zPriorita = 0
        Me.NoRifCli.zRsData = "TaInte"
        Me.NoRifCli.zTipo = GetType(Boolean)
        Me.NoRifCli.zToolTipDescrizione = Nothing
        '
        'NoOrdImp
        '
        Me.NoOrdImp.BackColor = System.Drawing.Color.Transparent
        Me.NoOrdImp.Location = New System.Drawing.Point(663, 131)
        Me.NoOrdImp.Name = "NoOrdImp"
        Me.NoOrdImp.Size = New System.Drawing.Size(84, 45)
        Me.NoOrdImp.TabIndex = 725
        Me.NoOrdImp.Value = ""
        Me.NoOrdImp.zAllineaDx = False
        Me.NoOrdImp.zCaption = "Non influisce su ordinato e impegnato"
        Me.NoOrdImp.zColoreBlu = False
        Me.NoOrdImp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoOrdImp.zLunLabel = 100
        Me.NoOrdImp.zMaiuscolo = False
        Me.NoOrdImp.zMaxDecimali = -1
        Me.NoOrdImp.zMaxLength = 32767
        Me.NoOrdImp.zMultiLine = False
        Me.NoOrdImp.zNomeCampoField = Nothing
        Me.NoOrdImp.zNumDecimali = 2
        Me.NoOrdImp.zPriorita = 0
        Me.NoOrdImp.zRsData = "TaInte"
        Me.NoOrdImp.zTipo = GetType(Boolean)
        Me.NoOrdImp.zToolTipDescrizione = Nothing
        '
        'NoVal
        '
        Me.NoVal.BackColor = System.Drawing.Color.Transparent
        Me.NoVal.Location = New System.Drawing.Point(555, 130)
        Me.NoVal.Name = "NoVal"
        Me.NoVal.Size = New System.Drawing.Size(102, 46)
        Me.NoVal.TabIndex = 146
        Me.NoVal.Value = ""
        Me.NoVal.zAllineaDx = False
        Me.NoVal.zCaption = "Non influisce sulla valorizzazione magazzino"
        Me.NoVal.zColoreBlu = False
        Me.NoVal.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoVal.zLunLabel = 100
        Me.NoVal.zMaiuscolo = False
        Me.NoVal.zMaxDecimali = -1
        Me.NoVal.zMaxLength = 32767
        Me.NoVal.zMultiLine = False
        Me.NoVal.zNomeCampoField = Nothing
        Me.NoVal.zNumDecimali = 2
        Me.NoVal.zPriorita = 0
        Me.NoVal.zRsData = "TaInte"
        Me.NoVal.zTipo = GetType(Boolean)
        Me.NoVal.zToolTipDescrizione = Nothing
        '
        'ScaricoDb
        '
        Me.ScaricoDb.BackColor = System.Drawing.Color.Transparent
        Me.ScaricoDb.Location = New System.Drawing.Point(463, 130)
        Me.ScaricoDb.Name = "ScaricoDb"
        Me.ScaricoDb.Size = New System.Drawing.Size(101, 54)
        Me.ScaricoDb.TabIndex = 724
        Me.ScaricoDb.Value = ""
        Me.ScaricoDb.zAllineaDx = False
        Me.ScaricoDb.zCaption = "Consenti scarico distinta base"
        Me.ScaricoDb.zColoreBlu = False
        Me.ScaricoDb.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ScaricoDb.zLunLabel = 100
        Me.ScaricoDb.zMaiuscolo = False
        Me.ScaricoDb.zMaxDecimali = -1
        Me.ScaricoDb.zMaxLength = 32767
        Me.ScaricoDb.zMultiLine = False
        Me.ScaricoDb.zNomeCampoField = Nothing
        Me.ScaricoDb.zNumDecimali = 2
        Me.ScaricoDb.zPriorita = 0
        Me.ScaricoDb.zRsData = "TaInte"
        Me.ScaricoDb.zTipo = GetType(Boolean)
        Me.ScaricoDb.zToolTipDescrizione = Nothing
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.DtFatAuto)
        Me.Frame6.Controls.Add(Me.Label8)
        Me.Frame6.Controls.Add(Me.Label9)
        Me.Frame6.Controls.Add(Me.RiservatoAutofatture)
        Me.Frame6.Controls.Add(Me.RiempioDiZeri)
        Me.Frame6.Controls.Add(Me.Suffisso)
        Me.Frame6.Controls.Add(Me.Label7)
        Me.Frame6.Controls.Add(Me.Prefisso)
        Me.Frame6.Controls.Add(Me.NFatAuto)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(649, 368)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(180, 174)
        Me.Frame6.TabIndex = 723
        Me.Frame6.zCaption = ""
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Black
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'DtFatAuto
        '
        Me.DtFatAuto.BackColor = System.Drawing.Color.Transparent
        Me.DtFatAuto.Location = New System.Drawing.Point(13, 140)
        Me.DtFatAuto.Name = "DtFatAuto"
        Me.DtFatAuto.Size = New System.Drawing.Size(153, 23)
        Me.DtFatAuto.TabIndex = 723
        Me.DtFatAuto.Value = ""
        Me.DtFatAuto.zAllineaDx = False
        Me.DtFatAuto.zCaption = "Data documento automatico"
        Me.DtFatAuto.zColoreBlu = False
        Me.DtFatAuto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DtFatAuto.zLunLabel = 130
        Me.DtFatAuto.zMaiuscolo = False
        Me.DtFatAuto.zMaxDecimali = -1
        Me.DtFatAuto.zMaxLength = 32767
        Me.DtFatAuto.zMultiLine = False
        Me.DtFatAuto.zNomeCampoField = ""
        Me.DtFatAuto.zNumDecimali = 0
        Me.DtFatAuto.zPriorita = 0
        Me.DtFatAuto.zRsData = "TaInte"
        Me.DtFatAuto.zTipo = GetType(Boolean)
        Me.DtFatAuto.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 12)
        Me.Label8.TabIndex = 724
        Me.Label8.Text = "(data documento = data registrazione)"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 31)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "impostazioni per tipi documento non collegati a registri iva"
        '
        'RiservatoAutofatture
        '
        Me.RiservatoAutofatture.BackColor = System.Drawing.Color.Transparent
        Me.RiservatoAutofatture.Location = New System.Drawing.Point(13, 29)
        Me.RiservatoAutofatture.Name = "RiservatoAutofatture"
        Me.RiservatoAutofatture.Size = New System.Drawing.Size(137, 24)
        Me.RiservatoAutofatture.TabIndex = 722
        Me.RiservatoAutofatture.Value = ""
        Me.RiservatoAutofatture.zAllineaDx = False
        Me.RiservatoAutofatture.zCaption = "Riservato Autofatture"
        Me.RiservatoAutofatture.zColoreBlu = False
        Me.RiservatoAutofatture.zDimensione = BrariZa.Varie.Dimensioni.Micro
        Me.RiservatoAutofatture.zLunLabel = 100
        Me.RiservatoAutofatture.zMaiuscolo = False
        Me.RiservatoAutofatture.zMaxDecimali = -1
        Me.RiservatoAutofatture.zMaxLength = 32767
        Me.RiservatoAutofatture.zMultiLine = False
        Me.RiservatoAutofatture.zNomeCampoField = Nothing
        Me.RiservatoAutofatture.zNumDecimali = 2
        Me.RiservatoAutofatture.zPriorita = 0
        Me.RiservatoAutofatture.zRsData = "TaInte"
        Me.RiservatoAutofatture.zTipo = GetType(Boolean)
        Me.RiservatoAutofatture.zToolTipDescrizione = Nothing
        '
        'RiempioDiZeri
        '
        Me.RiempioDiZeri.BackColor = System.Drawing.Color.Transparent
        Me.RiempioDiZeri.Location = New System.Drawing.Point(12, 118)
        Me.RiempioDiZeri.Name = "RiempioDiZeri"
        Me.RiempioDiZeri.Size = New System.Drawing.Size(103, 20)
        Me.RiempioDiZeri.TabIndex = 109
        Me.RiempioDiZeri.Value = ""
        Me.RiempioDiZeri.zAllineaDx = False
        Me.RiempioDiZeri.zCaption = "RiempioDiZeri"
        Me.RiempioDiZeri.zColoreBlu = False
        Me.RiempioDiZeri.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RiempioDiZeri.zLunLabel = 80
        Me.RiempioDiZeri.zMaiuscolo = True
        Me.RiempioDiZeri.zMaxDecimali = -1
        Me.RiempioDiZeri.zMaxLength = 32767
        Me.RiempioDiZeri.zMultiLine = False
        Me.RiempioDiZeri.zNomeCampoField = ""
        Me.RiempioDiZeri.zNumDecimali = 0
        Me.RiempioDiZeri.zPriorita = 0
        Me.RiempioDiZeri.zRsData = "TaInte"
        Me.RiempioDiZeri.zTipo = GetType(String)
        Me.RiempioDiZeri.zToolTipDescrizione = Nothing
        '
        'Suffisso
        '
        Me.Suffisso.BackColor = System.Drawing.Color.Transparent
        Me.Suffisso.Location = New System.Drawing.Point(10, 93)
        Me.Suffisso.Name = "Suffisso"
        Me.Suffisso.Size = New System.Drawing.Size(80, 20)
        Me.Suffisso.TabIndex = 106
        Me.Suffisso.Value = ""
        Me.Suffisso.zAllineaDx = False
        Me.Suffisso.zCaption = "suffisso"
        Me.Suffisso.zColoreBlu = False
        Me.Suffisso.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Suffisso.zLunLabel = 43
        Me.Suffisso.zMaiuscolo = True
        Me.Suffisso.zMaxDecimali = -1
        Me.Suffisso.zMaxLength = 32767
        Me.Suffisso.zMultiLine = False
        Me.Suffisso.zNomeCampoField = ""
        Me.Suffisso.zNumDecimali = 0
        Me.Suffisso.zPriorita = 0
        Me.Suffisso.zRsData = "TaInte"
        Me.Suffisso.zTipo = GetType(String)
        Me.Suffisso.zToolTipDescrizione = Nothing
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(91, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 43)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "perefisso e suffisso da inserire nel n.fattura"
        '
        'Prefisso
        '
        Me.Prefisso.BackColor = System.Drawing.Color.Transparent
        Me.Prefisso.Location = New System.Drawing.Point(10, 75)
        Me.Prefisso.Name = "Prefisso"
        Me.Prefisso.Size = New System.Drawing.Size(80, 20)
        Me.Prefisso.TabIndex = 107
        Me.Prefisso.Value = ""
        Me.Prefisso.zAllineaDx = False
        Me.Prefisso.zCaption = "prefisso"
        Me.Prefisso.zColoreBlu = False
        Me.Prefisso.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Prefisso.zLunLabel = 43
        Me.Prefisso.zMaiuscolo = True
        Me.Prefisso.zMaxDecimali = -1
        Me.Prefisso.zMaxLength = 32767
        Me.Prefisso.zMultiLine = False
        Me.Prefisso.zNomeCampoField = ""
        Me.Prefisso.zNumDecimali = 0
        Me.Prefisso.zPriorita = 0
        Me.Prefisso.zRsData = "TaInte"
        Me.Prefisso.zTipo = GetType(String)
        Me.Prefisso.zToolTipDescrizione = Nothing
        '
        'NFatAuto
        '
        Me.NFatAuto.BackColor = System.Drawing.Color.Transparent
        Me.NFatAuto.Location = New System.Drawing.Point(13, 51)
        Me.NFatAuto.Name = "NFatAuto"
        Me.NFatAuto.Size = New System.Drawing.Size(139, 20)
        Me.NFatAuto.TabIndex = 86
        Me.NFatAuto.Value = ""
        Me.NFatAuto.zAllineaDx = False
        Me.NFatAuto.zCaption = "Numerazione automatica"
        Me.NFatAuto.zColoreBlu = False
        Me.NFatAuto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NFatAuto.zLunLabel = 130
        Me.NFatAuto.zMaiuscolo = False
        Me.NFatAuto.zMaxDecimali = -1
        Me.NFatAuto.zMaxLength = 32767
        Me.NFatAuto.zMultiLine = False
        Me.NFatAuto.zNomeCampoField = ""
        Me.NFatAuto.zNumDecimali = 0
        Me.NFatAuto.zPriorita = 0
        Me.NFatAuto.zRsData = "TaInte"
        Me.NFatAuto.zTipo = GetType(Boolean)
        Me.NFatAuto.zToolTipDescrizione = Nothing
        '
        'TipoDocCollegato
        '
        Me.TipoDocCollegato.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocCollegato.Location = New System.Drawing.Point(561, 486)
        Me.TipoDocCollegato.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocCollegato.Name = "TipoDocCollegato"
        Me.TipoDocCollegato.Size = New System.Drawing.Size(563, 80)
        Me.TipoDocCollegato.TabIndex = 721
        Me.TipoDocCollegato.Value = ""
        Me.TipoDocCollegato.Visible = False
        Me.TipoDocCollegato.zAllineaDx = False
        Me.TipoDocCollegato.zCaption = "Tipo documento collegato per scarico distinte base"
        Me.TipoDocCollegato.zColoreBlu = False
        Me.TipoDocCollegato.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TipoDocCollegato.zEsceAncheSeNonEsiste = False
        Me.TipoDocCollegato.zEventoBinocolo = False
        Me.TipoDocCollegato.zINIfile = ""
        Me.TipoDocCollegato.zLunCod = 40
        Me.TipoDocCollegato.zLunLabel = 60
        Me.TipoDocCollegato.zMaiuscolo = True
        Me.TipoDocCollegato.zMaxLength = 32767
        Me.TipoDocCollegato.zNomeCampoDescr = "Descrizione"
        Me.TipoDocCollegato.zNomeCampoDescr1 = ""
        Me.TipoDocCollegato.zNomeCampoField = ""
        Me.TipoDocCollegato.zNomeCampoIngresso = "Cod"
        Me.TipoDocCollegato.zObbligatorio = False
        Me.TipoDocCollegato.zOrderBy = "cod"
        Me.TipoDocCollegato.zOrdineDescrescente = False
        Me.TipoDocCollegato.zPriorita = 0
        Me.TipoDocCollegato.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDocCollegato.zRsData = "TaInte"
        Me.TipoDocCollegato.zSt = Nothing
        Me.TipoDocCollegato.zTipo = GetType(String)
        Me.TipoDocCollegato.zTitolo = "Ricerca Tipi documento"
        Me.TipoDocCollegato.zToolTipDescrizione = Nothing
        Me.TipoDocCollegato.zTrePt = False
        '
        'NoFatXml
        '
        Me.NoFatXml.BackColor = System.Drawing.Color.Transparent
        Me.NoFatXml.Location = New System.Drawing.Point(522, 74)
        Me.NoFatXml.Name = "NoFatXml"
        Me.NoFatXml.Size = New System.Drawing.Size(151, 20)
        Me.NoFatXml.TabIndex = 326
        Me.NoFatXml.Value = ""
        Me.NoFatXml.zAllineaDx = False
        Me.NoFatXml.zCaption = "Non creo fattura elettronica"
        Me.NoFatXml.zColoreBlu = False
        Me.NoFatXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoFatXml.zLunLabel = 100
        Me.NoFatXml.zMaiuscolo = False
        Me.NoFatXml.zMaxDecimali = -1
        Me.NoFatXml.zMaxLength = 32767
        Me.NoFatXml.zMultiLine = False
        Me.NoFatXml.zNomeCampoField = Nothing
        Me.NoFatXml.zNumDecimali = 2
        Me.NoFatXml.zPriorita = 0
        Me.NoFatXml.zRsData = "TaInte"
        Me.NoFatXml.zTipo = GetType(Boolean)
        Me.NoFatXml.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(36, 41)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(161, 23)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(104, 412)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(79, 21)
        Me.Cfp.TabIndex = 133
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = True
        Me.Cfp.zCaption = "RtCombo"
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Cfp.zLunLabel = 55
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 1
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = "TaInte"
        Me.Cfp.zT1Invisible = True
        '
        'StScadPag
        '
        Me.StScadPag.BackColor = System.Drawing.Color.Transparent
        Me.StScadPag.Location = New System.Drawing.Point(38, 509)
        Me.StScadPag.Name = "StScadPag"
        Me.StScadPag.Size = New System.Drawing.Size(427, 23)
        Me.StScadPag.TabIndex = 130
        Me.StScadPag.Value = ""
        Me.StScadPag.zAllineaDx = False
        Me.StScadPag.zCaption = "Stampo scadenze pagamento sulle fatture  (solo per per tipi FA e FF)"
        Me.StScadPag.zColoreBlu = False
        Me.StScadPag.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.StScadPag.zLunLabel = 100
        Me.StScadPag.zMaiuscolo = False
        Me.StScadPag.zMaxDecimali = -1
        Me.StScadPag.zMaxLength = 32767
        Me.StScadPag.zMultiLine = False
        Me.StScadPag.zNomeCampoField = Nothing
        Me.StScadPag.zNumDecimali = 2
        Me.StScadPag.zPriorita = 0
        Me.StScadPag.zRsData = "TaInte"
        Me.StScadPag.zTipo = GetType(Boolean)
        Me.StScadPag.zToolTipDescrizione = Nothing
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 407)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 29)
        Me.Label4.TabIndex = 325
        Me.Label4.Text = "Documento destinato a"
        '
        'DdtConPrezzi
        '
        Me.DdtConPrezzi.BackColor = System.Drawing.Color.Transparent
        Me.DdtConPrezzi.Location = New System.Drawing.Point(38, 491)
        Me.DdtConPrezzi.Name = "DdtConPrezzi"
        Me.DdtConPrezzi.Size = New System.Drawing.Size(327, 23)
        Me.DdtConPrezzi.TabIndex = 138
        Me.DdtConPrezzi.Value = ""
        Me.DdtConPrezzi.zAllineaDx = False
        Me.DdtConPrezzi.zCaption = "Stampo i prezzi sul ddt  (solo per tipo DDT)"
        Me.DdtConPrezzi.zColoreBlu = False
        Me.DdtConPrezzi.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DdtConPrezzi.zLunLabel = 100
        Me.DdtConPrezzi.zMaiuscolo = False
        Me.DdtConPrezzi.zMaxDecimali = -1
        Me.DdtConPrezzi.zMaxLength = 32767
        Me.DdtConPrezzi.zMultiLine = False
        Me.DdtConPrezzi.zNomeCampoField = Nothing
        Me.DdtConPrezzi.zNumDecimali = 2
        Me.DdtConPrezzi.zPriorita = 0
        Me.DdtConPrezzi.zRsData = "TaInte"
        Me.DdtConPrezzi.zTipo = GetType(Boolean)
        Me.DdtConPrezzi.zToolTipDescrizione = Nothing
        '
        'CfpFatture
        '
        Me.CfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.CfpFatture.Location = New System.Drawing.Point(104, 440)
        Me.CfpFatture.Name = "CfpFatture"
        Me.CfpFatture.Size = New System.Drawing.Size(79, 26)
        Me.CfpFatture.TabIndex = 135
        Me.CfpFatture.Value = ""
        Me.CfpFatture.zAllineaDx = True
        Me.CfpFatture.zCaption = "RtCombo"
        Me.CfpFatture.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CfpFatture.zLunLabel = 55
        Me.CfpFatture.zNomeCampoField = ""
        Me.CfpFatture.zPriorita = 1
        Me.CfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpFatture.zRsData = "TaInte"
        Me.CfpFatture.zT1Invisible = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(347, 13)
        Me.Label2.TabIndex = 324
        Me.Label2.Text = "dati che vengono proposti in fase di emissione o registrazione documenti"
        '
        'CodIvaFatture
        '
        Me.CodIvaFatture.BackColor = System.Drawing.Color.Transparent
        Me.CodIvaFatture.Location = New System.Drawing.Point(36, 471)
        Me.CodIvaFatture.Name = "CodIvaFatture"
        Me.CodIvaFatture.Size = New System.Drawing.Size(522, 20)
        Me.CodIvaFatture.TabIndex = 321
        Me.CodIvaFatture.Value = ""
        Me.CodIvaFatture.zAllineaDx = False
        Me.CodIvaFatture.zCaption = "Codice iva"
        Me.CodIvaFatture.zColoreBlu = False
        Me.CodIvaFatture.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodIvaFatture.zEsceAncheSeNonEsiste = False
        Me.CodIvaFatture.zEventoBinocolo = False
        Me.CodIvaFatture.zINIfile = ""
        Me.CodIvaFatture.zLunCod = 80
        Me.CodIvaFatture.zLunLabel = 150
        Me.CodIvaFatture.zMaiuscolo = True
        Me.CodIvaFatture.zMaxLength = 32767
        Me.CodIvaFatture.zNomeCampoDescr = "Descrizione"
        Me.CodIvaFatture.zNomeCampoDescr1 = ""
        Me.CodIvaFatture.zNomeCampoField = ""
        Me.CodIvaFatture.zNomeCampoIngresso = "Cod"
        Me.CodIvaFatture.zObbligatorio = False
        Me.CodIvaFatture.zOrderBy = "Cod"
        Me.CodIvaFatture.zOrdineDescrescente = False
        Me.CodIvaFatture.zPriorita = 0
        Me.CodIvaFatture.zRecordSource = "select * from codiciiva"
        Me.CodIvaFatture.zRsData = "TaInte"
        Me.CodIvaFatture.zSt = Nothing
        Me.CodIvaFatture.zTipo = GetType(String)
        Me.CodIvaFatture.zTitolo = ""
        Me.CodIvaFatture.zToolTipDescrizione = Nothing
        Me.CodIvaFatture.zTrePt = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(186, 411)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(377, 23)
        Me.Conto.TabIndex = 132
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = ""
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = "Select * from "
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = ""
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 18)
        Me.Label1.TabIndex = 322
        Me.Label1.Text = "Ordine o Ddt"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 442)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 29)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "Contropartita costo/ricavo"
        '
        'DecQ
        '
        Me.DecQ.BackColor = System.Drawing.Color.Transparent
        Me.DecQ.Location = New System.Drawing.Point(37, 355)
        Me.DecQ.Name = "DecQ"
        Me.DecQ.Size = New System.Drawing.Size(160, 28)
        Me.DecQ.TabIndex = 108
        Me.DecQ.Value = ""
        Me.DecQ.zAllineaDx = False
        Me.DecQ.zCaption = "N.decimali consentiti nella casella Quantità (0-4)"
        Me.DecQ.zColoreBlu = False
        Me.DecQ.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DecQ.zLunLabel = 130
        Me.DecQ.zMaiuscolo = False
        Me.DecQ.zMaxDecimali = -1
        Me.DecQ.zMaxLength = 32767
        Me.DecQ.zMultiLine = False
        Me.DecQ.zNomeCampoField = Nothing
        Me.DecQ.zNumDecimali = 2
        Me.DecQ.zPriorita = 0
        Me.DecQ.zRsData = "TaInte"
        Me.DecQ.zTipo = GetType(String)
        Me.DecQ.zToolTipDescrizione = Nothing
        '
        'ContropFatture
        '
        Me.ContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.ContropFatture.Location = New System.Drawing.Point(186, 442)
        Me.ContropFatture.Name = "ContropFatture"
        Me.ContropFatture.Size = New System.Drawing.Size(374, 23)
        Me.ContropFatture.TabIndex = 134
        Me.ContropFatture.Value = ""
        Me.ContropFatture.zAllineaDx = False
        Me.ContropFatture.zCaption = ""
        Me.ContropFatture.zColoreBlu = False
        Me.ContropFatture.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ContropFatture.zEsceAncheSeNonEsiste = False
        Me.ContropFatture.zEventoBinocolo = False
        Me.ContropFatture.zINIfile = ""
        Me.ContropFatture.zLunCod = 80
        Me.ContropFatture.zLunLabel = 0
        Me.ContropFatture.zMaiuscolo = True
        Me.ContropFatture.zMaxLength = 32767
        Me.ContropFatture.zNomeCampoDescr = "Descrizione1"
        Me.ContropFatture.zNomeCampoDescr1 = ""
        Me.ContropFatture.zNomeCampoField = ""
        Me.ContropFatture.zNomeCampoIngresso = "cod"
        Me.ContropFatture.zObbligatorio = False
        Me.ContropFatture.zOrderBy = "cod"
        Me.ContropFatture.zOrdineDescrescente = False
        Me.ContropFatture.zPriorita = 0
        Me.ContropFatture.zRecordSource = ""
        Me.ContropFatture.zRsData = "TaInte"
        Me.ContropFatture.zSt = Nothing
        Me.ContropFatture.zTipo = GetType(String)
        Me.ContropFatture.zTitolo = ""
        Me.ContropFatture.zToolTipDescrizione = Nothing
        Me.ContropFatture.zTrePt = False
        '
        'StTipoNum
        '
        Me.StTipoNum.BackColor = System.Drawing.Color.Transparent
        Me.StTipoNum.Location = New System.Drawing.Point(128, 319)
        Me.StTipoNum.Name = "StTipoNum"
        Me.StTipoNum.Size = New System.Drawing.Size(191, 35)
        Me.StTipoNum.TabIndex = 129
        Me.StTipoNum.Value = ""
        Me.StTipoNum.zAllineaDx = False
        Me.StTipoNum.zCaption = "Numerazione documenti TT/nnnn (TT=tipo documento nnnn=numero)"
        Me.StTipoNum.zColoreBlu = False
        Me.StTipoNum.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.StTipoNum.zLunLabel = 100
        Me.StTipoNum.zMaiuscolo = False
        Me.StTipoNum.zMaxDecimali = -1
        Me.StTipoNum.zMaxLength = 32767
        Me.StTipoNum.zMultiLine = False
        Me.StTipoNum.zNomeCampoField = Nothing
        Me.StTipoNum.zNumDecimali = 2
        Me.StTipoNum.zPriorita = 0
        Me.StTipoNum.zRsData = "TaInte"
        Me.StTipoNum.zTipo = GetType(Boolean)
        Me.StTipoNum.zToolTipDescrizione = Nothing
        '
        'Copie
        '
        Me.Copie.BackColor = System.Drawing.Color.Transparent
        Me.Copie.Location = New System.Drawing.Point(35, 323)
        Me.Copie.Name = "Copie"
        Me.Copie.Size = New System.Drawing.Size(87, 24)
        Me.Copie.TabIndex = 119
        Me.Copie.Value = ""
        Me.Copie.zAllineaDx = False
        Me.Copie.zCaption = "N. copie"
        Me.Copie.zColoreBlu = False
        Me.Copie.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Copie.zLunLabel = 60
        Me.Copie.zMaiuscolo = False
        Me.Copie.zMaxDecimali = -1
        Me.Copie.zMaxLength = 32767
        Me.Copie.zMultiLine = False
        Me.Copie.zNomeCampoField = Nothing
        Me.Copie.zNumDecimali = 2
        Me.Copie.zPriorita = 0
        Me.Copie.zRsData = "TaInte"
        Me.Copie.zTipo = GetType(String)
        Me.Copie.zToolTipDescrizione = Nothing
        '
        'Fatturo
        '
        Me.Fatturo.BackColor = System.Drawing.Color.Transparent
        Me.Fatturo.Location = New System.Drawing.Point(126, 182)
        Me.Fatturo.Name = "Fatturo"
        Me.Fatturo.Size = New System.Drawing.Size(379, 24)
        Me.Fatturo.TabIndex = 137
        Me.Fatturo.Value = ""
        Me.Fatturo.zAllineaDx = False
        Me.Fatturo.zCaption = "documento da fatturare o scaricare"
        Me.Fatturo.zColoreBlu = False
        Me.Fatturo.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Fatturo.zLunLabel = 100
        Me.Fatturo.zMaiuscolo = False
        Me.Fatturo.zMaxDecimali = -1
        Me.Fatturo.zMaxLength = 32767
        Me.Fatturo.zMultiLine = False
        Me.Fatturo.zNomeCampoField = Nothing
        Me.Fatturo.zNumDecimali = 2
        Me.Fatturo.zPriorita = 0
        Me.Fatturo.zRsData = "TaInte"
        Me.Fatturo.zTipo = GetType(Boolean)
        Me.Fatturo.zToolTipDescrizione = Nothing
        '
        'TipoLogiaDoc
        '
        Me.TipoLogiaDoc.BackColor = System.Drawing.Color.Transparent
        Me.TipoLogiaDoc.Location = New System.Drawing.Point(36, 70)
        Me.TipoLogiaDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoLogiaDoc.Name = "TipoLogiaDoc"
        Me.TipoLogiaDoc.Size = New System.Drawing.Size(473, 23)
        Me.TipoLogiaDoc.TabIndex = 147
        Me.TipoLogiaDoc.Value = ""
        Me.TipoLogiaDoc.zAllineaDx = False
        Me.TipoLogiaDoc.zCaption = "TipoLogia"
        Me.TipoLogiaDoc.zColoreBlu = False
        Me.TipoLogiaDoc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoLogiaDoc.zEsceAncheSeNonEsiste = False
        Me.TipoLogiaDoc.zEventoBinocolo = False
        Me.TipoLogiaDoc.zINIfile = ""
        Me.TipoLogiaDoc.zLunCod = 50
        Me.TipoLogiaDoc.zLunLabel = 110
        Me.TipoLogiaDoc.zMaiuscolo = True
        Me.TipoLogiaDoc.zMaxLength = 32767
        Me.TipoLogiaDoc.zNomeCampoDescr = "Descrizione"
        Me.TipoLogiaDoc.zNomeCampoDescr1 = ""
        Me.TipoLogiaDoc.zNomeCampoField = "TipoLogiaDoc"
        Me.TipoLogiaDoc.zNomeCampoIngresso = "cod"
        Me.TipoLogiaDoc.zObbligatorio = False
        Me.TipoLogiaDoc.zOrderBy = "cod"
        Me.TipoLogiaDoc.zOrdineDescrescente = False
        Me.TipoLogiaDoc.zPriorita = 1
        Me.TipoLogiaDoc.zRecordSource = "select cod,descrizione,id from TipoLogieDoc"
        Me.TipoLogiaDoc.zRsData = "TaInte"
        Me.TipoLogiaDoc.zSt = Nothing
        Me.TipoLogiaDoc.zTipo = GetType(String)
        Me.TipoLogiaDoc.zTitolo = "Ricerca tipo stampa"
        Me.TipoLogiaDoc.zToolTipDescrizione = Nothing
        Me.TipoLogiaDoc.zTrePt = False
        '
        'TipoStampa
        '
        Me.TipoStampa.BackColor = System.Drawing.Color.Transparent
        Me.TipoStampa.Location = New System.Drawing.Point(35, 247)
        Me.TipoStampa.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoStampa.Name = "TipoStampa"
        Me.TipoStampa.Size = New System.Drawing.Size(611, 23)
        Me.TipoStampa.TabIndex = 144
        Me.TipoStampa.Value = ""
        Me.TipoStampa.zAllineaDx = False
        Me.TipoStampa.zCaption = "TipoStampa"
        Me.TipoStampa.zColoreBlu = False
        Me.TipoStampa.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoStampa.zEsceAncheSeNonEsiste = False
        Me.TipoStampa.zEventoBinocolo = False
        Me.TipoStampa.zINIfile = ""
        Me.TipoStampa.zLunCod = 150
        Me.TipoStampa.zLunLabel = 150
        Me.TipoStampa.zMaiuscolo = True
        Me.TipoStampa.zMaxLength = 32767
        Me.TipoStampa.zNomeCampoDescr = "Tipo"
        Me.TipoStampa.zNomeCampoDescr1 = ""
        Me.TipoStampa.zNomeCampoField = ""
        Me.TipoStampa.zNomeCampoIngresso = "Tipo"
        Me.TipoStampa.zObbligatorio = False
        Me.TipoStampa.zOrderBy = "Tipo"
        Me.TipoStampa.zOrdineDescrescente = False
        Me.TipoStampa.zPriorita = 1
        Me.TipoStampa.zRecordSource = "select * from Mpu.Dbo.zTipiPerDocumenti"
        Me.TipoStampa.zRsData = "TaInte"
        Me.TipoStampa.zSt = Nothing
        Me.TipoStampa.zTipo = GetType(String)
        Me.TipoStampa.zTitolo = "Ricerca tipo stampa"
        Me.TipoStampa.zToolTipDescrizione = Nothing
        Me.TipoStampa.zTrePt = False
        '
        'ModelloStampa
        '
        Me.ModelloStampa.BackColor = System.Drawing.Color.Transparent
        Me.ModelloStampa.Location = New System.Drawing.Point(35, 273)
        Me.ModelloStampa.Margin = New System.Windows.Forms.Padding(4)
        Me.ModelloStampa.Name = "ModelloStampa"
        Me.ModelloStampa.Size = New System.Drawing.Size(612, 23)
        Me.ModelloStampa.TabIndex = 143
        Me.ModelloStampa.Value = ""
        Me.ModelloStampa.zAllineaDx = False
        Me.ModelloStampa.zCaption = "Modello stampa"
        Me.ModelloStampa.zColoreBlu = False
        Me.ModelloStampa.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ModelloStampa.zEsceAncheSeNonEsiste = False
        Me.ModelloStampa.zEventoBinocolo = False
        Me.ModelloStampa.zINIfile = ""
        Me.ModelloStampa.zLunCod = 150
        Me.ModelloStampa.zLunLabel = 150
        Me.ModelloStampa.zMaiuscolo = True
        Me.ModelloStampa.zMaxLength = 32767
        Me.ModelloStampa.zNomeCampoDescr = "Modello"
        Me.ModelloStampa.zNomeCampoDescr1 = ""
        Me.ModelloStampa.zNomeCampoField = ""
        Me.ModelloStampa.zNomeCampoIngresso = "Modello"
        Me.ModelloStampa.zObbligatorio = False
        Me.ModelloStampa.zOrderBy = "Modello"
        Me.ModelloStampa.zOrdineDescrescente = False
        Me.ModelloStampa.zPriorita = 1
        Me.ModelloStampa.zRecordSource = "Select Tipo,Modello,ID,UtFunzPers from Mpu.Dbo.Report"
        Me.ModelloStampa.zRsData = "TaInte"
        Me.ModelloStampa.zSt = Nothing
        Me.ModelloStampa.zTipo = GetType(String)
        Me.ModelloStampa.zTitolo = "Ricerca modello stampa"
        Me.ModelloStampa.zToolTipDescrizione = Nothing
        Me.ModelloStampa.zTrePt = False
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(214, 41)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(412, 23)
        Me.Descrizione.TabIndex = 68
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Descrizione.zLunLabel = 80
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
        'ComboImmagini
        '
        Me.ComboImmagini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImmagini.FormattingEnabled = True
        Me.ComboImmagini.Location = New System.Drawing.Point(185, 298)
        Me.ComboImmagini.Name = "ComboImmagini"
        Me.ComboImmagini.Size = New System.Drawing.Size(223, 21)
        Me.ComboImmagini.TabIndex = 128
        '
        'ImmagineIntestazione
        '
        Me.ImmagineIntestazione.BackColor = System.Drawing.Color.Transparent
        Me.ImmagineIntestazione.Location = New System.Drawing.Point(36, 296)
        Me.ImmagineIntestazione.Name = "ImmagineIntestazione"
        Me.ImmagineIntestazione.Size = New System.Drawing.Size(189, 26)
        Me.ImmagineIntestazione.TabIndex = 127
        Me.ImmagineIntestazione.Value = ""
        Me.ImmagineIntestazione.zAllineaDx = False
        Me.ImmagineIntestazione.zCaption = "Immagine Intestazione"
        Me.ImmagineIntestazione.zColoreBlu = False
        Me.ImmagineIntestazione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ImmagineIntestazione.zLunLabel = 150
        Me.ImmagineIntestazione.zMaiuscolo = False
        Me.ImmagineIntestazione.zMaxDecimali = -1
        Me.ImmagineIntestazione.zMaxLength = 32767
        Me.ImmagineIntestazione.zMultiLine = False
        Me.ImmagineIntestazione.zNomeCampoField = Nothing
        Me.ImmagineIntestazione.zNumDecimali = 2
        Me.ImmagineIntestazione.zPriorita = 0
        Me.ImmagineIntestazione.zRsData = "TaInte"
        Me.ImmagineIntestazione.zTipo = GetType(String)
        Me.ImmagineIntestazione.zToolTipDescrizione = Nothing
        '
        'NotaVar
        '
        Me.NotaVar.BackColor = System.Drawing.SystemColors.Control
        Me.NotaVar.Location = New System.Drawing.Point(453, 100)
        Me.NotaVar.Name = "NotaVar"
        Me.NotaVar.Size = New System.Drawing.Size(220, 31)
        Me.NotaVar.TabIndex = 131
        Me.NotaVar.Value = ""
        Me.NotaVar.zAllineaDx = True
        Me.NotaVar.zCaption = "Nota di variazione"
        Me.NotaVar.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NotaVar.zLunLabel = 55
        Me.NotaVar.zNomeCampoField = ""
        Me.NotaVar.zPriorita = 0
        Me.NotaVar.zRecordSource = "select * from notevar"
        Me.NotaVar.zRsData = "tainte"
        Me.NotaVar.zT1Invisible = False
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(3, 3)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(210, 40)
        Me.McHelp2.TabIndex = 126
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp2.zFileDaAprire = "zTipiFatture-McHelp.html#Dati"
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Location = New System.Drawing.Point(36, 100)
        Me.Riva.Margin = New System.Windows.Forms.Padding(4)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(435, 23)
        Me.Riva.TabIndex = 106
        Me.Riva.Value = ""
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro Iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Riva.zEsceAncheSeNonEsiste = False
        Me.Riva.zEventoBinocolo = False
        Me.Riva.zINIfile = ""
        Me.Riva.zLunCod = 40
        Me.Riva.zLunLabel = 110
        Me.Riva.zMaiuscolo = True
        Me.Riva.zMaxLength = 32767
        Me.Riva.zNomeCampoDescr = "Descrizione"
        Me.Riva.zNomeCampoDescr1 = ""
        Me.Riva.zNomeCampoField = ""
        Me.Riva.zNomeCampoIngresso = "Cod"
        Me.Riva.zObbligatorio = False
        Me.Riva.zOrderBy = "cod"
        Me.Riva.zOrdineDescrescente = False
        Me.Riva.zPriorita = 0
        Me.Riva.zRecordSource = "Select * from ZRegistriIva"
        Me.Riva.zRsData = "TaInte"
        Me.Riva.zSt = Nothing
        Me.Riva.zTipo = GetType(String)
        Me.Riva.zTitolo = "Ricerca registri iva"
        Me.Riva.zToolTipDescrizione = Nothing
        Me.Riva.zTrePt = False
        '
        'DescrPerFat
        '
        Me.DescrPerFat.BackColor = System.Drawing.Color.Transparent
        Me.DescrPerFat.Location = New System.Drawing.Point(35, 206)
        Me.DescrPerFat.Name = "DescrPerFat"
        Me.DescrPerFat.Size = New System.Drawing.Size(519, 38)
        Me.DescrPerFat.TabIndex = 125
        Me.DescrPerFat.Value = ""
        Me.DescrPerFat.zAllineaDx = False
        Me.DescrPerFat.zCaption = "Scritta che appare in stampa documento"
        Me.DescrPerFat.zColoreBlu = False
        Me.DescrPerFat.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DescrPerFat.zLunLabel = 140
        Me.DescrPerFat.zMaiuscolo = False
        Me.DescrPerFat.zMaxDecimali = -1
        Me.DescrPerFat.zMaxLength = 32767
        Me.DescrPerFat.zMultiLine = False
        Me.DescrPerFat.zNomeCampoField = Nothing
        Me.DescrPerFat.zNumDecimali = 2
        Me.DescrPerFat.zPriorita = 0
        Me.DescrPerFat.zRsData = "TaInte"
        Me.DescrPerFat.zTipo = GetType(String)
        Me.DescrPerFat.zToolTipDescrizione = Nothing
        '
        'DecP
        '
        Me.DecP.BackColor = System.Drawing.Color.Transparent
        Me.DecP.Location = New System.Drawing.Point(307, 358)
        Me.DecP.Name = "DecP"
        Me.DecP.Size = New System.Drawing.Size(158, 28)
        Me.DecP.TabIndex = 109
        Me.DecP.Value = ""
        Me.DecP.zAllineaDx = False
        Me.DecP.zCaption = "N.decimali consentiti nella casella Prezzi (2-4)"
        Me.DecP.zColoreBlu = False
        Me.DecP.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DecP.zLunLabel = 130
        Me.DecP.zMaiuscolo = False
        Me.DecP.zMaxDecimali = -1
        Me.DecP.zMaxLength = 32767
        Me.DecP.zMultiLine = False
        Me.DecP.zNomeCampoField = Nothing
        Me.DecP.zNumDecimali = 2
        Me.DecP.zPriorita = 0
        Me.DecP.zRsData = "TaInte"
        Me.DecP.zTipo = GetType(String)
        Me.DecP.zToolTipDescrizione = Nothing
        '
        'Predef
        '
        Me.Predef.BackColor = System.Drawing.Color.Transparent
        Me.Predef.Location = New System.Drawing.Point(606, 3)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(97, 23)
        Me.Predef.TabIndex = 105
        Me.Predef.Value = ""
        Me.Predef.zAllineaDx = False
        Me.Predef.zCaption = "Predefinito"
        Me.Predef.zColoreBlu = False
        Me.Predef.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Predef.zLunLabel = 130
        Me.Predef.zMaiuscolo = False
        Me.Predef.zMaxDecimali = -1
        Me.Predef.zMaxLength = 32767
        Me.Predef.zMultiLine = False
        Me.Predef.zNomeCampoField = ""
        Me.Predef.zNumDecimali = 0
        Me.Predef.zPriorita = 0
        Me.Predef.zRsData = "TaInte"
        Me.Predef.zTipo = GetType(Boolean)
        Me.Predef.zToolTipDescrizione = Nothing
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(740, 3)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        'McTabPage2
        '
        Me.McTabPage2.Controls.Add(Me.Frame10)
        Me.McTabPage2.Controls.Add(Me.Frame2)
        Me.McTabPage2.Location = New System.Drawing.Point(2, 2)
        Me.McTabPage2.Name = "McTabPage2"
        Me.McTabPage2.Size = New System.Drawing.Size(837, 607)
        Me.McTabPage2.TabIndex = 2
        Me.McTabPage2.zEnabled = True
        Me.McTabPage2.zText = "altre impostazioni 2"
        Me.McTabPage2.zVisible = True
        '
        'Frame10
        '
        Me.Frame10.Controls.Add(Me.ComboImmagini3)
        Me.Frame10.Controls.Add(Me.ImmagineIntestazione3)
        Me.Frame10.Controls.Add(Me.TipoStampa3)
        Me.Frame10.Controls.Add(Me.ModelloStampa3)
        Me.Frame10.Controls.Add(Me.ComboImmagini2)
        Me.Frame10.Controls.Add(Me.ImmagineIntestazione2)
        Me.Frame10.Controls.Add(Me.TipoStampa2)
        Me.Frame10.Controls.Add(Me.ModelloStampa2)
        Me.Frame10.Controls.Add(Me.LabelMultiLine2)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.Location = New System.Drawing.Point(27, 246)
        Me.Frame10.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(772, 258)
        Me.Frame10.TabIndex = 323
        Me.Frame10.zCaption = "Stampa documenti correlati "
        Me.Frame10.zColore = System.Drawing.Color.Transparent
        Me.Frame10.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame10.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.zSpessoreBordo = 1
        Me.Frame10.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame10.zTred = False
        '
        'ComboImmagini2
        '
        Me.ComboImmagini2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImmagini2.FormattingEnabled = True
        Me.ComboImmagini2.Location = New System.Drawing.Point(165, 119)
        Me.ComboImmagini2.Name = "ComboImmagini2"
        Me.ComboImmagini2.Size = New System.Drawing.Size(223, 24)
        Me.ComboImmagini2.TabIndex = 325
        '
        'ImmagineIntestazione2
        '
        Me.ImmagineIntestazione2.BackColor = System.Drawing.Color.Transparent
        Me.ImmagineIntestazione2.Location = New System.Drawing.Point(16, 117)
        Me.ImmagineIntestazione2.Name = "ImmagineIntestazione2"
        Me.ImmagineIntestazione2.Size = New System.Drawing.Size(189, 26)
        Me.ImmagineIntestazione2.TabIndex = 324
        Me.ImmagineIntestazione2.Value = ""
        Me.ImmagineIntestazione2.zAllineaDx = False
        Me.ImmagineIntestazione2.zCaption = "ImmagineIntestazione2"
        Me.ImmagineIntestazione2.zColoreBlu = False
        Me.ImmagineIntestazione2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ImmagineIntestazione2.zLunLabel = 150
        Me.ImmagineIntestazione2.zMaiuscolo = False
        Me.ImmagineIntestazione2.zMaxDecimali = -1
        Me.ImmagineIntestazione2.zMaxLength = 32767
        Me.ImmagineIntestazione2.zMultiLine = False
        Me.ImmagineIntestazione2.zNomeCampoField = Nothing
        Me.ImmagineIntestazione2.zNumDecimali = 2
        Me.ImmagineIntestazione2.zPriorita = 0
        Me.ImmagineIntestazione2.zRsData = "TaInte"
        Me.ImmagineIntestazione2.zTipo = GetType(String)
        Me.ImmagineIntestazione2.zToolTipDescrizione = Nothing
        '
        'TipoStampa2
        '
        Me.TipoStampa2.BackColor = System.Drawing.Color.Transparent
        Me.TipoStampa2.Location = New System.Drawing.Point(14, 63)
        Me.TipoStampa2.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoStampa2.Name = "TipoStampa2"
        Me.TipoStampa2.Size = New System.Drawing.Size(611, 23)
        Me.TipoStampa2.TabIndex = 323
        Me.TipoStampa2.Value = ""
        Me.TipoStampa2.zAllineaDx = False
        Me.TipoStampa2.zCaption = "TipoStampa2"
        Me.TipoStampa2.zColoreBlu = False
        Me.TipoStampa2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoStampa2.zEsceAncheSeNonEsiste = False
        Me.TipoStampa2.zEventoBinocolo = False
        Me.TipoStampa2.zINIfile = ""
        Me.TipoStampa2.zLunCod = 150
        Me.TipoStampa2.zLunLabel = 150
        Me.TipoStampa2.zMaiuscolo = True
        Me.TipoStampa2.zMaxLength = 32767
        Me.TipoStampa2.zNomeCampoDescr = "Tipo"
        Me.TipoStampa2.zNomeCampoDescr1 = ""
        Me.TipoStampa2.zNomeCampoField = ""
        Me.TipoStampa2.zNomeCampoIngresso = "Tipo"
        Me.TipoStampa2.zObbligatorio = False
        Me.TipoStampa2.zOrderBy = "Tipo"
        Me.TipoStampa2.zOrdineDescrescente = False
        Me.TipoStampa2.zPriorita = 1
        Me.TipoStampa2.zRecordSource = "select * from Mpu.Dbo.zTipiPerDocumenti"
        Me.TipoStampa2.zRsData = "TaInte"
        Me.TipoStampa2.zSt = Nothing
        Me.TipoStampa2.zTipo = GetType(String)
        Me.TipoStampa2.zTitolo = "Ricerca tipo stampa"
        Me.TipoStampa2.zToolTipDescrizione = Nothing
        Me.TipoStampa2.zTrePt = False
        '
        'ModelloStampa2
        '
        Me.ModelloStampa2.BackColor = System.Drawing.Color.Transparent
        Me.ModelloStampa2.Location = New System.Drawing.Point(14, 89)
        Me.ModelloStampa2.Margin = New System.Windows.Forms.Padding(4)
        Me.ModelloStampa2.Name = "ModelloStampa2"
        Me.ModelloStampa2.Size = New System.Drawing.Size(612, 23)
        Me.ModelloStampa2.TabIndex = 322
        Me.ModelloStampa2.Value = ""
        Me.ModelloStampa2.zAllineaDx = False
        Me.ModelloStampa2.zCaption = "ModelloStampa2"
        Me.ModelloStampa2.zColoreBlu = False
        Me.ModelloStampa2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ModelloStampa2.zEsceAncheSeNonEsiste = False
        Me.ModelloStampa2.zEventoBinocolo = False
        Me.ModelloStampa2.zINIfile = ""
        Me.ModelloStampa2.zLunCod = 150
        Me.ModelloStampa2.zLunLabel = 150
        Me.ModelloStampa2.zMaiuscolo = True
        Me.ModelloStampa2.zMaxLength = 32767
        Me.ModelloStampa2.zNomeCampoDescr = "Modello"
        Me.ModelloStampa2.zNomeCampoDescr1 = ""
        Me.ModelloStampa2.zNomeCampoField = ""
        Me.ModelloStampa2.zNomeCampoIngresso = "Modello"
        Me.ModelloStampa2.zObbligatorio = False
        Me.ModelloStampa2.zOrderBy = "Modello"
        Me.ModelloStampa2.zOrdineDescrescente = False
        Me.ModelloStampa2.zPriorita = 1
        Me.ModelloStampa2.zRecordSource = "Select Tipo,Modello,ID,UtFunzPers from Mpu.Dbo.Report"
        Me.ModelloStampa2.zRsData = "TaInte"
        Me.ModelloStampa2.zSt = Nothing
        Me.ModelloStampa2.zTipo = GetType(String)
        Me.ModelloStampa2.zTitolo = "Ricerca modello stampa"
        Me.ModelloStampa2.zToolTipDescrizione = Nothing
        Me.ModelloStampa2.zTrePt = False
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(10, 16)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(548, 34)
        Me.LabelMultiLine2.TabIndex = 321
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelMultiLine2.zText = "A richiesta è possibile fornire modelli personalizzati che possono essere stampati" & _
    " insieme ai documenti, come ad esempio un packing list da allegare al documento " & _
    "di trasporto." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.LabelMultiLine1)
        Me.Frame2.Controls.Add(Me.PermessiUtentiSpecifici)
        Me.Frame2.Controls.Add(Me.Ut5)
        Me.Frame2.Controls.Add(Me.Ut4)
        Me.Frame2.Controls.Add(Me.Ut3)
        Me.Frame2.Controls.Add(Me.Ut2)
        Me.Frame2.Controls.Add(Me.Ut1)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(27, 63)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(772, 97)
        Me.Frame2.TabIndex = 322
        Me.Frame2.zCaption = "Utenti abilitati"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(10, 14)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(755, 40)
        Me.LabelMultiLine1.TabIndex = 321
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PermessiUtentiSpecifici
        '
        Me.PermessiUtentiSpecifici.BackColor = System.Drawing.Color.Transparent
        Me.PermessiUtentiSpecifici.Location = New System.Drawing.Point(14, 61)
        Me.PermessiUtentiSpecifici.Name = "PermessiUtentiSpecifici"
        Me.PermessiUtentiSpecifici.Size = New System.Drawing.Size(178, 23)
        Me.PermessiUtentiSpecifici.TabIndex = 329
        Me.PermessiUtentiSpecifici.Value = ""
        Me.PermessiUtentiSpecifici.zAllineaDx = False
        Me.PermessiUtentiSpecifici.zCaption = "Permessi ad utenti specifici"
        Me.PermessiUtentiSpecifici.zColoreBlu = False
        Me.PermessiUtentiSpecifici.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.PermessiUtentiSpecifici.zLunLabel = 100
        Me.PermessiUtentiSpecifici.zMaiuscolo = False
        Me.PermessiUtentiSpecifici.zMaxDecimali = -1
        Me.PermessiUtentiSpecifici.zMaxLength = 32767
        Me.PermessiUtentiSpecifici.zMultiLine = False
        Me.PermessiUtentiSpecifici.zNomeCampoField = Nothing
        Me.PermessiUtentiSpecifici.zNumDecimali = 2
        Me.PermessiUtentiSpecifici.zPriorita = 0
        Me.PermessiUtentiSpecifici.zRsData = "TaInte"
        Me.PermessiUtentiSpecifici.zTipo = GetType(Boolean)
        Me.PermessiUtentiSpecifici.zToolTipDescrizione = Nothing
        '
        'Ut5
        '
        Me.Ut5.BackColor = System.Drawing.Color.Transparent
        Me.Ut5.Location = New System.Drawing.Point(654, 63)
        Me.Ut5.Name = "Ut5"
        Me.Ut5.Size = New System.Drawing.Size(85, 23)
        Me.Ut5.TabIndex = 327
        Me.Ut5.Value = ""
        Me.Ut5.zAllineaDx = False
        Me.Ut5.zCaption = "Ut5"
        Me.Ut5.zColoreBlu = False
        Me.Ut5.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Ut5.zLunLabel = 0
        Me.Ut5.zMaiuscolo = False
        Me.Ut5.zMaxDecimali = -1
        Me.Ut5.zMaxLength = 32767
        Me.Ut5.zMultiLine = False
        Me.Ut5.zNomeCampoField = Nothing
        Me.Ut5.zNumDecimali = 2
        Me.Ut5.zPriorita = 0
        Me.Ut5.zRsData = "TaInte"
        Me.Ut5.zTipo = GetType(String)
        Me.Ut5.zToolTipDescrizione = Nothing
        '
        'Ut4
        '
        Me.Ut4.BackColor = System.Drawing.Color.Transparent
        Me.Ut4.Location = New System.Drawing.Point(563, 63)
        Me.Ut4.Name = "Ut4"
        Me.Ut4.Size = New System.Drawing.Size(85, 23)
        Me.Ut4.TabIndex = 326
        Me.Ut4.Value = ""
        Me.Ut4.zAllineaDx = False
        Me.Ut4.zCaption = "Ut4"
        Me.Ut4.zColoreBlu = False
        Me.Ut4.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Ut4.zLunLabel = 0
        Me.Ut4.zMaiuscolo = False
        Me.Ut4.zMaxDecimali = -1
        Me.Ut4.zMaxLength = 32767
        Me.Ut4.zMultiLine = False
        Me.Ut4.zNomeCampoField = Nothing
        Me.Ut4.zNumDecimali = 2
        Me.Ut4.zPriorita = 0
        Me.Ut4.zRsData = "TaInte"
        Me.Ut4.zTipo = GetType(String)
        Me.Ut4.zToolTipDescrizione = Nothing
        '
        'Ut3
        '
        Me.Ut3.BackColor = System.Drawing.Color.Transparent
        Me.Ut3.Location = New System.Drawing.Point(473, 63)
        Me.Ut3.Name = "Ut3"
        Me.Ut3.Size = New System.Drawing.Size(85, 23)
        Me.Ut3.TabIndex = 325
        Me.Ut3.Value = ""
        Me.Ut3.zAllineaDx = False
        Me.Ut3.zCaption = "Ut3"
        Me.Ut3.zColoreBlu = False
        Me.Ut3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Ut3.zLunLabel = 0
        Me.Ut3.zMaiuscolo = False
        Me.Ut3.zMaxDecimali = -1
        Me.Ut3.zMaxLength = 32767
        Me.Ut3.zMultiLine = False
        Me.Ut3.zNomeCampoField = Nothing
        Me.Ut3.zNumDecimali = 2
        Me.Ut3.zPriorita = 0
        Me.Ut3.zRsData = "TaInte"
        Me.Ut3.zTipo = GetType(String)
        Me.Ut3.zToolTipDescrizione = Nothing
        '
        'Ut2
        '
        Me.Ut2.BackColor = System.Drawing.Color.Transparent
        Me.Ut2.Location = New System.Drawing.Point(382, 63)
        Me.Ut2.Name = "Ut2"
        Me.Ut2.Size = New System.Drawing.Size(85, 23)
        Me.Ut2.TabIndex = 324
        Me.Ut2.Value = ""
        Me.Ut2.zAllineaDx = False
        Me.Ut2.zCaption = "Ut2"
        Me.Ut2.zColoreBlu = False
        Me.Ut2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Ut2.zLunLabel = 0
        Me.Ut2.zMaiuscolo = False
        Me.Ut2.zMaxDecimali = -1
        Me.Ut2.zMaxLength = 32767
        Me.Ut2.zMultiLine = False
        Me.Ut2.zNomeCampoField = Nothing
        Me.Ut2.zNumDecimali = 2
        Me.Ut2.zPriorita = 0
        Me.Ut2.zRsData = "TaInte"
        Me.Ut2.zTipo = GetType(String)
        Me.Ut2.zToolTipDescrizione = Nothing
        '
        'Ut1
        '
        Me.Ut1.BackColor = System.Drawing.Color.Transparent
        Me.Ut1.Location = New System.Drawing.Point(291, 63)
        Me.Ut1.Name = "Ut1"
        Me.Ut1.Size = New System.Drawing.Size(85, 23)
        Me.Ut1.TabIndex = 322
        Me.Ut1.Value = ""
        Me.Ut1.zAllineaDx = False
        Me.Ut1.zCaption = "Ut1"
        Me.Ut1.zColoreBlu = False
        Me.Ut1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Ut1.zLunLabel = 0
        Me.Ut1.zMaiuscolo = False
        Me.Ut1.zMaxDecimali = -1
        Me.Ut1.zMaxLength = 32767
        Me.Ut1.zMultiLine = False
        Me.Ut1.zNomeCampoField = Nothing
        Me.Ut1.zNumDecimali = 2
        Me.Ut1.zPriorita = 0
        Me.Ut1.zRsData = "TaInte"
        Me.Ut1.zTipo = GetType(String)
        Me.Ut1.zToolTipDescrizione = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(207, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 21)
        Me.Label10.TabIndex = 323
        Me.Label10.Text = "utenti abilitati"
        '
        'McTabPage1
        '
        Me.McTabPage1.Controls.Add(Me.Frame5)
        Me.McTabPage1.Controls.Add(Me.Frame7)
        Me.McTabPage1.Controls.Add(Me.Frame8)
        Me.McTabPage1.Controls.Add(Me.McHelp3)
        Me.McTabPage1.Location = New System.Drawing.Point(2, 2)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(837, 607)
        Me.McTabPage1.TabIndex = 1
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "altre impostazioni 1"
        Me.McTabPage1.zVisible = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.ScrittaDestinazione)
        Me.Frame5.Controls.Add(Me.ScrittaScadenzePagamento)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(48, 320)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(772, 46)
        Me.Frame5.TabIndex = 323
        Me.Frame5.zCaption = ""
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'ScrittaDestinazione
        '
        Me.ScrittaDestinazione.BackColor = System.Drawing.Color.Transparent
        Me.ScrittaDestinazione.Location = New System.Drawing.Point(382, 14)
        Me.ScrittaDestinazione.Name = "ScrittaDestinazione"
        Me.ScrittaDestinazione.Size = New System.Drawing.Size(320, 20)
        Me.ScrittaDestinazione.TabIndex = 322
        Me.ScrittaDestinazione.Value = ""
        Me.ScrittaDestinazione.zAllineaDx = False
        Me.ScrittaDestinazione.zCaption = "Scritta destinazione"
        Me.ScrittaDestinazione.zColoreBlu = False
        Me.ScrittaDestinazione.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ScrittaDestinazione.zLunLabel = 100
        Me.ScrittaDestinazione.zMaiuscolo = False
        Me.ScrittaDestinazione.zMaxDecimali = -1
        Me.ScrittaDestinazione.zMaxLength = 32767
        Me.ScrittaDestinazione.zMultiLine = False
        Me.ScrittaDestinazione.zNomeCampoField = Nothing
        Me.ScrittaDestinazione.zNumDecimali = 2
        Me.ScrittaDestinazione.zPriorita = 0
        Me.ScrittaDestinazione.zRsData = "TaInte"
        Me.ScrittaDestinazione.zTipo = GetType(String)
        Me.ScrittaDestinazione.zToolTipDescrizione = Nothing
        '
        'ScrittaScadenzePagamento
        '
        Me.ScrittaScadenzePagamento.BackColor = System.Drawing.Color.Transparent
        Me.ScrittaScadenzePagamento.Location = New System.Drawing.Point(10, 14)
        Me.ScrittaScadenzePagamento.Name = "ScrittaScadenzePagamento"
        Me.ScrittaScadenzePagamento.Size = New System.Drawing.Size(334, 20)
        Me.ScrittaScadenzePagamento.TabIndex = 321
        Me.ScrittaScadenzePagamento.Value = ""
        Me.ScrittaScadenzePagamento.zAllineaDx = False
        Me.ScrittaScadenzePagamento.zCaption = "Scritta scadenze pagamento"
        Me.ScrittaScadenzePagamento.zColoreBlu = False
        Me.ScrittaScadenzePagamento.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ScrittaScadenzePagamento.zLunLabel = 140
        Me.ScrittaScadenzePagamento.zMaiuscolo = False
        Me.ScrittaScadenzePagamento.zMaxDecimali = -1
        Me.ScrittaScadenzePagamento.zMaxLength = 32767
        Me.ScrittaScadenzePagamento.zMultiLine = False
        Me.ScrittaScadenzePagamento.zNomeCampoField = Nothing
        Me.ScrittaScadenzePagamento.zNumDecimali = 2
        Me.ScrittaScadenzePagamento.zPriorita = 0
        Me.ScrittaScadenzePagamento.zRsData = "TaInte"
        Me.ScrittaScadenzePagamento.zTipo = GetType(String)
        Me.ScrittaScadenzePagamento.zToolTipDescrizione = Nothing
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.BinocChiaveRic)
        Me.Frame7.Controls.Add(Me.NoDatiPaSuRifCli)
        Me.Frame7.Controls.Add(Me.PesoAutoSuQuantitaUmx)
        Me.Frame7.Controls.Add(Me.TotPesoAuto)
        Me.Frame7.Controls.Add(Me.TotColliAuto)
        Me.Frame7.Controls.Add(Me.Varie1SuXml)
        Me.Frame7.Controls.Add(Me.Varie2SuXml)
        Me.Frame7.Controls.Add(Me.Varie3SuXml)
        Me.Frame7.Controls.Add(Me.Varie4SuXml)
        Me.Frame7.Controls.Add(Me.Label12)
        Me.Frame7.Controls.Add(Me.NonInseriscoEstremiDuplicazInVarie5)
        Me.Frame7.Controls.Add(Me.Varie5suXml)
        Me.Frame7.Controls.Add(Me.Label5)
        Me.Frame7.Controls.Add(Me.Varie4)
        Me.Frame7.Controls.Add(Me.Varie3)
        Me.Frame7.Controls.Add(Me.Porto)
        Me.Frame7.Controls.Add(Me.Label6)
        Me.Frame7.Controls.Add(Me.CauTrasp)
        Me.Frame7.Controls.Add(Me.Aspetto)
        Me.Frame7.Controls.Add(Me.Vettore)
        Me.Frame7.Controls.Add(Me.Trasporto)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(48, 36)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(772, 276)
        Me.Frame7.TabIndex = 319
        Me.Frame7.zCaption = "dati che vengono proposti in fase di emissione documenti"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 1
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'BinocChiaveRic
        '
        Me.BinocChiaveRic.BackColor = System.Drawing.Color.Transparent
        Me.BinocChiaveRic.Location = New System.Drawing.Point(487, 245)
        Me.BinocChiaveRic.Name = "BinocChiaveRic"
        Me.BinocChiaveRic.Size = New System.Drawing.Size(105, 20)
        Me.BinocChiaveRic.TabIndex = 338
        Me.BinocChiaveRic.Value = ""
        Me.BinocChiaveRic.zAllineaDx = False
        Me.BinocChiaveRic.zCaption = "BinocChiaveRic"
        Me.BinocChiaveRic.zColoreBlu = False
        Me.BinocChiaveRic.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.BinocChiaveRic.zLunLabel = 100
        Me.BinocChiaveRic.zMaiuscolo = False
        Me.BinocChiaveRic.zMaxDecimali = -1
        Me.BinocChiaveRic.zMaxLength = 32767
        Me.BinocChiaveRic.zMultiLine = False
        Me.BinocChiaveRic.zNomeCampoField = Nothing
        Me.BinocChiaveRic.zNumDecimali = 2
        Me.BinocChiaveRic.zPriorita = 0
        Me.BinocChiaveRic.zRsData = "TaInte"
        Me.BinocChiaveRic.zTipo = GetType(Boolean)
        Me.BinocChiaveRic.zToolTipDescrizione = Nothing
        '
        'NoDatiPaSuRifCli
        '
        Me.NoDatiPaSuRifCli.BackColor = System.Drawing.Color.Transparent
        Me.NoDatiPaSuRifCli.Location = New System.Drawing.Point(360, 240)
        Me.NoDatiPaSuRifCli.Name = "NoDatiPaSuRifCli"
        Me.NoDatiPaSuRifCli.Size = New System.Drawing.Size(121, 31)
        Me.NoDatiPaSuRifCli.TabIndex = 337
        Me.NoDatiPaSuRifCli.Value = ""
        Me.NoDatiPaSuRifCli.zAllineaDx = False
        Me.NoDatiPaSuRifCli.zCaption = "NoDatiPaSuRifCli     in stampa documento"
        Me.NoDatiPaSuRifCli.zColoreBlu = False
        Me.NoDatiPaSuRifCli.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NoDatiPaSuRifCli.zLunLabel = 100
        Me.NoDatiPaSuRifCli.zMaiuscolo = False
        Me.NoDatiPaSuRifCli.zMaxDecimali = -1
        Me.NoDatiPaSuRifCli.zMaxLength = 32767
        Me.NoDatiPaSuRifCli.zMultiLine = False
        Me.NoDatiPaSuRifCli.zNomeCampoField = Nothing
        Me.NoDatiPaSuRifCli.zNumDecimali = 2
        Me.NoDatiPaSuRifCli.zPriorita = 0
        Me.NoDatiPaSuRifCli.zRsData = "TaInte"
        Me.NoDatiPaSuRifCli.zTipo = GetType(Boolean)
        Me.NoDatiPaSuRifCli.zToolTipDescrizione = Nothing
        '
        'PesoAutoSuQuantitaUmx
        '
        Me.PesoAutoSuQuantitaUmx.BackColor = System.Drawing.Color.Transparent
        Me.PesoAutoSuQuantitaUmx.Location = New System.Drawing.Point(208, 242)
        Me.PesoAutoSuQuantitaUmx.Name = "PesoAutoSuQuantitaUmx"
        Me.PesoAutoSuQuantitaUmx.Size = New System.Drawing.Size(146, 20)
        Me.PesoAutoSuQuantitaUmx.TabIndex = 336
        Me.PesoAutoSuQuantitaUmx.Value = ""
        Me.PesoAutoSuQuantitaUmx.zAllineaDx = False
        Me.PesoAutoSuQuantitaUmx.zCaption = "PesoAutoSuQuantitaUmx"
        Me.PesoAutoSuQuantitaUmx.zColoreBlu = False
        Me.PesoAutoSuQuantitaUmx.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PesoAutoSuQuantitaUmx.zLunLabel = 100
        Me.PesoAutoSuQuantitaUmx.zMaiuscolo = False
        Me.PesoAutoSuQuantitaUmx.zMaxDecimali = -1
        Me.PesoAutoSuQuantitaUmx.zMaxLength = 32767
        Me.PesoAutoSuQuantitaUmx.zMultiLine = False
        Me.PesoAutoSuQuantitaUmx.zNomeCampoField = Nothing
        Me.PesoAutoSuQuantitaUmx.zNumDecimali = 2
        Me.PesoAutoSuQuantitaUmx.zPriorita = 0
        Me.PesoAutoSuQuantitaUmx.zRsData = "TaInte"
        Me.PesoAutoSuQuantitaUmx.zTipo = GetType(Boolean)
        Me.PesoAutoSuQuantitaUmx.zToolTipDescrizione = Nothing
        '
        'TotPesoAuto
        '
        Me.TotPesoAuto.BackColor = System.Drawing.Color.Transparent
        Me.TotPesoAuto.Location = New System.Drawing.Point(117, 242)
        Me.TotPesoAuto.Name = "TotPesoAuto"
        Me.TotPesoAuto.Size = New System.Drawing.Size(87, 20)
        Me.TotPesoAuto.TabIndex = 335
        Me.TotPesoAuto.Value = ""
        Me.TotPesoAuto.zAllineaDx = False
        Me.TotPesoAuto.zCaption = "TotPesoAuto"
        Me.TotPesoAuto.zColoreBlu = False
        Me.TotPesoAuto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TotPesoAuto.zLunLabel = 100
        Me.TotPesoAuto.zMaiuscolo = False
        Me.TotPesoAuto.zMaxDecimali = -1
        Me.TotPesoAuto.zMaxLength = 32767
        Me.TotPesoAuto.zMultiLine = False
        Me.TotPesoAuto.zNomeCampoField = Nothing
        Me.TotPesoAuto.zNumDecimali = 2
        Me.TotPesoAuto.zPriorita = 0
        Me.TotPesoAuto.zRsData = "TaInte"
        Me.TotPesoAuto.zTipo = GetType(Boolean)
        Me.TotPesoAuto.zToolTipDescrizione = Nothing
        '
        'TotColliAuto
        '
        Me.TotColliAuto.BackColor = System.Drawing.Color.Transparent
        Me.TotColliAuto.Location = New System.Drawing.Point(18, 242)
        Me.TotColliAuto.Name = "TotColliAuto"
        Me.TotColliAuto.Size = New System.Drawing.Size(82, 20)
        Me.TotColliAuto.TabIndex = 334
        Me.TotColliAuto.Value = ""
        Me.TotColliAuto.zAllineaDx = False
        Me.TotColliAuto.zCaption = "TotColliAuto"
        Me.TotColliAuto.zColoreBlu = False
        Me.TotColliAuto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TotColliAuto.zLunLabel = 100
        Me.TotColliAuto.zMaiuscolo = False
        Me.TotColliAuto.zMaxDecimali = -1
        Me.TotColliAuto.zMaxLength = 32767
        Me.TotColliAuto.zMultiLine = False
        Me.TotColliAuto.zNomeCampoField = Nothing
        Me.TotColliAuto.zNumDecimali = 2
        Me.TotColliAuto.zPriorita = 0
        Me.TotColliAuto.zRsData = "TaInte"
        Me.TotColliAuto.zTipo = GetType(Boolean)
        Me.TotColliAuto.zToolTipDescrizione = Nothing
        '
        'Varie1SuXml
        '
        Me.Varie1SuXml.BackColor = System.Drawing.Color.Transparent
        Me.Varie1SuXml.Location = New System.Drawing.Point(281, 216)
        Me.Varie1SuXml.Name = "Varie1SuXml"
        Me.Varie1SuXml.Size = New System.Drawing.Size(55, 20)
        Me.Varie1SuXml.TabIndex = 333
        Me.Varie1SuXml.Value = ""
        Me.Varie1SuXml.zAllineaDx = False
        Me.Varie1SuXml.zCaption = "Varie1"
        Me.Varie1SuXml.zColoreBlu = False
        Me.Varie1SuXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie1SuXml.zLunLabel = 100
        Me.Varie1SuXml.zMaiuscolo = False
        Me.Varie1SuXml.zMaxDecimali = -1
        Me.Varie1SuXml.zMaxLength = 32767
        Me.Varie1SuXml.zMultiLine = False
        Me.Varie1SuXml.zNomeCampoField = Nothing
        Me.Varie1SuXml.zNumDecimali = 2
        Me.Varie1SuXml.zPriorita = 0
        Me.Varie1SuXml.zRsData = "TaInte"
        Me.Varie1SuXml.zTipo = GetType(Boolean)
        Me.Varie1SuXml.zToolTipDescrizione = Nothing
        '
        'Varie2SuXml
        '
        Me.Varie2SuXml.BackColor = System.Drawing.Color.Transparent
        Me.Varie2SuXml.Location = New System.Drawing.Point(338, 216)
        Me.Varie2SuXml.Name = "Varie2SuXml"
        Me.Varie2SuXml.Size = New System.Drawing.Size(50, 20)
        Me.Varie2SuXml.TabIndex = 332
        Me.Varie2SuXml.Value = ""
        Me.Varie2SuXml.zAllineaDx = False
        Me.Varie2SuXml.zCaption = "Varie2"
        Me.Varie2SuXml.zColoreBlu = False
        Me.Varie2SuXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie2SuXml.zLunLabel = 100
        Me.Varie2SuXml.zMaiuscolo = False
        Me.Varie2SuXml.zMaxDecimali = -1
        Me.Varie2SuXml.zMaxLength = 32767
        Me.Varie2SuXml.zMultiLine = False
        Me.Varie2SuXml.zNomeCampoField = Nothing
        Me.Varie2SuXml.zNumDecimali = 2
        Me.Varie2SuXml.zPriorita = 0
        Me.Varie2SuXml.zRsData = "TaInte"
        Me.Varie2SuXml.zTipo = GetType(Boolean)
        Me.Varie2SuXml.zToolTipDescrizione = Nothing
        '
        'Varie3SuXml
        '
        Me.Varie3SuXml.BackColor = System.Drawing.Color.Transparent
        Me.Varie3SuXml.Location = New System.Drawing.Point(394, 216)
        Me.Varie3SuXml.Name = "Varie3SuXml"
        Me.Varie3SuXml.Size = New System.Drawing.Size(51, 20)
        Me.Varie3SuXml.TabIndex = 331
        Me.Varie3SuXml.Value = ""
        Me.Varie3SuXml.zAllineaDx = False
        Me.Varie3SuXml.zCaption = "Varie3"
        Me.Varie3SuXml.zColoreBlu = False
        Me.Varie3SuXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie3SuXml.zLunLabel = 100
        Me.Varie3SuXml.zMaiuscolo = False
        Me.Varie3SuXml.zMaxDecimali = -1
        Me.Varie3SuXml.zMaxLength = 32767
        Me.Varie3SuXml.zMultiLine = False
        Me.Varie3SuXml.zNomeCampoField = Nothing
        Me.Varie3SuXml.zNumDecimali = 2
        Me.Varie3SuXml.zPriorita = 0
        Me.Varie3SuXml.zRsData = "TaInte"
        Me.Varie3SuXml.zTipo = GetType(Boolean)
        Me.Varie3SuXml.zToolTipDescrizione = Nothing
        '
        'Varie4SuXml
        '
        Me.Varie4SuXml.BackColor = System.Drawing.Color.Transparent
        Me.Varie4SuXml.Location = New System.Drawing.Point(447, 216)
        Me.Varie4SuXml.Name = "Varie4SuXml"
        Me.Varie4SuXml.Size = New System.Drawing.Size(54, 20)
        Me.Varie4SuXml.TabIndex = 330
        Me.Varie4SuXml.Value = ""
        Me.Varie4SuXml.zAllineaDx = False
        Me.Varie4SuXml.zCaption = "Varie4"
        Me.Varie4SuXml.zColoreBlu = False
        Me.Varie4SuXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie4SuXml.zLunLabel = 100
        Me.Varie4SuXml.zMaiuscolo = False
        Me.Varie4SuXml.zMaxDecimali = -1
        Me.Varie4SuXml.zMaxLength = 32767
        Me.Varie4SuXml.zMultiLine = False
        Me.Varie4SuXml.zNomeCampoField = Nothing
        Me.Varie4SuXml.zNumDecimali = 2
        Me.Varie4SuXml.zPriorita = 0
        Me.Varie4SuXml.zRsData = "TaInte"
        Me.Varie4SuXml.zTipo = GetType(Boolean)
        Me.Varie4SuXml.zToolTipDescrizione = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(267, 16)
        Me.Label12.TabIndex = 329
        Me.Label12.Text = "Inserisco scritte varie su fatture elettroniche :"
        '
        'NonInseriscoEstremiDuplicazInVarie5
        '
        Me.NonInseriscoEstremiDuplicazInVarie5.BackColor = System.Drawing.Color.Transparent
        Me.NonInseriscoEstremiDuplicazInVarie5.Location = New System.Drawing.Point(106, 185)
        Me.NonInseriscoEstremiDuplicazInVarie5.Name = "NonInseriscoEstremiDuplicazInVarie5"
        Me.NonInseriscoEstremiDuplicazInVarie5.Size = New System.Drawing.Size(224, 20)
        Me.NonInseriscoEstremiDuplicazInVarie5.TabIndex = 328
        Me.NonInseriscoEstremiDuplicazInVarie5.Value = ""
        Me.NonInseriscoEstremiDuplicazInVarie5.zAllineaDx = False
        Me.NonInseriscoEstremiDuplicazInVarie5.zCaption = "NonInseriscoEstremiDuplicazInVarie5"
        Me.NonInseriscoEstremiDuplicazInVarie5.zColoreBlu = False
        Me.NonInseriscoEstremiDuplicazInVarie5.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NonInseriscoEstremiDuplicazInVarie5.zLunLabel = 100
        Me.NonInseriscoEstremiDuplicazInVarie5.zMaiuscolo = False
        Me.NonInseriscoEstremiDuplicazInVarie5.zMaxDecimali = -1
        Me.NonInseriscoEstremiDuplicazInVarie5.zMaxLength = 32767
        Me.NonInseriscoEstremiDuplicazInVarie5.zMultiLine = False
        Me.NonInseriscoEstremiDuplicazInVarie5.zNomeCampoField = Nothing
        Me.NonInseriscoEstremiDuplicazInVarie5.zNumDecimali = 2
        Me.NonInseriscoEstremiDuplicazInVarie5.zPriorita = 0
        Me.NonInseriscoEstremiDuplicazInVarie5.zRsData = "TaInte"
        Me.NonInseriscoEstremiDuplicazInVarie5.zTipo = GetType(Boolean)
        Me.NonInseriscoEstremiDuplicazInVarie5.zToolTipDescrizione = Nothing
        '
        'Varie5suXml
        '
        Me.Varie5suXml.BackColor = System.Drawing.Color.Transparent
        Me.Varie5suXml.Location = New System.Drawing.Point(503, 216)
        Me.Varie5suXml.Name = "Varie5suXml"
        Me.Varie5suXml.Size = New System.Drawing.Size(50, 20)
        Me.Varie5suXml.TabIndex = 327
        Me.Varie5suXml.Value = ""
        Me.Varie5suXml.zAllineaDx = False
        Me.Varie5suXml.zCaption = "Varie5"
        Me.Varie5suXml.zColoreBlu = False
        Me.Varie5suXml.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie5suXml.zLunLabel = 100
        Me.Varie5suXml.zMaiuscolo = False
        Me.Varie5suXml.zMaxDecimali = -1
        Me.Varie5suXml.zMaxLength = 32767
        Me.Varie5suXml.zMultiLine = False
        Me.Varie5suXml.zNomeCampoField = Nothing
        Me.Varie5suXml.zNumDecimali = 2
        Me.Varie5suXml.zPriorita = 0
        Me.Varie5suXml.zRsData = "TaInte"
        Me.Varie5suXml.zTipo = GetType(Boolean)
        Me.Varie5suXml.zToolTipDescrizione = Nothing
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 73)
        Me.Label5.TabIndex = 322
        Me.Label5.Text = "scritte libere per tutti i tipi"
        '
        'Varie4
        '
        Me.Varie4.BackColor = System.Drawing.Color.Transparent
        Me.Varie4.Location = New System.Drawing.Point(445, 132)
        Me.Varie4.Name = "Varie4"
        Me.Varie4.Size = New System.Drawing.Size(311, 45)
        Me.Varie4.TabIndex = 318
        Me.Varie4.Value = ""
        Me.Varie4.zAllineaDx = False
        Me.Varie4.zCaption = "Varie4"
        Me.Varie4.zColoreBlu = False
        Me.Varie4.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie4.zLunLabel = 60
        Me.Varie4.zMaiuscolo = False
        Me.Varie4.zMaxDecimali = -1
        Me.Varie4.zMaxLength = 32767
        Me.Varie4.zMultiLine = True
        Me.Varie4.zNomeCampoField = Nothing
        Me.Varie4.zNumDecimali = 2
        Me.Varie4.zPriorita = 0
        Me.Varie4.zRsData = "TaInte"
        Me.Varie4.zTipo = GetType(String)
        Me.Varie4.zToolTipDescrizione = Nothing
        '
        'Varie3
        '
        Me.Varie3.BackColor = System.Drawing.Color.Transparent
        Me.Varie3.Location = New System.Drawing.Point(106, 132)
        Me.Varie3.Name = "Varie3"
        Me.Varie3.Size = New System.Drawing.Size(311, 45)
        Me.Varie3.TabIndex = 317
        Me.Varie3.Value = ""
        Me.Varie3.zAllineaDx = False
        Me.Varie3.zCaption = "Varie3"
        Me.Varie3.zColoreBlu = False
        Me.Varie3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Varie3.zLunLabel = 60
        Me.Varie3.zMaiuscolo = False
        Me.Varie3.zMaxDecimali = -1
        Me.Varie3.zMaxLength = 32767
        Me.Varie3.zMultiLine = True
        Me.Varie3.zNomeCampoField = Nothing
        Me.Varie3.zNumDecimali = 2
        Me.Varie3.zPriorita = 0
        Me.Varie3.zRsData = "TaInte"
        Me.Varie3.zTipo = GetType(String)
        Me.Varie3.zToolTipDescrizione = Nothing
        '
        'Porto
        '
        Me.Porto.BackColor = System.Drawing.Color.Transparent
        Me.Porto.Location = New System.Drawing.Point(106, 61)
        Me.Porto.Name = "Porto"
        Me.Porto.Size = New System.Drawing.Size(440, 20)
        Me.Porto.TabIndex = 101
        Me.Porto.Value = ""
        Me.Porto.zAllineaDx = False
        Me.Porto.zCaption = "Porto"
        Me.Porto.zColoreBlu = False
        Me.Porto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Porto.zEsceAncheSeNonEsiste = False
        Me.Porto.zEventoBinocolo = False
        Me.Porto.zINIfile = ""
        Me.Porto.zLunCod = 50
        Me.Porto.zLunLabel = 90
        Me.Porto.zMaiuscolo = True
        Me.Porto.zMaxLength = 32767
        Me.Porto.zNomeCampoDescr = "Descrizione"
        Me.Porto.zNomeCampoDescr1 = ""
        Me.Porto.zNomeCampoField = ""
        Me.Porto.zNomeCampoIngresso = "Cod"
        Me.Porto.zObbligatorio = False
        Me.Porto.zOrderBy = "cod"
        Me.Porto.zOrdineDescrescente = False
        Me.Porto.zPriorita = 0
        Me.Porto.zRecordSource = "Select * from zwporto"
        Me.Porto.zRsData = "TaInte"
        Me.Porto.zSt = Nothing
        Me.Porto.zTipo = GetType(String)
        Me.Porto.zTitolo = "rrogazione porto franco/assegnato"
        Me.Porto.zToolTipDescrizione = Nothing
        Me.Porto.zTrePt = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 323
        Me.Label6.Text = "tipi DDT e FA"
        '
        'CauTrasp
        '
        Me.CauTrasp.BackColor = System.Drawing.Color.Transparent
        Me.CauTrasp.Location = New System.Drawing.Point(106, 19)
        Me.CauTrasp.Name = "CauTrasp"
        Me.CauTrasp.Size = New System.Drawing.Size(440, 20)
        Me.CauTrasp.TabIndex = 99
        Me.CauTrasp.Value = ""
        Me.CauTrasp.zAllineaDx = False
        Me.CauTrasp.zCaption = "Causale trasporto"
        Me.CauTrasp.zColoreBlu = False
        Me.CauTrasp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CauTrasp.zEsceAncheSeNonEsiste = False
        Me.CauTrasp.zEventoBinocolo = False
        Me.CauTrasp.zINIfile = ""
        Me.CauTrasp.zLunCod = 50
        Me.CauTrasp.zLunLabel = 90
        Me.CauTrasp.zMaiuscolo = True
        Me.CauTrasp.zMaxLength = 32767
        Me.CauTrasp.zNomeCampoDescr = "Descrizione"
        Me.CauTrasp.zNomeCampoDescr1 = ""
        Me.CauTrasp.zNomeCampoField = ""
        Me.CauTrasp.zNomeCampoIngresso = "Cod"
        Me.CauTrasp.zObbligatorio = False
        Me.CauTrasp.zOrderBy = "cod"
        Me.CauTrasp.zOrdineDescrescente = False
        Me.CauTrasp.zPriorita = 0
        Me.CauTrasp.zRecordSource = "Select * from zwcautrasp"
        Me.CauTrasp.zRsData = "TaInte"
        Me.CauTrasp.zSt = Nothing
        Me.CauTrasp.zTipo = GetType(String)
        Me.CauTrasp.zTitolo = "rrogazione causali trasporto"
        Me.CauTrasp.zToolTipDescrizione = Nothing
        Me.CauTrasp.zTrePt = True
        '
        'Aspetto
        '
        Me.Aspetto.BackColor = System.Drawing.Color.Transparent
        Me.Aspetto.Location = New System.Drawing.Point(106, 104)
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Size = New System.Drawing.Size(440, 23)
        Me.Aspetto.TabIndex = 103
        Me.Aspetto.Value = ""
        Me.Aspetto.zAllineaDx = False
        Me.Aspetto.zCaption = "Aspetto beni"
        Me.Aspetto.zColoreBlu = False
        Me.Aspetto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Aspetto.zEsceAncheSeNonEsiste = False
        Me.Aspetto.zEventoBinocolo = False
        Me.Aspetto.zINIfile = ""
        Me.Aspetto.zLunCod = 50
        Me.Aspetto.zLunLabel = 90
        Me.Aspetto.zMaiuscolo = True
        Me.Aspetto.zMaxLength = 32767
        Me.Aspetto.zNomeCampoDescr = "Descrizione"
        Me.Aspetto.zNomeCampoDescr1 = ""
        Me.Aspetto.zNomeCampoField = ""
        Me.Aspetto.zNomeCampoIngresso = "Cod"
        Me.Aspetto.zObbligatorio = False
        Me.Aspetto.zOrderBy = "cod"
        Me.Aspetto.zOrdineDescrescente = False
        Me.Aspetto.zPriorita = 0
        Me.Aspetto.zRecordSource = "Select * from zwaspetto"
        Me.Aspetto.zRsData = "TaInte"
        Me.Aspetto.zSt = Nothing
        Me.Aspetto.zTipo = GetType(String)
        Me.Aspetto.zTitolo = "rrogazione  aspetto esteriore dei beni"
        Me.Aspetto.zToolTipDescrizione = Nothing
        Me.Aspetto.zTrePt = True
        '
        'Vettore
        '
        Me.Vettore.BackColor = System.Drawing.Color.Transparent
        Me.Vettore.Location = New System.Drawing.Point(106, 83)
        Me.Vettore.Name = "Vettore"
        Me.Vettore.Size = New System.Drawing.Size(440, 20)
        Me.Vettore.TabIndex = 102
        Me.Vettore.Value = ""
        Me.Vettore.zAllineaDx = False
        Me.Vettore.zCaption = "Vettore"
        Me.Vettore.zColoreBlu = False
        Me.Vettore.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Vettore.zEsceAncheSeNonEsiste = False
        Me.Vettore.zEventoBinocolo = False
        Me.Vettore.zINIfile = ""
        Me.Vettore.zLunCod = 50
        Me.Vettore.zLunLabel = 90
        Me.Vettore.zMaiuscolo = True
        Me.Vettore.zMaxLength = 32767
        Me.Vettore.zNomeCampoDescr = "Descrizione"
        Me.Vettore.zNomeCampoDescr1 = ""
        Me.Vettore.zNomeCampoField = ""
        Me.Vettore.zNomeCampoIngresso = "Cod"
        Me.Vettore.zObbligatorio = False
        Me.Vettore.zOrderBy = "cod"
        Me.Vettore.zOrdineDescrescente = False
        Me.Vettore.zPriorita = 0
        Me.Vettore.zRecordSource = "Select * from zwvettori"
        Me.Vettore.zRsData = "TaInte"
        Me.Vettore.zSt = Nothing
        Me.Vettore.zTipo = GetType(String)
        Me.Vettore.zTitolo = "rrogazione vettori"
        Me.Vettore.zToolTipDescrizione = Nothing
        Me.Vettore.zTrePt = True
        '
        'Trasporto
        '
        Me.Trasporto.BackColor = System.Drawing.Color.Transparent
        Me.Trasporto.Location = New System.Drawing.Point(106, 40)
        Me.Trasporto.Name = "Trasporto"
        Me.Trasporto.Size = New System.Drawing.Size(440, 20)
        Me.Trasporto.TabIndex = 100
        Me.Trasporto.Value = ""
        Me.Trasporto.zAllineaDx = False
        Me.Trasporto.zCaption = "Trasp. a mezzo"
        Me.Trasporto.zColoreBlu = False
        Me.Trasporto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Trasporto.zEsceAncheSeNonEsiste = False
        Me.Trasporto.zEventoBinocolo = False
        Me.Trasporto.zINIfile = ""
        Me.Trasporto.zLunCod = 50
        Me.Trasporto.zLunLabel = 90
        Me.Trasporto.zMaiuscolo = True
        Me.Trasporto.zMaxLength = 32767
        Me.Trasporto.zNomeCampoDescr = "Descrizione"
        Me.Trasporto.zNomeCampoDescr1 = ""
        Me.Trasporto.zNomeCampoField = ""
        Me.Trasporto.zNomeCampoIngresso = "Cod"
        Me.Trasporto.zObbligatorio = False
        Me.Trasporto.zOrderBy = "cod"
        Me.Trasporto.zOrdineDescrescente = False
        Me.Trasporto.zPriorita = 0
        Me.Trasporto.zRecordSource = "Select * from zwtrasporto"
        Me.Trasporto.zRsData = "TaInte"
        Me.Trasporto.zSt = Nothing
        Me.Trasporto.zTipo = GetType(String)
        Me.Trasporto.zTitolo = "rrogazione trasporto a mezzo mtt/dest/vett"
        Me.Trasporto.zToolTipDescrizione = Nothing
        Me.Trasporto.zTrePt = False
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.LabelIstruzRiga)
        Me.Frame8.Controls.Add(Me.EmailOggetto)
        Me.Frame8.Controls.Add(Me.EmailMessaggio)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.Location = New System.Drawing.Point(48, 374)
        Me.Frame8.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(772, 102)
        Me.Frame8.TabIndex = 321
        Me.Frame8.zCaption = "invio documenti tramite email"
        Me.Frame8.zColore = System.Drawing.Color.Transparent
        Me.Frame8.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame8.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.zSpessoreBordo = 1
        Me.Frame8.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame8.zTred = False
        '
        'LabelIstruzRiga
        '
        Me.LabelIstruzRiga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelIstruzRiga.Location = New System.Drawing.Point(462, 44)
        Me.LabelIstruzRiga.Name = "LabelIstruzRiga"
        Me.LabelIstruzRiga.Size = New System.Drawing.Size(303, 32)
        Me.LabelIstruzRiga.TabIndex = 321
        Me.LabelIstruzRiga.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelIstruzRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelIstruzRiga.zText = "Nelle caselle oggetto e messaggio utilizzare il simbolo $1 che, nella email, verr" & _
    "à sostituito con gli estremi fattura. "
        Me.LabelIstruzRiga.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'EmailOggetto
        '
        Me.EmailOggetto.BackColor = System.Drawing.Color.Transparent
        Me.EmailOggetto.Location = New System.Drawing.Point(3, 17)
        Me.EmailOggetto.Name = "EmailOggetto"
        Me.EmailOggetto.Size = New System.Drawing.Size(453, 21)
        Me.EmailOggetto.TabIndex = 320
        Me.EmailOggetto.Value = ""
        Me.EmailOggetto.zAllineaDx = False
        Me.EmailOggetto.zCaption = "Oggetto"
        Me.EmailOggetto.zColoreBlu = False
        Me.EmailOggetto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.EmailOggetto.zLunLabel = 60
        Me.EmailOggetto.zMaiuscolo = False
        Me.EmailOggetto.zMaxDecimali = -1
        Me.EmailOggetto.zMaxLength = 32767
        Me.EmailOggetto.zMultiLine = False
        Me.EmailOggetto.zNomeCampoField = Nothing
        Me.EmailOggetto.zNumDecimali = 2
        Me.EmailOggetto.zPriorita = 0
        Me.EmailOggetto.zRsData = "TaInte"
        Me.EmailOggetto.zTipo = GetType(String)
        Me.EmailOggetto.zToolTipDescrizione = Nothing
        '
        'EmailMessaggio
        '
        Me.EmailMessaggio.BackColor = System.Drawing.Color.Transparent
        Me.EmailMessaggio.Location = New System.Drawing.Point(3, 44)
        Me.EmailMessaggio.Name = "EmailMessaggio"
        Me.EmailMessaggio.Size = New System.Drawing.Size(453, 50)
        Me.EmailMessaggio.TabIndex = 319
        Me.EmailMessaggio.Value = ""
        Me.EmailMessaggio.zAllineaDx = False
        Me.EmailMessaggio.zCaption = "Messaggio"
        Me.EmailMessaggio.zColoreBlu = False
        Me.EmailMessaggio.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.EmailMessaggio.zLunLabel = 60
        Me.EmailMessaggio.zMaiuscolo = False
        Me.EmailMessaggio.zMaxDecimali = -1
        Me.EmailMessaggio.zMaxLength = 32767
        Me.EmailMessaggio.zMultiLine = True
        Me.EmailMessaggio.zNomeCampoField = Nothing
        Me.EmailMessaggio.zNumDecimali = 2
        Me.EmailMessaggio.zPriorita = 0
        Me.EmailMessaggio.zRsData = "TaInte"
        Me.EmailMessaggio.zTipo = GetType(String)
        Me.EmailMessaggio.zToolTipDescrizione = Nothing
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(14, 3)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(210, 40)
        Me.McHelp3.TabIndex = 320
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp3.zFileDaAprire = "zTipiFatture-McHelp.html#Altro"
        '
        'ComboImmagini3
        '
        Me.ComboImmagini3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImmagini3.FormattingEnabled = True
        Me.ComboImmagini3.Location = New System.Drawing.Point(167, 206)
        Me.ComboImmagini3.Name = "ComboImmagini3"
        Me.ComboImmagini3.Size = New System.Drawing.Size(223, 24)
        Me.ComboImmagini3.TabIndex = 329
        '
        'ImmagineIntestazione3
        '
        Me.ImmagineIntestazione3.BackColor = System.Drawing.Color.Transparent
        Me.ImmagineIntestazione3.Location = New System.Drawing.Point(18, 204)
        Me.ImmagineIntestazione3.Name = "ImmagineIntestazione3"
        Me.ImmagineIntestazione3.Size = New System.Drawing.Size(189, 26)
        Me.ImmagineIntestazione3.TabIndex = 328
        Me.ImmagineIntestazione3.Value = ""
        Me.ImmagineIntestazione3.zAllineaDx = False
        Me.ImmagineIntestazione3.zCaption = "ImmagineIntestazione3"
        Me.ImmagineIntestazione3.zColoreBlu = False
        Me.ImmagineIntestazione3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ImmagineIntestazione3.zLunLabel = 150
        Me.ImmagineIntestazione3.zMaiuscolo = False
        Me.ImmagineIntestazione3.zMaxDecimali = -1
        Me.ImmagineIntestazione3.zMaxLength = 32767
        Me.ImmagineIntestazione3.zMultiLine = False
        Me.ImmagineIntestazione3.zNomeCampoField = Nothing
        Me.ImmagineIntestazione3.zNumDecimali = 2
        Me.ImmagineIntestazione3.zPriorita = 0
        Me.ImmagineIntestazione3.zRsData = "TaInte"
        Me.ImmagineIntestazione3.zTipo = GetType(String)
        Me.ImmagineIntestazione3.zToolTipDescrizione = Nothing
        '
        'TipoStampa3
        '
        Me.TipoStampa3.BackColor = System.Drawing.Color.Transparent
        Me.TipoStampa3.Location = New System.Drawing.Point(16, 150)
        Me.TipoStampa3.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoStampa3.Name = "TipoStampa3"
        Me.TipoStampa3.Size = New System.Drawing.Size(611, 23)
        Me.TipoStampa3.TabIndex = 327
        Me.TipoStampa3.Value = ""
        Me.TipoStampa3.zAllineaDx = False
        Me.TipoStampa3.zCaption = "TipoStampa3"
        Me.TipoStampa3.zColoreBlu = False
        Me.TipoStampa3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoStampa3.zEsceAncheSeNonEsiste = False
        Me.TipoStampa3.zEventoBinocolo = False
        Me.TipoStampa3.zINIfile = ""
        Me.TipoStampa3.zLunCod = 150
        Me.TipoStampa3.zLunLabel = 150
        Me.TipoStampa3.zMaiuscolo = True
        Me.TipoStampa3.zMaxLength = 32767
        Me.TipoStampa3.zNomeCampoDescr = "Tipo"
        Me.TipoStampa3.zNomeCampoDescr1 = ""
        Me.TipoStampa3.zNomeCampoField = ""
        Me.TipoStampa3.zNomeCampoIngresso = "Tipo"
        Me.TipoStampa3.zObbligatorio = False
        Me.TipoStampa3.zOrderBy = "Tipo"
        Me.TipoStampa3.zOrdineDescrescente = False
        Me.TipoStampa3.zPriorita = 1
        Me.TipoStampa3.zRecordSource = "select * from Mpu.Dbo.zTipiPerDocumenti"
        Me.TipoStampa3.zRsData = "TaInte"
        Me.TipoStampa3.zSt = Nothing
        Me.TipoStampa3.zTipo = GetType(String)
        Me.TipoStampa3.zTitolo = "Ricerca tipo stampa"
        Me.TipoStampa3.zToolTipDescrizione = Nothing
        Me.TipoStampa3.zTrePt = False
        '
        'ModelloStampa3
        '
        Me.ModelloStampa3.BackColor = System.Drawing.Color.Transparent
        Me.ModelloStampa3.Location = New System.Drawing.Point(16, 176)
        Me.ModelloStampa3.Margin = New System.Windows.Forms.Padding(4)
        Me.ModelloStampa3.Name = "ModelloStampa3"
        Me.ModelloStampa3.Size = New System.Drawing.Size(612, 23)
        Me.ModelloStampa3.TabIndex = 326
        Me.ModelloStampa3.Value = ""
        Me.ModelloStampa3.zAllineaDx = False
        Me.ModelloStampa3.zCaption = "ModelloStampa3"
        Me.ModelloStampa3.zColoreBlu = False
        Me.ModelloStampa3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ModelloStampa3.zEsceAncheSeNonEsiste = False
        Me.ModelloStampa3.zEventoBinocolo = False
        Me.ModelloStampa3.zINIfile = ""
        Me.ModelloStampa3.zLunCod = 150
        Me.ModelloStampa3.zLunLabel = 150
        Me.ModelloStampa3.zMaiuscolo = True
        Me.ModelloStampa3.zMaxLength = 32767
        Me.ModelloStampa3.zNomeCampoDescr = "Modello"
        Me.ModelloStampa3.zNomeCampoDescr1 = ""
        Me.ModelloStampa3.zNomeCampoField = ""
        Me.ModelloStampa3.zNomeCampoIngresso = "Modello"
        Me.ModelloStampa3.zObbligatorio = False
        Me.ModelloStampa3.zOrderBy = "Modello"
        Me.ModelloStampa3.zOrdineDescrescente = False
        Me.ModelloStampa3.zPriorita = 1
        Me.ModelloStampa3.zRecordSource = "Select Tipo,Modello,ID,UtFunzPers from Mpu.Dbo.Report"
        Me.ModelloStampa3.zRsData = "TaInte"
        Me.ModelloStampa3.zSt = Nothing
        Me.ModelloStampa3.zTipo = GetType(String)
        Me.ModelloStampa3.zTitolo = "Ricerca modello stampa"
        Me.ModelloStampa3.zToolTipDescrizione = Nothing
        Me.ModelloStampa3.zTrePt = False
        '
        'zTipiFatture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 667)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zTipiFatture"
        Me.Text = "Tipi documento per fatture, ddt e movimentazione magazzino"
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.TabDati1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.McTabPage2.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.McTabPage1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
