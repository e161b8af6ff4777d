Partial Class CertifCU
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CertifCU))
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.AnchePagam = New BrariZa.iDatiText()
        Me.SoloFattureSaldate = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.PConfermaRegPag = New System.Windows.Forms.Button()
        Me.Dt = New BrariZa.iDatiText()
        Me.ContoBancaCertifCU = New BrariZa.Rt()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.CausaleCertifCU = New BrariZa.Rt()
        Me.TotRitenute = New BrariZa.McTotali()
        Me.GrigliaMov = New BrariZa.GrigliaX()
        Me.Frame1 = New BrariZa.Frame()
        Me.pAvanzate = New System.Windows.Forms.Button()
        Me.PAggiorna = New System.Windows.Forms.Button()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.PanelAvanzate = New System.Windows.Forms.Panel()
        Me.CalcoloSoggRitPerDifferenza = New BrariZa.iDatiText()
        Me.OptSoloRitenNONPagata = New System.Windows.Forms.RadioButton()
        Me.OptTutte = New System.Windows.Forms.RadioButton()
        Me.OptSoloDaInserireInCU = New System.Windows.Forms.RadioButton()
        Me.OptCU = New System.Windows.Forms.RadioButton()
        Me.OptF24 = New System.Windows.Forms.RadioButton()
        Me.pEsportaXls = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.pSelezionaTutto = New System.Windows.Forms.Button()
        Me.pDeSelezionaTutto = New System.Windows.Forms.Button()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.OggettoTab = New BrariZa.McTab()
        Me.TabCU = New BrariZa.McTabPage(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.pConfermaCU = New System.Windows.Forms.Button()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.TabF24 = New BrariZa.McTabPage(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PanelSelezionaTutto = New System.Windows.Forms.Panel()
        Me.PAggiornaNew = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.PanelAvanzate.SuspendLayout()
        Me.OggettoTab.SuspendLayout()
        Me.TabCU.SuspendLayout()
        Me.TabF24.SuspendLayout()
        Me.PanelSelezionaTutto.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(7, 6)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(191, 23)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 135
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
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(594, 42)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(278, 23)
        Me.RIvaX.TabIndex = 76
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 65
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
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva where tipo='03'"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(590, 18)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(95, 23)
        Me.CFP.TabIndex = 78
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.CFP.zLunLabel = 70
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(658, 19)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(209, 23)
        Me.Conto.TabIndex = 77
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 40
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = "conto"
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = ""
        Me.Conto.zRsData = ""
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Inrerrogazione conti"
        Me.Conto.zTrePt = False
        '
        'AnchePagam
        '
        Me.AnchePagam.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchePagam.Location = New System.Drawing.Point(269, 2)
        Me.AnchePagam.Name = "AnchePagam"
        Me.AnchePagam.Size = New System.Drawing.Size(173, 21)
        Me.AnchePagam.TabIndex = 79
        Me.AnchePagam.Value = ""
        Me.AnchePagam.zAllineaDx = False
        Me.AnchePagam.zCaption = "anche estremi pagamenti"
        Me.AnchePagam.zColoreBlu = False
        Me.AnchePagam.zDimensione = BrariZa.Varie.Dimensioni.sei
        Me.AnchePagam.zLunLabel = 100
        Me.AnchePagam.zMaiuscolo = False
        Me.AnchePagam.zMaxDecimali = -1
        Me.AnchePagam.zMaxLength = 32767
        Me.AnchePagam.zMultiLine = False
        Me.AnchePagam.zNomeCampoField = Nothing
        Me.AnchePagam.zNumDecimali = 2
        Me.AnchePagam.zPriorita = 0
        Me.AnchePagam.zRsData = ""
        Me.AnchePagam.zTipo = GetType(Boolean)
        '
        'SoloFattureSaldate
        '
        Me.SoloFattureSaldate.BackColor = System.Drawing.Color.Transparent
        Me.SoloFattureSaldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloFattureSaldate.Location = New System.Drawing.Point(269, 20)
        Me.SoloFattureSaldate.Name = "SoloFattureSaldate"
        Me.SoloFattureSaldate.Size = New System.Drawing.Size(173, 21)
        Me.SoloFattureSaldate.TabIndex = 512
        Me.SoloFattureSaldate.Value = ""
        Me.SoloFattureSaldate.zAllineaDx = False
        Me.SoloFattureSaldate.zCaption = "solo fatture pagate a saldo"
        Me.SoloFattureSaldate.zColoreBlu = False
        Me.SoloFattureSaldate.zDimensione = BrariZa.Varie.Dimensioni.sei
        Me.SoloFattureSaldate.zLunLabel = 100
        Me.SoloFattureSaldate.zMaiuscolo = False
        Me.SoloFattureSaldate.zMaxDecimali = -1
        Me.SoloFattureSaldate.zMaxLength = 32767
        Me.SoloFattureSaldate.zMultiLine = False
        Me.SoloFattureSaldate.zNomeCampoField = Nothing
        Me.SoloFattureSaldate.zNumDecimali = 2
        Me.SoloFattureSaldate.zPriorita = 0
        Me.SoloFattureSaldate.zRsData = ""
        Me.SoloFattureSaldate.zTipo = GetType(Boolean)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 6)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(420, 30)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.McHelp1.zFileDaAprire = "CertifCU-McHelp.html"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(222, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 19)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "nella griglia sopra si seleziona con doppio click"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.uno
        '
        'PConfermaRegPag
        '
        Me.PConfermaRegPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PConfermaRegPag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PConfermaRegPag.Location = New System.Drawing.Point(429, 63)
        Me.PConfermaRegPag.Name = "PConfermaRegPag"
        Me.PConfermaRegPag.Size = New System.Drawing.Size(138, 34)
        Me.PConfermaRegPag.TabIndex = 120
        Me.PConfermaRegPag.Text = "Conferma"
        Me.PConfermaRegPag.UseVisualStyleBackColor = True
        '
        'Dt
        '
        Me.Dt.BackColor = System.Drawing.Color.Transparent
        Me.Dt.Location = New System.Drawing.Point(7, 31)
        Me.Dt.Name = "Dt"
        Me.Dt.Size = New System.Drawing.Size(191, 20)
        Me.Dt.TabIndex = 119
        Me.Dt.Value = ""
        Me.Dt.zAllineaDx = False
        Me.Dt.zCaption = "Data registrazione"
        Me.Dt.zColoreBlu = False
        Me.Dt.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.Dt.zLunLabel = 135
        Me.Dt.zMaiuscolo = False
        Me.Dt.zMaxDecimali = -1
        Me.Dt.zMaxLength = 32767
        Me.Dt.zMultiLine = False
        Me.Dt.zNomeCampoField = "Dt"
        Me.Dt.zNumDecimali = 0
        Me.Dt.zPriorita = 0
        Me.Dt.zRsData = ""
        Me.Dt.zTipo = GetType(Date)
        '
        'ContoBancaCertifCU
        '
        Me.ContoBancaCertifCU.BackColor = System.Drawing.Color.Transparent
        Me.ContoBancaCertifCU.Location = New System.Drawing.Point(7, 52)
        Me.ContoBancaCertifCU.Name = "ContoBancaCertifCU"
        Me.ContoBancaCertifCU.Size = New System.Drawing.Size(461, 23)
        Me.ContoBancaCertifCU.TabIndex = 110
        Me.ContoBancaCertifCU.Value = ""
        Me.ContoBancaCertifCU.zAllineaDx = False
        Me.ContoBancaCertifCU.zCaption = "Contropartita banca (avere)"
        Me.ContoBancaCertifCU.zColoreBlu = False
        Me.ContoBancaCertifCU.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.ContoBancaCertifCU.zEsceAncheSeNonEsiste = False
        Me.ContoBancaCertifCU.zEventoBinocolo = True
        Me.ContoBancaCertifCU.zINIfile = "CertifCU,Banca"
        Me.ContoBancaCertifCU.zLunCod = 50
        Me.ContoBancaCertifCU.zLunLabel = 135
        Me.ContoBancaCertifCU.zMaiuscolo = True
        Me.ContoBancaCertifCU.zMaxLength = 32767
        Me.ContoBancaCertifCU.zNomeCampoDescr = "Descrizione1"
        Me.ContoBancaCertifCU.zNomeCampoDescr1 = ""
        Me.ContoBancaCertifCU.zNomeCampoField = ""
        Me.ContoBancaCertifCU.zNomeCampoIngresso = "cod"
        Me.ContoBancaCertifCU.zObbligatorio = False
        Me.ContoBancaCertifCU.zOrderBy = "cod"
        Me.ContoBancaCertifCU.zOrdineDescrescente = False
        Me.ContoBancaCertifCU.zPriorita = 0
        Me.ContoBancaCertifCU.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoBancaCertifCU.zRsData = "TaInte"
        Me.ContoBancaCertifCU.zSt = Nothing
        Me.ContoBancaCertifCU.zTipo = GetType(String)
        Me.ContoBancaCertifCU.zTitolo = ""
        Me.ContoBancaCertifCU.zTrePt = True
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(7, 98)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(388, 22)
        Me.Descrizione.TabIndex = 117
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.Descrizione.zLunLabel = 135
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = ""
        Me.Descrizione.zTipo = GetType(String)
        '
        'CausaleCertifCU
        '
        Me.CausaleCertifCU.BackColor = System.Drawing.Color.Transparent
        Me.CausaleCertifCU.Location = New System.Drawing.Point(7, 74)
        Me.CausaleCertifCU.Name = "CausaleCertifCU"
        Me.CausaleCertifCU.Size = New System.Drawing.Size(461, 23)
        Me.CausaleCertifCU.TabIndex = 111
        Me.CausaleCertifCU.Value = ""
        Me.CausaleCertifCU.zAllineaDx = False
        Me.CausaleCertifCU.zCaption = "Causale contabile"
        Me.CausaleCertifCU.zColoreBlu = False
        Me.CausaleCertifCU.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.CausaleCertifCU.zEsceAncheSeNonEsiste = False
        Me.CausaleCertifCU.zEventoBinocolo = False
        Me.CausaleCertifCU.zINIfile = "CertifCU,Causale"
        Me.CausaleCertifCU.zLunCod = 50
        Me.CausaleCertifCU.zLunLabel = 135
        Me.CausaleCertifCU.zMaiuscolo = True
        Me.CausaleCertifCU.zMaxLength = 32767
        Me.CausaleCertifCU.zNomeCampoDescr = "Descrizione"
        Me.CausaleCertifCU.zNomeCampoDescr1 = ""
        Me.CausaleCertifCU.zNomeCampoField = ""
        Me.CausaleCertifCU.zNomeCampoIngresso = "Cod"
        Me.CausaleCertifCU.zObbligatorio = False
        Me.CausaleCertifCU.zOrderBy = "Cod"
        Me.CausaleCertifCU.zOrdineDescrescente = False
        Me.CausaleCertifCU.zPriorita = 0
        Me.CausaleCertifCU.zRecordSource = "select * from causaliArt"
        Me.CausaleCertifCU.zRsData = "TaInte"
        Me.CausaleCertifCU.zSt = Nothing
        Me.CausaleCertifCU.zTipo = GetType(String)
        Me.CausaleCertifCU.zTitolo = ""
        Me.CausaleCertifCU.zTrePt = True
        '
        'TotRitenute
        '
        Me.TotRitenute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenute.Location = New System.Drawing.Point(381, 26)
        Me.TotRitenute.Name = "TotRitenute"
        Me.TotRitenute.Size = New System.Drawing.Size(266, 20)
        Me.TotRitenute.TabIndex = 116
        Me.TotRitenute.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRitenute.zCaption = "Totale ritenute selezionate"
        Me.TotRitenute.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.TotRitenute.ZLarghezza = 0
        Me.TotRitenute.zMaschera = "#,###,##0.00"
        '
        'GrigliaMov
        '
        Me.GrigliaMov.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.Location = New System.Drawing.Point(14, 147)
        Me.GrigliaMov.Name = "GrigliaMov"
        Me.GrigliaMov.Size = New System.Drawing.Size(1053, 261)
        Me.GrigliaMov.TabIndex = 65
        Me.GrigliaMov.zAbilitaFiltra = False
        Me.GrigliaMov.zAdattaColonneAlTitolo = True
        Me.GrigliaMov.zAlternateColor = False
        Me.GrigliaMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaMov.zCaption = ""
        Me.GrigliaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaMov.zNomeCampoIngresso = Nothing
        Me.GrigliaMov.ZOrderBy = "ID"
        Me.GrigliaMov.zOrdineDescrescente = False
        Me.GrigliaMov.ZRecordSource = Nothing
        Me.GrigliaMov.zSpessoreBordo = 0
        Me.GrigliaMov.ZTabTemp = ""
        Me.GrigliaMov.zTred = True
        Me.GrigliaMov.zValoreIniziale = Nothing
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PAggiornaNew)
        Me.Frame1.Controls.Add(Me.pAvanzate)
        Me.Frame1.Controls.Add(Me.PAggiorna)
        Me.Frame1.Controls.Add(Me.Conto)
        Me.Frame1.Controls.Add(Me.RIvaX)
        Me.Frame1.Controls.Add(Me.CFP)
        Me.Frame1.Controls.Add(Me.DaData)
        Me.Frame1.Controls.Add(Me.AaData)
        Me.Frame1.Controls.Add(Me.PanelAvanzate)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(16, 48)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(1054, 92)
        Me.Frame1.TabIndex = 515
        Me.Frame1.zCaption = "Criteri di ricerca"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'pAvanzate
        '
        Me.pAvanzate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAvanzate.ForeColor = System.Drawing.Color.Black
        Me.pAvanzate.Location = New System.Drawing.Point(798, 28)
        Me.pAvanzate.Name = "pAvanzate"
        Me.pAvanzate.Size = New System.Drawing.Size(58, 21)
        Me.pAvanzate.TabIndex = 522
        Me.pAvanzate.Text = "opzioni ricerca avanzate"
        Me.pAvanzate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pAvanzate.UseVisualStyleBackColor = True
        Me.pAvanzate.Visible = False
        '
        'PAggiorna
        '
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAggiorna.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PAggiorna.Location = New System.Drawing.Point(897, 24)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(146, 45)
        Me.PAggiorna.TabIndex = 525
        Me.PAggiorna.Text = "AGGIORNA"
        Me.PAggiorna.UseVisualStyleBackColor = True
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(13, 24)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(126, 23)
        Me.DaData.TabIndex = 518
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.DaData.zLunLabel = 70
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(13, 49)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(126, 23)
        Me.AaData.TabIndex = 519
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.AaData.zLunLabel = 70
        Me.AaData.zMaiuscolo = False
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = False
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(Date)
        '
        'PanelAvanzate
        '
        Me.PanelAvanzate.Controls.Add(Me.SoloFattureSaldate)
        Me.PanelAvanzate.Controls.Add(Me.AnchePagam)
        Me.PanelAvanzate.Controls.Add(Me.CalcoloSoggRitPerDifferenza)
        Me.PanelAvanzate.Controls.Add(Me.OptSoloRitenNONPagata)
        Me.PanelAvanzate.Controls.Add(Me.OptTutte)
        Me.PanelAvanzate.Controls.Add(Me.OptSoloDaInserireInCU)
        Me.PanelAvanzate.Location = New System.Drawing.Point(153, 17)
        Me.PanelAvanzate.Name = "PanelAvanzate"
        Me.PanelAvanzate.Size = New System.Drawing.Size(436, 63)
        Me.PanelAvanzate.TabIndex = 521
        '
        'CalcoloSoggRitPerDifferenza
        '
        Me.CalcoloSoggRitPerDifferenza.BackColor = System.Drawing.Color.Transparent
        Me.CalcoloSoggRitPerDifferenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcoloSoggRitPerDifferenza.Location = New System.Drawing.Point(269, 38)
        Me.CalcoloSoggRitPerDifferenza.Name = "CalcoloSoggRitPerDifferenza"
        Me.CalcoloSoggRitPerDifferenza.Size = New System.Drawing.Size(167, 23)
        Me.CalcoloSoggRitPerDifferenza.TabIndex = 523
        Me.CalcoloSoggRitPerDifferenza.Value = ""
        Me.CalcoloSoggRitPerDifferenza.zAllineaDx = False
        Me.CalcoloSoggRitPerDifferenza.zCaption = "Calcolo SoggRit per differenza"
        Me.CalcoloSoggRitPerDifferenza.zColoreBlu = False
        Me.CalcoloSoggRitPerDifferenza.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.CalcoloSoggRitPerDifferenza.zLunLabel = 100
        Me.CalcoloSoggRitPerDifferenza.zMaiuscolo = False
        Me.CalcoloSoggRitPerDifferenza.zMaxDecimali = -1
        Me.CalcoloSoggRitPerDifferenza.zMaxLength = 32767
        Me.CalcoloSoggRitPerDifferenza.zMultiLine = False
        Me.CalcoloSoggRitPerDifferenza.zNomeCampoField = Nothing
        Me.CalcoloSoggRitPerDifferenza.zNumDecimali = 2
        Me.CalcoloSoggRitPerDifferenza.zPriorita = 0
        Me.CalcoloSoggRitPerDifferenza.zRsData = ""
        Me.CalcoloSoggRitPerDifferenza.zTipo = GetType(Boolean)
        '
        'OptSoloRitenNONPagata
        '
        Me.OptSoloRitenNONPagata.AutoSize = True
        Me.OptSoloRitenNONPagata.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloRitenNONPagata.Location = New System.Drawing.Point(3, 18)
        Me.OptSoloRitenNONPagata.Name = "OptSoloRitenNONPagata"
        Me.OptSoloRitenNONPagata.Size = New System.Drawing.Size(260, 19)
        Me.OptSoloRitenNONPagata.TabIndex = 516
        Me.OptSoloRitenNONPagata.TabStop = True
        Me.OptSoloRitenNONPagata.Text = "Solo fatture con ritenuta non ancora pagata"
        Me.OptSoloRitenNONPagata.UseVisualStyleBackColor = True
        '
        'OptTutte
        '
        Me.OptTutte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutte.Location = New System.Drawing.Point(3, 2)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.Size = New System.Drawing.Size(106, 20)
        Me.OptTutte.TabIndex = 517
        Me.OptTutte.TabStop = True
        Me.OptTutte.Text = "Tutte le fatture"
        Me.OptTutte.UseVisualStyleBackColor = True
        '
        'OptSoloDaInserireInCU
        '
        Me.OptSoloDaInserireInCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloDaInserireInCU.Location = New System.Drawing.Point(3, 34)
        Me.OptSoloDaInserireInCU.Name = "OptSoloDaInserireInCU"
        Me.OptSoloDaInserireInCU.Size = New System.Drawing.Size(258, 21)
        Me.OptSoloDaInserireInCU.TabIndex = 515
        Me.OptSoloDaInserireInCU.TabStop = True
        Me.OptSoloDaInserireInCU.Text = "Solo fatture da inserire in CU (ritenuta pagata o forfettari)"
        Me.OptSoloDaInserireInCU.UseVisualStyleBackColor = True
        '
        'OptCU
        '
        Me.OptCU.AutoSize = True
        Me.OptCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCU.Location = New System.Drawing.Point(448, 24)
        Me.OptCU.Name = "OptCU"
        Me.OptCU.Size = New System.Drawing.Size(159, 22)
        Me.OptCU.TabIndex = 520
        Me.OptCU.TabStop = True
        Me.OptCU.Text = "Certificazione CU"
        Me.OptCU.UseVisualStyleBackColor = True
        '
        'OptF24
        '
        Me.OptF24.AutoSize = True
        Me.OptF24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptF24.Location = New System.Drawing.Point(449, 3)
        Me.OptF24.Name = "OptF24"
        Me.OptF24.Size = New System.Drawing.Size(144, 22)
        Me.OptF24.TabIndex = 519
        Me.OptF24.TabStop = True
        Me.OptF24.Text = "Pagamento F24"
        Me.OptF24.UseVisualStyleBackColor = True
        '
        'pEsportaXls
        '
        Me.pEsportaXls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls.ForeColor = System.Drawing.Color.Black
        Me.pEsportaXls.Location = New System.Drawing.Point(857, 6)
        Me.pEsportaXls.Name = "pEsportaXls"
        Me.pEsportaXls.Size = New System.Drawing.Size(111, 22)
        Me.pEsportaXls.TabIndex = 518
        Me.pEsportaXls.Text = "esporta csv/excel"
        Me.pEsportaXls.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Black
        Me.pStampa.Location = New System.Drawing.Point(974, 5)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(73, 22)
        Me.pStampa.TabIndex = 519
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'pSelezionaTutto
        '
        Me.pSelezionaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezionaTutto.ForeColor = System.Drawing.Color.Black
        Me.pSelezionaTutto.Location = New System.Drawing.Point(3, 4)
        Me.pSelezionaTutto.Name = "pSelezionaTutto"
        Me.pSelezionaTutto.Size = New System.Drawing.Size(105, 22)
        Me.pSelezionaTutto.TabIndex = 522
        Me.pSelezionaTutto.Text = "Seleziona tutto"
        Me.pSelezionaTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSelezionaTutto.UseVisualStyleBackColor = True
        '
        'pDeSelezionaTutto
        '
        Me.pDeSelezionaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDeSelezionaTutto.ForeColor = System.Drawing.Color.Black
        Me.pDeSelezionaTutto.Location = New System.Drawing.Point(114, 4)
        Me.pDeSelezionaTutto.Name = "pDeSelezionaTutto"
        Me.pDeSelezionaTutto.Size = New System.Drawing.Size(102, 22)
        Me.pDeSelezionaTutto.TabIndex = 523
        Me.pDeSelezionaTutto.Text = "Deseleziona tutto"
        Me.pDeSelezionaTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pDeSelezionaTutto.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(613, 3)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(454, 57)
        Me.InfoLicN1.TabIndex = 534
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'OggettoTab
        '
        Me.OggettoTab.Controls.Add(Me.TabCU)
        Me.OggettoTab.Controls.Add(Me.TabF24)
        Me.OggettoTab.Dock = System.Windows.Forms.DockStyle.None
        Me.OggettoTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OggettoTab.Location = New System.Drawing.Point(12, 446)
        Me.OggettoTab.Name = "OggettoTab"
        Me.OggettoTab.Size = New System.Drawing.Size(1055, 163)
        Me.OggettoTab.TabIndex = 535
        Me.OggettoTab.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.OggettoTab.zColoreLabel = System.Drawing.Color.Blue
        Me.OggettoTab.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OggettoTab.zMaxHeightTab = 65
        Me.OggettoTab.zMaxWidthTab = 10000
        Me.OggettoTab.zPages.AddRange(New BrariZa.McTabPage() {Me.TabF24, Me.TabCU})
        Me.OggettoTab.zTred = False
        '
        'TabCU
        '
        Me.TabCU.Controls.Add(Me.Button2)
        Me.TabCU.Controls.Add(Me.LabelMultiLine1)
        Me.TabCU.Controls.Add(Me.Button1)
        Me.TabCU.Controls.Add(Me.LabelMultiLine3)
        Me.TabCU.Controls.Add(Me.pConfermaCU)
        Me.TabCU.Controls.Add(Me.LabelMultiLine2)
        Me.TabCU.Location = New System.Drawing.Point(2, 25)
        Me.TabCU.Name = "TabCU"
        Me.TabCU.Size = New System.Drawing.Size(1051, 137)
        Me.TabCU.TabIndex = 218
        Me.TabCU.zEnabled = True
        Me.TabCU.zText = "Creazione file CU prestazioni di lavoro autonomo"
        Me.TabCU.zVisible = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(792, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(208, 62)
        Me.Button2.TabIndex = 548
        Me.Button2.Text = "Scarica la procedura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "controllo e stampa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2023"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(432, 80)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(339, 53)
        Me.LabelMultiLine1.TabIndex = 547
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.sei
        Me.LabelMultiLine1.zText = "Il file può essere creato, ricreato e controllato piu volte prima dell'invio def" &
    "initivo alla AdE. La CU può essere spezzettata su più file, contenenti ognuno di" &
    "versi fornitori." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(602, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 62)
        Me.Button1.TabIndex = 546
        Me.Button1.Text = "2) Controllo, stampa ed invio il file"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(792, 80)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(257, 43)
        Me.LabelMultiLine3.TabIndex = 545
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.LabelMultiLine3.zText = "nota: la procedura di controllo segnala le anomalie tramite il ‘n.record’: per in" &
    "dividuare il soggetto è necessario aprire il file con ‘notepad’" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'pConfermaCU
        '
        Me.pConfermaCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaCU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pConfermaCU.Location = New System.Drawing.Point(437, 12)
        Me.pConfermaCU.Name = "pConfermaCU"
        Me.pConfermaCU.Size = New System.Drawing.Size(146, 62)
        Me.pConfermaCU.TabIndex = 121
        Me.pConfermaCU.Text = "1) Crea file CU"
        Me.pConfermaCU.UseVisualStyleBackColor = True
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(3, 6)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(423, 131)
        Me.LabelMultiLine2.TabIndex = 539
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.tre
        Me.LabelMultiLine2.zText = resources.GetString("LabelMultiLine2.zText")
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TabF24
        '
        Me.TabF24.Controls.Add(Me.PConfermaRegPag)
        Me.TabF24.Controls.Add(Me.CausaleCertifCU)
        Me.TabF24.Controls.Add(Me.Dt)
        Me.TabF24.Controls.Add(Me.Descrizione)
        Me.TabF24.Controls.Add(Me.AnnoX)
        Me.TabF24.Controls.Add(Me.ContoBancaCertifCU)
        Me.TabF24.Controls.Add(Me.TotRitenute)
        Me.TabF24.Location = New System.Drawing.Point(2, 25)
        Me.TabF24.Name = "TabF24"
        Me.TabF24.Size = New System.Drawing.Size(1051, 137)
        Me.TabF24.TabIndex = 0
        Me.TabF24.zEnabled = True
        Me.TabF24.zText = "Registrazione contabile pagamento F24 ritenute"
        Me.TabF24.zVisible = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(584, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 26)
        Me.Label1.TabIndex = 536
        Me.Label1.Text = "qualora appaiano fatture evidenziate in rosso è opportuno effettuare maggiori ver" &
    "ifiche"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.cinque
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(457, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(121, 22)
        Me.Button3.TabIndex = 537
        Me.Button3.Text = "espandi griglia"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PanelSelezionaTutto
        '
        Me.PanelSelezionaTutto.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSelezionaTutto.Controls.Add(Me.pStampa)
        Me.PanelSelezionaTutto.Controls.Add(Me.Button3)
        Me.PanelSelezionaTutto.Controls.Add(Me.pEsportaXls)
        Me.PanelSelezionaTutto.Controls.Add(Me.Label1)
        Me.PanelSelezionaTutto.Controls.Add(Me.pDeSelezionaTutto)
        Me.PanelSelezionaTutto.Controls.Add(Me.pSelezionaTutto)
        Me.PanelSelezionaTutto.Controls.Add(Me.Label2)
        Me.PanelSelezionaTutto.Location = New System.Drawing.Point(12, 411)
        Me.PanelSelezionaTutto.Name = "PanelSelezionaTutto"
        Me.PanelSelezionaTutto.Size = New System.Drawing.Size(1055, 29)
        Me.PanelSelezionaTutto.TabIndex = 538
        '
        'PAggiornaNew
        '
        Me.PAggiornaNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAggiornaNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PAggiornaNew.Location = New System.Drawing.Point(1021, 71)
        Me.PAggiornaNew.Name = "PAggiornaNew"
        Me.PAggiornaNew.Size = New System.Drawing.Size(22, 18)
        Me.PAggiornaNew.TabIndex = 526
        Me.PAggiornaNew.Text = "AGGIORNA"
        Me.PAggiornaNew.UseVisualStyleBackColor = True
        '
        'CertifCU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 621)
        Me.Controls.Add(Me.PanelSelezionaTutto)
        Me.Controls.Add(Me.OggettoTab)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OptF24)
        Me.Controls.Add(Me.OptCU)
        Me.Controls.Add(Me.GrigliaMov)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CertifCU"
        Me.Text = "CU Certificazione unica lavoratori autonomi, pagamento F24 ritenute d'accont" &
    "o e creazione file telematico lavoratori autonomi e forfettari"
        Me.Frame1.ResumeLayout(False)
        Me.PanelAvanzate.ResumeLayout(False)
        Me.PanelAvanzate.PerformLayout()
        Me.OggettoTab.ResumeLayout(False)
        Me.TabCU.ResumeLayout(False)
        Me.TabF24.ResumeLayout(False)
        Me.PanelSelezionaTutto.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
