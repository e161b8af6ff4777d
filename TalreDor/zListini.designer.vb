Partial Class zListini
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zListini))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(components)
        Me.PElimina = New BrariZa.Bottone(components)
        Me.PConferma = New BrariZa.Bottone(components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(components)
        Me.Frame99 = New BrariZa.Frame()
        Me.NoAggListinoDaDocumenti = New BrariZa.iDatiText()
        Me.CercaCodiceRiga = New BrariZa.Rt()
        Me.FrameRigaX = New BrariZa.Frame()
        Me.PanelPrPerQ = New System.Windows.Forms.Panel()
        Me.Q06 = New BrariZa.iDatiText()
        Me.PrezzoQ06 = New BrariZa.iDatiText()
        Me.Q05 = New BrariZa.iDatiText()
        Me.PrezzoQ05 = New BrariZa.iDatiText()
        Me.Q04 = New BrariZa.iDatiText()
        Me.PrezzoQ04 = New BrariZa.iDatiText()
        Me.Q03 = New BrariZa.iDatiText()
        Me.PrezzoQ03 = New BrariZa.iDatiText()
        Me.Q02 = New BrariZa.iDatiText()
        Me.PrezzoQ02 = New BrariZa.iDatiText()
        Me.Q01 = New BrariZa.iDatiText()
        Me.PrezzoQ01 = New BrariZa.iDatiText()
        Me.Label8 = New BrariZa.Label(components)
        Me.Label5 = New BrariZa.Label(components)
        Me.PrPerQ = New BrariZa.iDatiText()
        Me.Label6 = New BrariZa.Label(components)
        Me.Label7 = New BrariZa.Label(components)
        Me.Label11 = New BrariZa.Label(components)
        Me.pChiudiRiga = New System.Windows.Forms.Button()
        Me.PrPrec = New BrariZa.iDatiText()
        Me.DtAgg = New BrariZa.iDatiText()
        Me.Sc3 = New BrariZa.iDatiText()
        Me.Label3 = New BrariZa.Label(components)
        Me.IvaInclusa = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(components)
        Me.Label2 = New BrariZa.Label(components)
        Me.Provv = New BrariZa.iDatiText()
        Me.LabelDescr = New BrariZa.LabelMultiLine()
        Me.DescrizioneRiga = New BrariZa.iDatiText()
        Me.Sc2 = New BrariZa.iDatiText()
        Me.Sc1 = New BrariZa.iDatiText()
        Me.Prezzo = New BrariZa.iDatiText()
        Me.CodPrCli = New BrariZa.iDatiText()
        Me.CodiceRiga = New BrariZa.Rt()
        Me.pEliminaRigaX = New BrariZa.Bottone(components)
        Me.PConfermaRigaX = New BrariZa.Bottone(components)
        Me.Posi = New BrariZa.iDatiText()
        Me.FrameVariazPrezzi = New BrariZa.Frame()
        Me.pRipristina = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabelMultiLine6 = New BrariZa.LabelMultiLine()
        Me.pConfermaVariazPrezzi = New System.Windows.Forms.Button()
        Me.Perc = New BrariZa.iDatiText()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pVariazionePrezzi = New System.Windows.Forms.Button()
        Me.Predef = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.PNuovaRigaX = New BrariZa.Bottone(components)
        Me.GrigliaRigheX = New BrariZa.GrigliaX()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.McTabPage1 = New BrariZa.McTabPage(components)
        Me.TabDati2 = New BrariZa.McTabPage(components)
        Me.Frame4 = New BrariZa.Frame()
        Me.TabNuovoApri = New BrariZa.McTabPage(components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame3 = New BrariZa.Frame()
        Me.Soggetto = New BrariZa.Rt()
        Me.Label4 = New BrariZa.Label(components)
        Me.GrigliaSoggettiConListino = New BrariZa.GrigliaX()
        Me.btnVisualizza = New System.Windows.Forms.Button()
        Me.Rt1 = New BrariZa.Rt()
        Me.PApri = New BrariZa.Bottone(components)
        Me.CFPX = New BrariZa.RtCombo()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(components)
        Me.Q07 = New BrariZa.iDatiText()
        Me.PrezzoQ07 = New BrariZa.iDatiText()
        Me.Q08 = New BrariZa.iDatiText()
        Me.PrezzoQ09 = New BrariZa.iDatiText()
        Me.Q09 = New BrariZa.iDatiText()
        Me.PrezzoQ08 = New BrariZa.iDatiText()
        Me.Q10 = New BrariZa.iDatiText()
        Me.PrezzoQ10 = New BrariZa.iDatiText()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame99.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.PanelPrPerQ.SuspendLayout()
        Me.FrameVariazPrezzi.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(863, 589)
        Me.TabControl1.TabIndex = 0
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
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(859, 566)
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
        Me.PElimina.Location = New System.Drawing.Point(732, 531)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 122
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
        Me.PConferma.Location = New System.Drawing.Point(628, 531)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 121
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Standard_Torna_Ok
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.McTabPage1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(3, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(850, 554)
        Me.TabControlInserimentoDati.TabIndex = 120
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.McTabPage1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame99)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(846, 531)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati anagrafici"
        Me.TabDati1.zVisible = True
        '
        'Frame99
        '
        Me.Frame99.Controls.Add(Me.NoAggListinoDaDocumenti)
        Me.Frame99.Controls.Add(Me.CercaCodiceRiga)
        Me.Frame99.Controls.Add(Me.FrameRigaX)
        Me.Frame99.Controls.Add(Me.FrameVariazPrezzi)
        Me.Frame99.Controls.Add(Me.Button1)
        Me.Frame99.Controls.Add(Me.pVariazionePrezzi)
        Me.Frame99.Controls.Add(Me.Predef)
        Me.Frame99.Controls.Add(Me.CFP)
        Me.Frame99.Controls.Add(Me.PNuovaRigaX)
        Me.Frame99.Controls.Add(Me.GrigliaRigheX)
        Me.Frame99.Controls.Add(Me.ArcDoc1)
        Me.Frame99.Controls.Add(Me.McHelp2)
        Me.Frame99.Controls.Add(Me.Fisso)
        Me.Frame99.Controls.Add(Me.Cod)
        Me.Frame99.Controls.Add(Me.Descrizione)
        Me.Frame99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame99.Location = New System.Drawing.Point(4, 4)
        Me.Frame99.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame99.Name = "Frame99"
        Me.Frame99.Size = New System.Drawing.Size(838, 511)
        Me.Frame99.TabIndex = 56
        Me.Frame99.zCaption = "Dati anagrafici"
        Me.Frame99.zColore = System.Drawing.Color.Transparent
        Me.Frame99.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame99.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame99.zSpessoreBordo = 0
        Me.Frame99.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame99.zTred = False
        '
        'NoAggListinoDaDocumenti
        '
        Me.NoAggListinoDaDocumenti.BackColor = System.Drawing.Color.Transparent
        Me.NoAggListinoDaDocumenti.Location = New System.Drawing.Point(619, 74)
        Me.NoAggListinoDaDocumenti.Name = "NoAggListinoDaDocumenti"
        Me.NoAggListinoDaDocumenti.Size = New System.Drawing.Size(166, 23)
        Me.NoAggListinoDaDocumenti.TabIndex = 223
        Me.NoAggListinoDaDocumenti.Value = ""
        Me.NoAggListinoDaDocumenti.zAllineaDx = False
        Me.NoAggListinoDaDocumenti.zCaption = "Non aggiorna listino da documenti"
        Me.NoAggListinoDaDocumenti.zColoreBlu = False
        Me.NoAggListinoDaDocumenti.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.NoAggListinoDaDocumenti.zLunLabel = 130
        Me.NoAggListinoDaDocumenti.zMaiuscolo = False
        Me.NoAggListinoDaDocumenti.zMaxDecimali = -1
        Me.NoAggListinoDaDocumenti.zMaxLength = 32767
        Me.NoAggListinoDaDocumenti.zMultiLine = False
        Me.NoAggListinoDaDocumenti.zNomeCampoField = ""
        Me.NoAggListinoDaDocumenti.zNumDecimali = 0
        Me.NoAggListinoDaDocumenti.zPriorita = 0
        Me.NoAggListinoDaDocumenti.zRsData = "TaInte"
        Me.NoAggListinoDaDocumenti.zTipo = GetType(Boolean)
        Me.NoAggListinoDaDocumenti.zToolTipDescrizione = Nothing
        '
        'CercaCodiceRiga
        '
        Me.CercaCodiceRiga.BackColor = System.Drawing.Color.Transparent
        Me.CercaCodiceRiga.Location = New System.Drawing.Point(423, 393)
        Me.CercaCodiceRiga.Name = "CercaCodiceRiga"
        Me.CercaCodiceRiga.Size = New System.Drawing.Size(402, 18)
        Me.CercaCodiceRiga.TabIndex = 222
        Me.CercaCodiceRiga.Value = ""
        Me.CercaCodiceRiga.zAllineaDx = False
        Me.CercaCodiceRiga.zCaption = "Cerca codice"
        Me.CercaCodiceRiga.zColoreBlu = False
        Me.CercaCodiceRiga.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.CercaCodiceRiga.zEsceAncheSeNonEsiste = False
        Me.CercaCodiceRiga.zEventoBinocolo = False
        Me.CercaCodiceRiga.zINIfile = ""
        Me.CercaCodiceRiga.zLunCod = 90
        Me.CercaCodiceRiga.zLunLabel = 70
        Me.CercaCodiceRiga.zMaiuscolo = True
        Me.CercaCodiceRiga.zMaxLength = 32767
        Me.CercaCodiceRiga.zNomeCampoDescr = "Descrizione"
        Me.CercaCodiceRiga.zNomeCampoDescr1 = ""
        Me.CercaCodiceRiga.zNomeCampoField = "conto"
        Me.CercaCodiceRiga.zNomeCampoIngresso = "cod"
        Me.CercaCodiceRiga.zObbligatorio = False
        Me.CercaCodiceRiga.zOrderBy = "cod"
        Me.CercaCodiceRiga.zOrdineDescrescente = False
        Me.CercaCodiceRiga.zPriorita = 0
        Me.CercaCodiceRiga.zRecordSource = "select * from zCodiciRiga"
        Me.CercaCodiceRiga.zRsData = ""
        Me.CercaCodiceRiga.zSt = Nothing
        Me.CercaCodiceRiga.zTipo = GetType(String)
        Me.CercaCodiceRiga.zTitolo = "Inrerrogazione prodotti"
        Me.CercaCodiceRiga.zToolTipDescrizione = Nothing
        Me.CercaCodiceRiga.zTrePt = False
        '
        'FrameRigaX
        '
        Me.FrameRigaX.BackColor = System.Drawing.Color.Moccasin
        Me.FrameRigaX.Controls.Add(Me.PanelPrPerQ)
        Me.FrameRigaX.Controls.Add(Me.PrPerQ)
        Me.FrameRigaX.Controls.Add(Me.Label6)
        Me.FrameRigaX.Controls.Add(Me.Label7)
        Me.FrameRigaX.Controls.Add(Me.Label11)
        Me.FrameRigaX.Controls.Add(Me.pChiudiRiga)
        Me.FrameRigaX.Controls.Add(Me.PrPrec)
        Me.FrameRigaX.Controls.Add(Me.DtAgg)
        Me.FrameRigaX.Controls.Add(Me.Sc3)
        Me.FrameRigaX.Controls.Add(Me.Label3)
        Me.FrameRigaX.Controls.Add(Me.IvaInclusa)
        Me.FrameRigaX.Controls.Add(Me.Label1)
        Me.FrameRigaX.Controls.Add(Me.Label2)
        Me.FrameRigaX.Controls.Add(Me.Provv)
        Me.FrameRigaX.Controls.Add(Me.LabelDescr)
        Me.FrameRigaX.Controls.Add(Me.DescrizioneRiga)
        Me.FrameRigaX.Controls.Add(Me.Sc2)
        Me.FrameRigaX.Controls.Add(Me.Sc1)
        Me.FrameRigaX.Controls.Add(Me.Prezzo)
        Me.FrameRigaX.Controls.Add(Me.CodPrCli)
        Me.FrameRigaX.Controls.Add(Me.CodiceRiga)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(32, 181)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(772, 177)
        Me.FrameRigaX.TabIndex = 60
        Me.FrameRigaX.zCaption = "Inserimento/modifica riga listino"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'PanelPrPerQ
        '
        Me.PanelPrPerQ.AutoScroll = True
        Me.PanelPrPerQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrPerQ.Controls.Add(Me.Q10)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ10)
        Me.PanelPrPerQ.Controls.Add(Me.Q09)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ08)
        Me.PanelPrPerQ.Controls.Add(Me.Q08)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ09)
        Me.PanelPrPerQ.Controls.Add(Me.Q07)
        Me.PanelPrPerQ.Controls.Add(Me.Q06)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ06)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ07)
        Me.PanelPrPerQ.Controls.Add(Me.Q05)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ05)
        Me.PanelPrPerQ.Controls.Add(Me.Q04)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ04)
        Me.PanelPrPerQ.Controls.Add(Me.Q03)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ03)
        Me.PanelPrPerQ.Controls.Add(Me.Q02)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ02)
        Me.PanelPrPerQ.Controls.Add(Me.Q01)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ01)
        Me.PanelPrPerQ.Controls.Add(Me.Label8)
        Me.PanelPrPerQ.Controls.Add(Me.Label5)
        Me.PanelPrPerQ.Location = New System.Drawing.Point(523, 35)
        Me.PanelPrPerQ.Name = "PanelPrPerQ"
        Me.PanelPrPerQ.Size = New System.Drawing.Size(149, 139)
        Me.PanelPrPerQ.TabIndex = 731
        '
        'Q06
        '
        Me.Q06.BackColor = System.Drawing.Color.Transparent
        Me.Q06.Location = New System.Drawing.Point(6, 128)
        Me.Q06.Name = "Q06"
        Me.Q06.Size = New System.Drawing.Size(44, 23)
        Me.Q06.TabIndex = 340
        Me.Q06.Value = ""
        Me.Q06.zAllineaDx = False
        Me.Q06.zCaption = "Q06List"
        Me.Q06.zColoreBlu = False
        Me.Q06.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q06.zLunLabel = 0
        Me.Q06.zMaiuscolo = False
        Me.Q06.zMaxDecimali = 0
        Me.Q06.zMaxLength = 32767
        Me.Q06.zMultiLine = False
        Me.Q06.zNomeCampoField = ""
        Me.Q06.zNumDecimali = 0
        Me.Q06.zPriorita = 0
        Me.Q06.zRsData = "TaRigheX"
        Me.Q06.zTipo = GetType(Decimal)
        Me.Q06.zToolTipDescrizione = Nothing
        '
        'PrezzoQ06
        '
        Me.PrezzoQ06.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ06.Location = New System.Drawing.Point(72, 128)
        Me.PrezzoQ06.Name = "PrezzoQ06"
        Me.PrezzoQ06.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ06.TabIndex = 339
        Me.PrezzoQ06.Value = ""
        Me.PrezzoQ06.zAllineaDx = False
        Me.PrezzoQ06.zCaption = "PrezzoQ06List"
        Me.PrezzoQ06.zColoreBlu = False
        Me.PrezzoQ06.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ06.zLunLabel = 0
        Me.PrezzoQ06.zMaiuscolo = False
        Me.PrezzoQ06.zMaxDecimali = 3
        Me.PrezzoQ06.zMaxLength = 32767
        Me.PrezzoQ06.zMultiLine = False
        Me.PrezzoQ06.zNomeCampoField = ""
        Me.PrezzoQ06.zNumDecimali = 0
        Me.PrezzoQ06.zPriorita = 0
        Me.PrezzoQ06.zRsData = "TaRigheX"
        Me.PrezzoQ06.zTipo = GetType(Decimal)
        Me.PrezzoQ06.zToolTipDescrizione = Nothing
        '
        'Q05
        '
        Me.Q05.BackColor = System.Drawing.Color.Transparent
        Me.Q05.Location = New System.Drawing.Point(6, 106)
        Me.Q05.Name = "Q05"
        Me.Q05.Size = New System.Drawing.Size(44, 23)
        Me.Q05.TabIndex = 338
        Me.Q05.Value = ""
        Me.Q05.zAllineaDx = False
        Me.Q05.zCaption = "Q05List"
        Me.Q05.zColoreBlu = False
        Me.Q05.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q05.zLunLabel = 0
        Me.Q05.zMaiuscolo = False
        Me.Q05.zMaxDecimali = 0
        Me.Q05.zMaxLength = 32767
        Me.Q05.zMultiLine = False
        Me.Q05.zNomeCampoField = ""
        Me.Q05.zNumDecimali = 0
        Me.Q05.zPriorita = 0
        Me.Q05.zRsData = "TaRigheX"
        Me.Q05.zTipo = GetType(Decimal)
        Me.Q05.zToolTipDescrizione = Nothing
        '
        'PrezzoQ05
        '
        Me.PrezzoQ05.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ05.Location = New System.Drawing.Point(72, 106)
        Me.PrezzoQ05.Name = "PrezzoQ05"
        Me.PrezzoQ05.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ05.TabIndex = 337
        Me.PrezzoQ05.Value = ""
        Me.PrezzoQ05.zAllineaDx = False
        Me.PrezzoQ05.zCaption = "PrezzoQ05List"
        Me.PrezzoQ05.zColoreBlu = False
        Me.PrezzoQ05.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ05.zLunLabel = 0
        Me.PrezzoQ05.zMaiuscolo = False
        Me.PrezzoQ05.zMaxDecimali = 3
        Me.PrezzoQ05.zMaxLength = 32767
        Me.PrezzoQ05.zMultiLine = False
        Me.PrezzoQ05.zNomeCampoField = ""
        Me.PrezzoQ05.zNumDecimali = 0
        Me.PrezzoQ05.zPriorita = 0
        Me.PrezzoQ05.zRsData = "TaRigheX"
        Me.PrezzoQ05.zTipo = GetType(Decimal)
        Me.PrezzoQ05.zToolTipDescrizione = Nothing
        '
        'Q04
        '
        Me.Q04.BackColor = System.Drawing.Color.Transparent
        Me.Q04.Location = New System.Drawing.Point(6, 83)
        Me.Q04.Name = "Q04"
        Me.Q04.Size = New System.Drawing.Size(44, 23)
        Me.Q04.TabIndex = 336
        Me.Q04.Value = ""
        Me.Q04.zAllineaDx = False
        Me.Q04.zCaption = "Q04List"
        Me.Q04.zColoreBlu = False
        Me.Q04.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q04.zLunLabel = 0
        Me.Q04.zMaiuscolo = False
        Me.Q04.zMaxDecimali = 0
        Me.Q04.zMaxLength = 32767
        Me.Q04.zMultiLine = False
        Me.Q04.zNomeCampoField = ""
        Me.Q04.zNumDecimali = 0
        Me.Q04.zPriorita = 0
        Me.Q04.zRsData = "TaRigheX"
        Me.Q04.zTipo = GetType(Decimal)
        Me.Q04.zToolTipDescrizione = Nothing
        '
        'PrezzoQ04
        '
        Me.PrezzoQ04.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ04.Location = New System.Drawing.Point(72, 83)
        Me.PrezzoQ04.Name = "PrezzoQ04"
        Me.PrezzoQ04.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ04.TabIndex = 335
        Me.PrezzoQ04.Value = ""
        Me.PrezzoQ04.zAllineaDx = False
        Me.PrezzoQ04.zCaption = "PrezzoQ04List"
        Me.PrezzoQ04.zColoreBlu = False
        Me.PrezzoQ04.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ04.zLunLabel = 0
        Me.PrezzoQ04.zMaiuscolo = False
        Me.PrezzoQ04.zMaxDecimali = 3
        Me.PrezzoQ04.zMaxLength = 32767
        Me.PrezzoQ04.zMultiLine = False
        Me.PrezzoQ04.zNomeCampoField = ""
        Me.PrezzoQ04.zNumDecimali = 0
        Me.PrezzoQ04.zPriorita = 0
        Me.PrezzoQ04.zRsData = "TaRigheX"
        Me.PrezzoQ04.zTipo = GetType(Decimal)
        Me.PrezzoQ04.zToolTipDescrizione = Nothing
        '
        'Q03
        '
        Me.Q03.BackColor = System.Drawing.Color.Transparent
        Me.Q03.Location = New System.Drawing.Point(6, 61)
        Me.Q03.Name = "Q03"
        Me.Q03.Size = New System.Drawing.Size(44, 23)
        Me.Q03.TabIndex = 334
        Me.Q03.Value = ""
        Me.Q03.zAllineaDx = False
        Me.Q03.zCaption = "Q03List"
        Me.Q03.zColoreBlu = False
        Me.Q03.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q03.zLunLabel = 0
        Me.Q03.zMaiuscolo = False
        Me.Q03.zMaxDecimali = 0
        Me.Q03.zMaxLength = 32767
        Me.Q03.zMultiLine = False
        Me.Q03.zNomeCampoField = ""
        Me.Q03.zNumDecimali = 0
        Me.Q03.zPriorita = 0
        Me.Q03.zRsData = "TaRigheX"
        Me.Q03.zTipo = GetType(Decimal)
        Me.Q03.zToolTipDescrizione = Nothing
        '
        'PrezzoQ03
        '
        Me.PrezzoQ03.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ03.Location = New System.Drawing.Point(72, 61)
        Me.PrezzoQ03.Name = "PrezzoQ03"
        Me.PrezzoQ03.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ03.TabIndex = 333
        Me.PrezzoQ03.Value = ""
        Me.PrezzoQ03.zAllineaDx = False
        Me.PrezzoQ03.zCaption = "PrezzoQ03List"
        Me.PrezzoQ03.zColoreBlu = False
        Me.PrezzoQ03.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ03.zLunLabel = 0
        Me.PrezzoQ03.zMaiuscolo = False
        Me.PrezzoQ03.zMaxDecimali = 3
        Me.PrezzoQ03.zMaxLength = 32767
        Me.PrezzoQ03.zMultiLine = False
        Me.PrezzoQ03.zNomeCampoField = ""
        Me.PrezzoQ03.zNumDecimali = 0
        Me.PrezzoQ03.zPriorita = 0
        Me.PrezzoQ03.zRsData = "TaRigheX"
        Me.PrezzoQ03.zTipo = GetType(Decimal)
        Me.PrezzoQ03.zToolTipDescrizione = Nothing
        '
        'Q02
        '
        Me.Q02.BackColor = System.Drawing.Color.Transparent
        Me.Q02.Location = New System.Drawing.Point(6, 39)
        Me.Q02.Name = "Q02"
        Me.Q02.Size = New System.Drawing.Size(44, 23)
        Me.Q02.TabIndex = 332
        Me.Q02.Value = ""
        Me.Q02.zAllineaDx = False
        Me.Q02.zCaption = "Q02List"
        Me.Q02.zColoreBlu = False
        Me.Q02.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q02.zLunLabel = 0
        Me.Q02.zMaiuscolo = False
        Me.Q02.zMaxDecimali = 0
        Me.Q02.zMaxLength = 32767
        Me.Q02.zMultiLine = False
        Me.Q02.zNomeCampoField = ""
        Me.Q02.zNumDecimali = 0
        Me.Q02.zPriorita = 0
        Me.Q02.zRsData = "TaRigheX"
        Me.Q02.zTipo = GetType(Decimal)
        Me.Q02.zToolTipDescrizione = Nothing
        '
        'PrezzoQ02
        '
        Me.PrezzoQ02.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ02.Location = New System.Drawing.Point(72, 39)
        Me.PrezzoQ02.Name = "PrezzoQ02"
        Me.PrezzoQ02.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ02.TabIndex = 331
        Me.PrezzoQ02.Value = ""
        Me.PrezzoQ02.zAllineaDx = False
        Me.PrezzoQ02.zCaption = "PrezzoQ02List"
        Me.PrezzoQ02.zColoreBlu = False
        Me.PrezzoQ02.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ02.zLunLabel = 0
        Me.PrezzoQ02.zMaiuscolo = False
        Me.PrezzoQ02.zMaxDecimali = 3
        Me.PrezzoQ02.zMaxLength = 32767
        Me.PrezzoQ02.zMultiLine = False
        Me.PrezzoQ02.zNomeCampoField = ""
        Me.PrezzoQ02.zNumDecimali = 0
        Me.PrezzoQ02.zPriorita = 0
        Me.PrezzoQ02.zRsData = "TaRigheX"
        Me.PrezzoQ02.zTipo = GetType(Decimal)
        Me.PrezzoQ02.zToolTipDescrizione = Nothing
        '
        'Q01
        '
        Me.Q01.BackColor = System.Drawing.Color.Transparent
        Me.Q01.Location = New System.Drawing.Point(6, 17)
        Me.Q01.Name = "Q01"
        Me.Q01.Size = New System.Drawing.Size(44, 23)
        Me.Q01.TabIndex = 330
        Me.Q01.Value = ""
        Me.Q01.zAllineaDx = False
        Me.Q01.zCaption = "Q01List"
        Me.Q01.zColoreBlu = False
        Me.Q01.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q01.zLunLabel = 0
        Me.Q01.zMaiuscolo = False
        Me.Q01.zMaxDecimali = 0
        Me.Q01.zMaxLength = 32767
        Me.Q01.zMultiLine = False
        Me.Q01.zNomeCampoField = ""
        Me.Q01.zNumDecimali = 0
        Me.Q01.zPriorita = 0
        Me.Q01.zRsData = "TaRigheX"
        Me.Q01.zTipo = GetType(Decimal)
        Me.Q01.zToolTipDescrizione = Nothing
        '
        'PrezzoQ01
        '
        Me.PrezzoQ01.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ01.Location = New System.Drawing.Point(72, 17)
        Me.PrezzoQ01.Name = "PrezzoQ01"
        Me.PrezzoQ01.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ01.TabIndex = 329
        Me.PrezzoQ01.Value = ""
        Me.PrezzoQ01.zAllineaDx = False
        Me.PrezzoQ01.zCaption = "PrezzoQ01List"
        Me.PrezzoQ01.zColoreBlu = False
        Me.PrezzoQ01.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ01.zLunLabel = 0
        Me.PrezzoQ01.zMaiuscolo = False
        Me.PrezzoQ01.zMaxDecimali = 3
        Me.PrezzoQ01.zMaxLength = 32767
        Me.PrezzoQ01.zMultiLine = False
        Me.PrezzoQ01.zNomeCampoField = ""
        Me.PrezzoQ01.zNumDecimali = 0
        Me.PrezzoQ01.zPriorita = 0
        Me.PrezzoQ01.zRsData = "TaRigheX"
        Me.PrezzoQ01.zTipo = GetType(Decimal)
        Me.PrezzoQ01.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(69, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 15)
        Me.Label8.TabIndex = 328
        Me.Label8.Text = "prezzo"
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 327
        Me.Label5.Text = "fino a q.tà"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        '
        'PrPerQ
        '
        Me.PrPerQ.BackColor = System.Drawing.Color.Transparent
        Me.PrPerQ.Location = New System.Drawing.Point(500, 15)
        Me.PrPerQ.Name = "PrPerQ"
        Me.PrPerQ.Size = New System.Drawing.Size(192, 21)
        Me.PrPerQ.TabIndex = 730
        Me.PrPerQ.Value = ""
        Me.PrPerQ.zAllineaDx = False
        Me.PrPerQ.zCaption = "Prezzi per scaglioni di quantità"
        Me.PrPerQ.zColoreBlu = False
        Me.PrPerQ.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrPerQ.zLunLabel = 100
        Me.PrPerQ.zMaiuscolo = False
        Me.PrPerQ.zMaxDecimali = -1
        Me.PrPerQ.zMaxLength = 32767
        Me.PrPerQ.zMultiLine = False
        Me.PrPerQ.zNomeCampoField = ""
        Me.PrPerQ.zNumDecimali = 2
        Me.PrPerQ.zPriorita = 0
        Me.PrPerQ.zRsData = "TaRigheX"
        Me.PrPerQ.zTipo = GetType(Boolean)
        Me.PrPerQ.zToolTipDescrizione = Nothing
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label6.Location = New System.Drawing.Point(281, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 729
        Me.Label6.Text = "pr.prec."
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label7.Location = New System.Drawing.Point(281, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 729
        Me.Label7.Text = "pr.prec."
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label11.Location = New System.Drawing.Point(283, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 728
        Me.Label11.Text = "data agg."
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'pChiudiRiga
        '
        Me.pChiudiRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiRiga.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRiga.Location = New System.Drawing.Point(743, 7)
        Me.pChiudiRiga.Name = "pChiudiRiga"
        Me.pChiudiRiga.Size = New System.Drawing.Size(21, 21)
        Me.pChiudiRiga.TabIndex = 727
        Me.pChiudiRiga.Text = "X"
        Me.pChiudiRiga.UseVisualStyleBackColor = True
        '
        'PrPrec
        '
        Me.PrPrec.BackColor = System.Drawing.Color.Transparent
        Me.PrPrec.Location = New System.Drawing.Point(282, 147)
        Me.PrPrec.Name = "PrPrec"
        Me.PrPrec.Size = New System.Drawing.Size(58, 18)
        Me.PrPrec.TabIndex = 726
        Me.PrPrec.Value = ""
        Me.PrPrec.zAllineaDx = True
        Me.PrPrec.zCaption = "Prezzo prec."
        Me.PrPrec.zColoreBlu = False
        Me.PrPrec.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.PrPrec.zLunLabel = 0
        Me.PrPrec.zMaiuscolo = False
        Me.PrPrec.zMaxDecimali = 5
        Me.PrPrec.zMaxLength = 32767
        Me.PrPrec.zMultiLine = False
        Me.PrPrec.zNomeCampoField = ""
        Me.PrPrec.zNumDecimali = 0
        Me.PrPrec.zPriorita = 0
        Me.PrPrec.zRsData = "TaRigheX"
        Me.PrPrec.zTipo = GetType(String)
        Me.PrPrec.zToolTipDescrizione = Nothing
        '
        'DtAgg
        '
        Me.DtAgg.BackColor = System.Drawing.Color.Transparent
        Me.DtAgg.Location = New System.Drawing.Point(282, 112)
        Me.DtAgg.Name = "DtAgg"
        Me.DtAgg.Size = New System.Drawing.Size(53, 18)
        Me.DtAgg.TabIndex = 330
        Me.DtAgg.Value = ""
        Me.DtAgg.zAllineaDx = False
        Me.DtAgg.zCaption = "data agg. prezzo"
        Me.DtAgg.zColoreBlu = False
        Me.DtAgg.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.DtAgg.zLunLabel = 0
        Me.DtAgg.zMaiuscolo = False
        Me.DtAgg.zMaxDecimali = -1
        Me.DtAgg.zMaxLength = 32767
        Me.DtAgg.zMultiLine = False
        Me.DtAgg.zNomeCampoField = ""
        Me.DtAgg.zNumDecimali = 0
        Me.DtAgg.zPriorita = 0
        Me.DtAgg.zRsData = "TaRigheX"
        Me.DtAgg.zTipo = GetType(Date)
        Me.DtAgg.zToolTipDescrizione = Nothing
        '
        'Sc3
        '
        Me.Sc3.BackColor = System.Drawing.Color.Transparent
        Me.Sc3.Location = New System.Drawing.Point(417, 35)
        Me.Sc3.Name = "Sc3"
        Me.Sc3.Size = New System.Drawing.Size(32, 23)
        Me.Sc3.TabIndex = 329
        Me.Sc3.Value = ""
        Me.Sc3.zAllineaDx = False
        Me.Sc3.zCaption = "Sc3"
        Me.Sc3.zColoreBlu = False
        Me.Sc3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Sc3.zLunLabel = 0
        Me.Sc3.zMaiuscolo = False
        Me.Sc3.zMaxDecimali = -1
        Me.Sc3.zMaxLength = 32767
        Me.Sc3.zMultiLine = False
        Me.Sc3.zNomeCampoField = ""
        Me.Sc3.zNumDecimali = 0
        Me.Sc3.zPriorita = 0
        Me.Sc3.zRsData = "TaRigheX"
        Me.Sc3.zTipo = GetType(String)
        Me.Sc3.zToolTipDescrizione = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(259, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 328
        Me.Label3.Text = "prezzo"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'IvaInclusa
        '
        Me.IvaInclusa.BackColor = System.Drawing.Color.Transparent
        Me.IvaInclusa.Location = New System.Drawing.Point(699, 40)
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Size = New System.Drawing.Size(75, 18)
        Me.IvaInclusa.TabIndex = 327
        Me.IvaInclusa.Value = ""
        Me.IvaInclusa.Visible = False
        Me.IvaInclusa.zAllineaDx = False
        Me.IvaInclusa.zCaption = "Iva inclusa"
        Me.IvaInclusa.zColoreBlu = False
        Me.IvaInclusa.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.IvaInclusa.zLunLabel = 100
        Me.IvaInclusa.zMaiuscolo = False
        Me.IvaInclusa.zMaxDecimali = -1
        Me.IvaInclusa.zMaxLength = 32767
        Me.IvaInclusa.zMultiLine = False
        Me.IvaInclusa.zNomeCampoField = Nothing
        Me.IvaInclusa.zNumDecimali = 2
        Me.IvaInclusa.zPriorita = 0
        Me.IvaInclusa.zRsData = "TaRigheX"
        Me.IvaInclusa.zTipo = GetType(Boolean)
        Me.IvaInclusa.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 17)
        Me.Label1.TabIndex = 324
        Me.Label1.Text = "codice                          riferim.cli/forn                          %s" & _
    "conti          %provv"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(9, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "descrizione alternativa"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Provv
        '
        Me.Provv.BackColor = System.Drawing.Color.Transparent
        Me.Provv.Location = New System.Drawing.Point(455, 35)
        Me.Provv.Name = "Provv"
        Me.Provv.Size = New System.Drawing.Size(31, 23)
        Me.Provv.TabIndex = 325
        Me.Provv.Value = ""
        Me.Provv.zAllineaDx = False
        Me.Provv.zCaption = "Provv"
        Me.Provv.zColoreBlu = False
        Me.Provv.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Provv.zLunLabel = 0
        Me.Provv.zMaiuscolo = False
        Me.Provv.zMaxDecimali = -1
        Me.Provv.zMaxLength = 32767
        Me.Provv.zMultiLine = False
        Me.Provv.zNomeCampoField = ""
        Me.Provv.zNumDecimali = 0
        Me.Provv.zPriorita = 0
        Me.Provv.zRsData = "TaRigheX"
        Me.Provv.zTipo = GetType(String)
        Me.Provv.zToolTipDescrizione = Nothing
        '
        'LabelDescr
        '
        Me.LabelDescr.Location = New System.Drawing.Point(12, 62)
        Me.LabelDescr.Name = "LabelDescr"
        Me.LabelDescr.Size = New System.Drawing.Size(282, 34)
        Me.LabelDescr.TabIndex = 323
        Me.LabelDescr.zBackColor = System.Drawing.Color.Moccasin
        Me.LabelDescr.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.LabelDescr.zText = "Label1"
        Me.LabelDescr.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'DescrizioneRiga
        '
        Me.DescrizioneRiga.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneRiga.Location = New System.Drawing.Point(11, 115)
        Me.DescrizioneRiga.Name = "DescrizioneRiga"
        Me.DescrizioneRiga.Size = New System.Drawing.Size(264, 41)
        Me.DescrizioneRiga.TabIndex = 322
        Me.DescrizioneRiga.Value = ""
        Me.DescrizioneRiga.zAllineaDx = False
        Me.DescrizioneRiga.zCaption = "Descrizione (se inserita appare sulle fatture in altrenativa a quella in anagraf" & _
    "ica)"
        Me.DescrizioneRiga.zColoreBlu = False
        Me.DescrizioneRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.DescrizioneRiga.zLunLabel = 0
        Me.DescrizioneRiga.zMaiuscolo = False
        Me.DescrizioneRiga.zMaxDecimali = -1
        Me.DescrizioneRiga.zMaxLength = 32767
        Me.DescrizioneRiga.zMultiLine = True
        Me.DescrizioneRiga.zNomeCampoField = "Descrizione"
        Me.DescrizioneRiga.zNumDecimali = 2
        Me.DescrizioneRiga.zPriorita = 0
        Me.DescrizioneRiga.zRsData = "TaRigheX"
        Me.DescrizioneRiga.zTipo = GetType(String)
        Me.DescrizioneRiga.zToolTipDescrizione = Nothing
        '
        'Sc2
        '
        Me.Sc2.BackColor = System.Drawing.Color.Transparent
        Me.Sc2.Location = New System.Drawing.Point(379, 35)
        Me.Sc2.Name = "Sc2"
        Me.Sc2.Size = New System.Drawing.Size(37, 23)
        Me.Sc2.TabIndex = 321
        Me.Sc2.Value = ""
        Me.Sc2.zAllineaDx = False
        Me.Sc2.zCaption = "Sc2"
        Me.Sc2.zColoreBlu = False
        Me.Sc2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Sc2.zLunLabel = 0
        Me.Sc2.zMaiuscolo = False
        Me.Sc2.zMaxDecimali = -1
        Me.Sc2.zMaxLength = 32767
        Me.Sc2.zMultiLine = False
        Me.Sc2.zNomeCampoField = ""
        Me.Sc2.zNumDecimali = 0
        Me.Sc2.zPriorita = 0
        Me.Sc2.zRsData = "TaRigheX"
        Me.Sc2.zTipo = GetType(String)
        Me.Sc2.zToolTipDescrizione = Nothing
        '
        'Sc1
        '
        Me.Sc1.BackColor = System.Drawing.Color.Transparent
        Me.Sc1.Location = New System.Drawing.Point(341, 35)
        Me.Sc1.Name = "Sc1"
        Me.Sc1.Size = New System.Drawing.Size(37, 23)
        Me.Sc1.TabIndex = 320
        Me.Sc1.Value = ""
        Me.Sc1.zAllineaDx = False
        Me.Sc1.zCaption = "sc.%"
        Me.Sc1.zColoreBlu = False
        Me.Sc1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Sc1.zLunLabel = 0
        Me.Sc1.zMaiuscolo = False
        Me.Sc1.zMaxDecimali = -1
        Me.Sc1.zMaxLength = 32767
        Me.Sc1.zMultiLine = False
        Me.Sc1.zNomeCampoField = ""
        Me.Sc1.zNumDecimali = 0
        Me.Sc1.zPriorita = 0
        Me.Sc1.zRsData = "TaRigheX"
        Me.Sc1.zTipo = GetType(String)
        Me.Sc1.zToolTipDescrizione = Nothing
        '
        'Prezzo
        '
        Me.Prezzo.BackColor = System.Drawing.Color.Transparent
        Me.Prezzo.Location = New System.Drawing.Point(260, 35)
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Size = New System.Drawing.Size(75, 23)
        Me.Prezzo.TabIndex = 319
        Me.Prezzo.Value = ""
        Me.Prezzo.zAllineaDx = False
        Me.Prezzo.zCaption = "Prezzo"
        Me.Prezzo.zColoreBlu = False
        Me.Prezzo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Prezzo.zLunLabel = 0
        Me.Prezzo.zMaiuscolo = False
        Me.Prezzo.zMaxDecimali = 5
        Me.Prezzo.zMaxLength = 32767
        Me.Prezzo.zMultiLine = False
        Me.Prezzo.zNomeCampoField = ""
        Me.Prezzo.zNumDecimali = 0
        Me.Prezzo.zPriorita = 0
        Me.Prezzo.zRsData = "TaRigheX"
        Me.Prezzo.zTipo = GetType(String)
        Me.Prezzo.zToolTipDescrizione = Nothing
        '
        'CodPrCli
        '
        Me.CodPrCli.BackColor = System.Drawing.Color.Transparent
        Me.CodPrCli.Location = New System.Drawing.Point(157, 35)
        Me.CodPrCli.Name = "CodPrCli"
        Me.CodPrCli.Size = New System.Drawing.Size(97, 23)
        Me.CodPrCli.TabIndex = 318
        Me.CodPrCli.Value = ""
        Me.CodPrCli.zAllineaDx = False
        Me.CodPrCli.zCaption = "Riferimento cliente"
        Me.CodPrCli.zColoreBlu = False
        Me.CodPrCli.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodPrCli.zLunLabel = 0
        Me.CodPrCli.zMaiuscolo = True
        Me.CodPrCli.zMaxDecimali = 5
        Me.CodPrCli.zMaxLength = 32767
        Me.CodPrCli.zMultiLine = False
        Me.CodPrCli.zNomeCampoField = ""
        Me.CodPrCli.zNumDecimali = 0
        Me.CodPrCli.zPriorita = 0
        Me.CodPrCli.zRsData = "TaRigheX"
        Me.CodPrCli.zTipo = GetType(String)
        Me.CodPrCli.zToolTipDescrizione = Nothing
        '
        'CodiceRiga
        '
        Me.CodiceRiga.BackColor = System.Drawing.Color.Transparent
        Me.CodiceRiga.Location = New System.Drawing.Point(12, 35)
        Me.CodiceRiga.Name = "CodiceRiga"
        Me.CodiceRiga.Size = New System.Drawing.Size(139, 23)
        Me.CodiceRiga.TabIndex = 317
        Me.CodiceRiga.Value = ""
        Me.CodiceRiga.zAllineaDx = False
        Me.CodiceRiga.zCaption = "Codice"
        Me.CodiceRiga.zColoreBlu = False
        Me.CodiceRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodiceRiga.zEsceAncheSeNonEsiste = False
        Me.CodiceRiga.zEventoBinocolo = False
        Me.CodiceRiga.zINIfile = ""
        Me.CodiceRiga.zLunCod = 100
        Me.CodiceRiga.zLunLabel = 0
        Me.CodiceRiga.zMaiuscolo = True
        Me.CodiceRiga.zMaxLength = 32767
        Me.CodiceRiga.zNomeCampoDescr = "descrizione"
        Me.CodiceRiga.zNomeCampoDescr1 = ""
        Me.CodiceRiga.zNomeCampoField = ""
        Me.CodiceRiga.zNomeCampoIngresso = "Cod"
        Me.CodiceRiga.zObbligatorio = False
        Me.CodiceRiga.zOrderBy = "Cod"
        Me.CodiceRiga.zOrdineDescrescente = False
        Me.CodiceRiga.zPriorita = 0
        Me.CodiceRiga.zRecordSource = "Select * from zCodiciRiga"
        Me.CodiceRiga.zRsData = "TaRigheX"
        Me.CodiceRiga.zSt = Nothing
        Me.CodiceRiga.zTipo = Nothing
        Me.CodiceRiga.zTitolo = "Ricerca prodotti e servizi per fatturazione"
        Me.CodiceRiga.zToolTipDescrizione = Nothing
        Me.CodiceRiga.zTrePt = True
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(376, 129)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(91, 27)
        Me.pEliminaRigaX.TabIndex = 41
        Me.pEliminaRigaX.Text = "Elimina indirizzo"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.EliminaRiga
        Me.pEliminaRigaX.zTred = False
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(364, 99)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(111, 25)
        Me.PConfermaRigaX.TabIndex = 40
        Me.PConfermaRigaX.Text = "Conferma indirizzo"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Aggiorna
        Me.PConfermaRigaX.zTred = False
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(699, 8)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(32, 20)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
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
        'FrameVariazPrezzi
        '
        Me.FrameVariazPrezzi.Controls.Add(Me.pRipristina)
        Me.FrameVariazPrezzi.Controls.Add(Me.Button2)
        Me.FrameVariazPrezzi.Controls.Add(Me.LabelMultiLine6)
        Me.FrameVariazPrezzi.Controls.Add(Me.pConfermaVariazPrezzi)
        Me.FrameVariazPrezzi.Controls.Add(Me.Perc)
        Me.FrameVariazPrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVariazPrezzi.Location = New System.Drawing.Point(368, 423)
        Me.FrameVariazPrezzi.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameVariazPrezzi.Name = "FrameVariazPrezzi"
        Me.FrameVariazPrezzi.Size = New System.Drawing.Size(445, 94)
        Me.FrameVariazPrezzi.TabIndex = 221
        Me.FrameVariazPrezzi.zCaption = "Variazione automatica prezzi"
        Me.FrameVariazPrezzi.zColore = System.Drawing.Color.Transparent
        Me.FrameVariazPrezzi.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameVariazPrezzi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVariazPrezzi.zSpessoreBordo = 1
        Me.FrameVariazPrezzi.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameVariazPrezzi.zTred = False
        '
        'pRipristina
        '
        Me.pRipristina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRipristina.ForeColor = System.Drawing.Color.Blue
        Me.pRipristina.Location = New System.Drawing.Point(12, 63)
        Me.pRipristina.Name = "pRipristina"
        Me.pRipristina.Size = New System.Drawing.Size(169, 22)
        Me.pRipristina.TabIndex = 727
        Me.pRipristina.Text = "Ripristina prezzo precedente"
        Me.pRipristina.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Location = New System.Drawing.Point(425, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(17, 20)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LabelMultiLine6
        '
        Me.LabelMultiLine6.AutoScroll = True
        Me.LabelMultiLine6.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelMultiLine6.Location = New System.Drawing.Point(187, 11)
        Me.LabelMultiLine6.Name = "LabelMultiLine6"
        Me.LabelMultiLine6.Size = New System.Drawing.Size(255, 75)
        Me.LabelMultiLine6.TabIndex = 726
        Me.LabelMultiLine6.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.LabelMultiLine6.zText = resources.GetString("LabelMultiLine6.zText")
        Me.LabelMultiLine6.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'pConfermaVariazPrezzi
        '
        Me.pConfermaVariazPrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaVariazPrezzi.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaVariazPrezzi.Location = New System.Drawing.Point(12, 37)
        Me.pConfermaVariazPrezzi.Name = "pConfermaVariazPrezzi"
        Me.pConfermaVariazPrezzi.Size = New System.Drawing.Size(169, 22)
        Me.pConfermaVariazPrezzi.TabIndex = 220
        Me.pConfermaVariazPrezzi.Text = "Conferma aumento prezzi"
        Me.pConfermaVariazPrezzi.UseVisualStyleBackColor = True
        '
        'Perc
        '
        Me.Perc.BackColor = System.Drawing.Color.Transparent
        Me.Perc.Location = New System.Drawing.Point(12, 13)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(114, 24)
        Me.Perc.TabIndex = 101
        Me.Perc.Value = ""
        Me.Perc.zAllineaDx = False
        Me.Perc.zCaption = "% aumento "
        Me.Perc.zColoreBlu = False
        Me.Perc.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Perc.zLunLabel = 70
        Me.Perc.zMaiuscolo = True
        Me.Perc.zMaxDecimali = 2
        Me.Perc.zMaxLength = 32767
        Me.Perc.zMultiLine = False
        Me.Perc.zNomeCampoField = ""
        Me.Perc.zNumDecimali = 0
        Me.Perc.zPriorita = 0
        Me.Perc.zRsData = ""
        Me.Perc.zTipo = GetType(Decimal)
        Me.Perc.zToolTipDescrizione = Nothing
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(157, 458)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(204, 22)
        Me.Button1.TabIndex = 220
        Me.Button1.Text = "Funzioni automatiche personate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pVariazionePrezzi
        '
        Me.pVariazionePrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVariazionePrezzi.ForeColor = System.Drawing.Color.Blue
        Me.pVariazionePrezzi.Location = New System.Drawing.Point(157, 430)
        Me.pVariazionePrezzi.Name = "pVariazionePrezzi"
        Me.pVariazionePrezzi.Size = New System.Drawing.Size(204, 22)
        Me.pVariazionePrezzi.TabIndex = 219
        Me.pVariazionePrezzi.Text = "Variazione automatica prezzi"
        Me.pVariazionePrezzi.UseVisualStyleBackColor = True
        '
        'Predef
        '
        Me.Predef.BackColor = System.Drawing.Color.Transparent
        Me.Predef.Location = New System.Drawing.Point(580, 3)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(75, 23)
        Me.Predef.TabIndex = 218
        Me.Predef.Value = ""
        Me.Predef.Visible = False
        Me.Predef.zAllineaDx = False
        Me.Predef.zCaption = "Predef"
        Me.Predef.zColoreBlu = False
        Me.Predef.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Enabled = False
        Me.CFP.Location = New System.Drawing.Point(468, 17)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(83, 27)
        Me.CFP.TabIndex = 217
        Me.CFP.Value = ""
        Me.CFP.Visible = False
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "RtCombo"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.CFP.zLunLabel = 59
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = "TaInte"
        Me.CFP.zT1Invisible = True
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.AutoSize = True
        Me.PNuovaRigaX.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(21, 397)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(130, 27)
        Me.PNuovaRigaX.TabIndex = 39
        Me.PNuovaRigaX.Text = "Nuovo prodotto"
        Me.PNuovaRigaX.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.NuovaRiga
        Me.PNuovaRigaX.zTred = False
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(11, 103)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(818, 288)
        Me.GrigliaRigheX.TabIndex = 41
        Me.GrigliaRigheX.zAbilitaCerca = True
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = Nothing
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSpessoreBordo = 0
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(775, 7)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(87, 39, 87, 39)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(54, 54)
        Me.ArcDoc1.TabIndex = 213
        Me.ArcDoc1.TabStop = False
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(16, 27)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 120
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp2.zFileDaAprire = "zListini-McHelp.html#Dati"
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(651, 3)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 70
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
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(21, 73)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(167, 24)
        Me.Cod.TabIndex = 100
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice listino"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Cod.zLunLabel = 90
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
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(194, 73)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(401, 24)
        Me.Descrizione.TabIndex = 101
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        'McTabPage1
        '
        Me.McTabPage1.Location = New System.Drawing.Point(2, 2)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(846, 531)
        Me.McTabPage1.TabIndex = 2
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "xxx"
        Me.McTabPage1.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.Frame4)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(846, 531)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "xxx"
        Me.TabDati2.zVisible = True
        '
        'Frame4
        '
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(4, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(924, 511)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "dati per registrazione ed emissione fatture"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.Frame4.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Controls.Add(Me.CFPX)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(859, 566)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 18)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(404, 40)
        Me.McHelp1.TabIndex = 59
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = "zListini-McHelp.html"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Soggetto)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.GrigliaSoggettiConListino)
        Me.Frame3.Controls.Add(Me.btnVisualizza)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(13, 209)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(674, 283)
        Me.Frame3.TabIndex = 5
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'Soggetto
        '
        Me.Soggetto.BackColor = System.Drawing.Color.Transparent
        Me.Soggetto.Location = New System.Drawing.Point(15, 100)
        Me.Soggetto.Name = "Soggetto"
        Me.Soggetto.Size = New System.Drawing.Size(457, 24)
        Me.Soggetto.TabIndex = 726
        Me.Soggetto.Value = ""
        Me.Soggetto.zAllineaDx = False
        Me.Soggetto.zCaption = "Assegno il listino al soggetto"
        Me.Soggetto.zColoreBlu = False
        Me.Soggetto.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Soggetto.zEsceAncheSeNonEsiste = False
        Me.Soggetto.zEventoBinocolo = False
        Me.Soggetto.zINIfile = ""
        Me.Soggetto.zLunCod = 80
        Me.Soggetto.zLunLabel = 160
        Me.Soggetto.zMaiuscolo = True
        Me.Soggetto.zMaxLength = 32767
        Me.Soggetto.zNomeCampoDescr = "RagSoc1"
        Me.Soggetto.zNomeCampoDescr1 = ""
        Me.Soggetto.zNomeCampoField = ""
        Me.Soggetto.zNomeCampoIngresso = "cod"
        Me.Soggetto.zObbligatorio = False
        Me.Soggetto.zOrderBy = "cod"
        Me.Soggetto.zOrdineDescrescente = False
        Me.Soggetto.zPriorita = 0
        Me.Soggetto.zRecordSource = ""
        Me.Soggetto.zRsData = ""
        Me.Soggetto.zSt = Nothing
        Me.Soggetto.zTipo = GetType(String)
        Me.Soggetto.zTitolo = ""
        Me.Soggetto.zToolTipDescrizione = Nothing
        Me.Soggetto.zTrePt = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(370, 20)
        Me.Label4.TabIndex = 532
        Me.Label4.Text = "Soggetti ai quali è attribuito il listino"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'GrigliaSoggettiConListino
        '
        Me.GrigliaSoggettiConListino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSoggettiConListino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrigliaSoggettiConListino.Location = New System.Drawing.Point(12, 155)
        Me.GrigliaSoggettiConListino.Name = "GrigliaSoggettiConListino"
        Me.GrigliaSoggettiConListino.Size = New System.Drawing.Size(370, 113)
        Me.GrigliaSoggettiConListino.TabIndex = 531
        Me.GrigliaSoggettiConListino.zAbilitaCerca = True
        Me.GrigliaSoggettiConListino.zAbilitaFiltra = False
        Me.GrigliaSoggettiConListino.zAdattaColonneAlTitolo = False
        Me.GrigliaSoggettiConListino.zAlternateColor = False
        Me.GrigliaSoggettiConListino.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaSoggettiConListino.zCaption = ""
        Me.GrigliaSoggettiConListino.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaSoggettiConListino.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSoggettiConListino.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSoggettiConListino.zNomeCampoIngresso = Nothing
        Me.GrigliaSoggettiConListino.ZOrderBy = Nothing
        Me.GrigliaSoggettiConListino.zOrdineDescrescente = False
        Me.GrigliaSoggettiConListino.ZRecordSource = Nothing
        Me.GrigliaSoggettiConListino.zSpessoreBordo = 0
        Me.GrigliaSoggettiConListino.ZTabTemp = ""
        Me.GrigliaSoggettiConListino.zTred = False
        Me.GrigliaSoggettiConListino.zValoreIniziale = Nothing
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizza.ForeColor = System.Drawing.Color.Blue
        Me.btnVisualizza.Location = New System.Drawing.Point(120, 52)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(262, 25)
        Me.btnVisualizza.TabIndex = 530
        Me.btnVisualizza.Text = "Visualizza/stampa/esporta listino"
        Me.btnVisualizza.UseVisualStyleBackColor = True
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 13)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(592, 24)
        Me.Rt1.TabIndex = 6
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice listino"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo1
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 90
        Me.Rt1.zLunLabel = 100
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
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 44)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'CFPX
        '
        Me.CFPX.BackColor = System.Drawing.Color.Transparent
        Me.CFPX.Location = New System.Drawing.Point(13, 89)
        Me.CFPX.Name = "CFPX"
        Me.CFPX.Size = New System.Drawing.Size(411, 27)
        Me.CFPX.TabIndex = 2
        Me.CFPX.Value = ""
        Me.CFPX.zAllineaDx = False
        Me.CFPX.zCaption = "Selezionare CLIENTI o FORNITORI"
        Me.CFPX.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo1
        Me.CFPX.zLunLabel = 250
        Me.CFPX.zNomeCampoField = "CFP"
        Me.CFPX.zPriorita = 0
        Me.CFPX.zRecordSource = "select * from CFP Where Tutti=0 and cod<>'P'"
        Me.CFPX.zRsData = ""
        Me.CFPX.zT1Invisible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(13, 132)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(674, 51)
        Me.Frame1.TabIndex = 3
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
        Me.PNuovo.Location = New System.Drawing.Point(7, 12)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 4
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuova
        Me.PNuovo.zTred = False
        '
        'Q07
        '
        Me.Q07.BackColor = System.Drawing.Color.Transparent
        Me.Q07.Location = New System.Drawing.Point(6, 150)
        Me.Q07.Name = "Q07"
        Me.Q07.Size = New System.Drawing.Size(44, 23)
        Me.Q07.TabIndex = 342
        Me.Q07.Value = ""
        Me.Q07.zAllineaDx = False
        Me.Q07.zCaption = "Q07"
        Me.Q07.zColoreBlu = False
        Me.Q07.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q07.zLunLabel = 0
        Me.Q07.zMaiuscolo = False
        Me.Q07.zMaxDecimali = 0
        Me.Q07.zMaxLength = 32767
        Me.Q07.zMultiLine = False
        Me.Q07.zNomeCampoField = ""
        Me.Q07.zNumDecimali = 0
        Me.Q07.zPriorita = 0
        Me.Q07.zRsData = "TaRigheX"
        Me.Q07.zTipo = GetType(Decimal)
        Me.Q07.zToolTipDescrizione = Nothing
        '
        'PrezzoQ07
        '
        Me.PrezzoQ07.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ07.Location = New System.Drawing.Point(72, 150)
        Me.PrezzoQ07.Name = "PrezzoQ07"
        Me.PrezzoQ07.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ07.TabIndex = 341
        Me.PrezzoQ07.Value = ""
        Me.PrezzoQ07.zAllineaDx = False
        Me.PrezzoQ07.zCaption = "PrezzoQ07"
        Me.PrezzoQ07.zColoreBlu = False
        Me.PrezzoQ07.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ07.zLunLabel = 0
        Me.PrezzoQ07.zMaiuscolo = False
        Me.PrezzoQ07.zMaxDecimali = 3
        Me.PrezzoQ07.zMaxLength = 32767
        Me.PrezzoQ07.zMultiLine = False
        Me.PrezzoQ07.zNomeCampoField = ""
        Me.PrezzoQ07.zNumDecimali = 0
        Me.PrezzoQ07.zPriorita = 0
        Me.PrezzoQ07.zRsData = "TaRigheX"
        Me.PrezzoQ07.zTipo = GetType(Decimal)
        Me.PrezzoQ07.zToolTipDescrizione = Nothing
        '
        'Q08
        '
        Me.Q08.BackColor = System.Drawing.Color.Transparent
        Me.Q08.Location = New System.Drawing.Point(6, 172)
        Me.Q08.Name = "Q08"
        Me.Q08.Size = New System.Drawing.Size(44, 23)
        Me.Q08.TabIndex = 344
        Me.Q08.Value = ""
        Me.Q08.zAllineaDx = False
        Me.Q08.zCaption = "Q08"
        Me.Q08.zColoreBlu = False
        Me.Q08.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q08.zLunLabel = 0
        Me.Q08.zMaiuscolo = False
        Me.Q08.zMaxDecimali = 0
        Me.Q08.zMaxLength = 32767
        Me.Q08.zMultiLine = False
        Me.Q08.zNomeCampoField = ""
        Me.Q08.zNumDecimali = 0
        Me.Q08.zPriorita = 0
        Me.Q08.zRsData = "TaRigheX"
        Me.Q08.zTipo = GetType(Decimal)
        Me.Q08.zToolTipDescrizione = Nothing
        '
        'PrezzoQ09
        '
        Me.PrezzoQ09.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ09.Location = New System.Drawing.Point(72, 194)
        Me.PrezzoQ09.Name = "PrezzoQ09"
        Me.PrezzoQ09.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ09.TabIndex = 343
        Me.PrezzoQ09.Value = ""
        Me.PrezzoQ09.zAllineaDx = False
        Me.PrezzoQ09.zCaption = "PrezzoQ09"
        Me.PrezzoQ09.zColoreBlu = False
        Me.PrezzoQ09.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ09.zLunLabel = 0
        Me.PrezzoQ09.zMaiuscolo = False
        Me.PrezzoQ09.zMaxDecimali = 3
        Me.PrezzoQ09.zMaxLength = 32767
        Me.PrezzoQ09.zMultiLine = False
        Me.PrezzoQ09.zNomeCampoField = ""
        Me.PrezzoQ09.zNumDecimali = 0
        Me.PrezzoQ09.zPriorita = 0
        Me.PrezzoQ09.zRsData = "TaRigheX"
        Me.PrezzoQ09.zTipo = GetType(Decimal)
        Me.PrezzoQ09.zToolTipDescrizione = Nothing
        '
        'Q09
        '
        Me.Q09.BackColor = System.Drawing.Color.Transparent
        Me.Q09.Location = New System.Drawing.Point(6, 194)
        Me.Q09.Name = "Q09"
        Me.Q09.Size = New System.Drawing.Size(44, 23)
        Me.Q09.TabIndex = 346
        Me.Q09.Value = ""
        Me.Q09.zAllineaDx = False
        Me.Q09.zCaption = "Q09"
        Me.Q09.zColoreBlu = False
        Me.Q09.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q09.zLunLabel = 0
        Me.Q09.zMaiuscolo = False
        Me.Q09.zMaxDecimali = 0
        Me.Q09.zMaxLength = 32767
        Me.Q09.zMultiLine = False
        Me.Q09.zNomeCampoField = ""
        Me.Q09.zNumDecimali = 0
        Me.Q09.zPriorita = 0
        Me.Q09.zRsData = "TaRigheX"
        Me.Q09.zTipo = GetType(Decimal)
        Me.Q09.zToolTipDescrizione = Nothing
        '
        'PrezzoQ08
        '
        Me.PrezzoQ08.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ08.Location = New System.Drawing.Point(72, 172)
        Me.PrezzoQ08.Name = "PrezzoQ08"
        Me.PrezzoQ08.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ08.TabIndex = 345
        Me.PrezzoQ08.Value = ""
        Me.PrezzoQ08.zAllineaDx = False
        Me.PrezzoQ08.zCaption = "PrezzoQ08"
        Me.PrezzoQ08.zColoreBlu = False
        Me.PrezzoQ08.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ08.zLunLabel = 0
        Me.PrezzoQ08.zMaiuscolo = False
        Me.PrezzoQ08.zMaxDecimali = 3
        Me.PrezzoQ08.zMaxLength = 32767
        Me.PrezzoQ08.zMultiLine = False
        Me.PrezzoQ08.zNomeCampoField = ""
        Me.PrezzoQ08.zNumDecimali = 0
        Me.PrezzoQ08.zPriorita = 0
        Me.PrezzoQ08.zRsData = "TaRigheX"
        Me.PrezzoQ08.zTipo = GetType(Decimal)
        Me.PrezzoQ08.zToolTipDescrizione = Nothing
        '
        'Q10
        '
        Me.Q10.BackColor = System.Drawing.Color.Transparent
        Me.Q10.Location = New System.Drawing.Point(6, 216)
        Me.Q10.Name = "Q10"
        Me.Q10.Size = New System.Drawing.Size(44, 23)
        Me.Q10.TabIndex = 348
        Me.Q10.Value = ""
        Me.Q10.zAllineaDx = False
        Me.Q10.zCaption = "Q10"
        Me.Q10.zColoreBlu = False
        Me.Q10.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.Q10.zLunLabel = 0
        Me.Q10.zMaiuscolo = False
        Me.Q10.zMaxDecimali = 0
        Me.Q10.zMaxLength = 32767
        Me.Q10.zMultiLine = False
        Me.Q10.zNomeCampoField = ""
        Me.Q10.zNumDecimali = 0
        Me.Q10.zPriorita = 0
        Me.Q10.zRsData = "TaRigheX"
        Me.Q10.zTipo = GetType(Decimal)
        Me.Q10.zToolTipDescrizione = Nothing
        '
        'PrezzoQ10
        '
        Me.PrezzoQ10.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ10.Location = New System.Drawing.Point(72, 216)
        Me.PrezzoQ10.Name = "PrezzoQ10"
        Me.PrezzoQ10.Size = New System.Drawing.Size(69, 23)
        Me.PrezzoQ10.TabIndex = 347
        Me.PrezzoQ10.Value = ""
        Me.PrezzoQ10.zAllineaDx = False
        Me.PrezzoQ10.zCaption = "PrezzoQ10"
        Me.PrezzoQ10.zColoreBlu = False
        Me.PrezzoQ10.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo2
        Me.PrezzoQ10.zLunLabel = 0
        Me.PrezzoQ10.zMaiuscolo = False
        Me.PrezzoQ10.zMaxDecimali = 3
        Me.PrezzoQ10.zMaxLength = 32767
        Me.PrezzoQ10.zMultiLine = False
        Me.PrezzoQ10.zNomeCampoField = ""
        Me.PrezzoQ10.zNumDecimali = 0
        Me.PrezzoQ10.zPriorita = 0
        Me.PrezzoQ10.zRsData = "TaRigheX"
        Me.PrezzoQ10.zTipo = GetType(Decimal)
        Me.PrezzoQ10.zToolTipDescrizione = Nothing
        '
        'zListini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 594)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.MaximizeBox = False
        Me.Name = "zListini"
        Me.Tag = "NOTAB"
        Me.Text = Tabe
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame99.ResumeLayout(False)
        Me.Frame99.PerformLayout()
        Me.FrameRigaX.ResumeLayout(False)
        Me.FrameRigaX.PerformLayout()
        Me.PanelPrPerQ.ResumeLayout(False)
        Me.PanelPrPerQ.PerformLayout()
        Me.FrameVariazPrezzi.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
