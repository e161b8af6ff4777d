<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StuazioneOrdini
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla usando l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StuazioneOrdini))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.AncheEstremiConsegne = New BrariZa.iDatiText()
        Me.LabelImpostazioniTipoDoc = New BrariZa.LabelMultiLine()
        Me.TipoDocX = New BrariZa.Rt()
        Me.AncheOrdiniSaldati = New BrariZa.iDatiText()
        Me.AnchePrezzi = New BrariZa.iDatiText()
        Me.DatiSuUnicaRiga = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.DaConto = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.pTuttiCF = New System.Windows.Forms.Button()
        Me.DaDtConsPrev = New BrariZa.iDatiText()
        Me.AaDtConsPrev = New BrariZa.iDatiText()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TotDaConsPerProdotto = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(34, 206)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(166, 21)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "A data ordine"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaData.zLunLabel = 110
        Me.AaData.zMaiuscolo = False
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = False
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(System.DateTime)
        Me.AaData.zToolTipDescrizione = Nothing
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(34, 183)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(166, 21)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Da data ordine"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaData.zLunLabel = 110
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(System.DateTime)
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(34, 236)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(538, 24)
        Me.DaProdotto.TabIndex = 56
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice prodotto"
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaProdotto.zEsceAncheSeNonEsiste = False
        Me.DaProdotto.zEventoBinocolo = False
        Me.DaProdotto.zINIfile = ""
        Me.DaProdotto.zLunCod = 100
        Me.DaProdotto.zLunLabel = 110
        Me.DaProdotto.zMaiuscolo = True
        Me.DaProdotto.zMaxLength = 32767
        Me.DaProdotto.zNomeCampoDescr = "Descrizione"
        Me.DaProdotto.zNomeCampoDescr1 = ""
        Me.DaProdotto.zNomeCampoField = "conto"
        Me.DaProdotto.zNomeCampoIngresso = "cod"
        Me.DaProdotto.zObbligatorio = False
        Me.DaProdotto.zOrderBy = "cod"
        Me.DaProdotto.zOrdineDescrescente = False
        Me.DaProdotto.zPriorita = 0
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.DaProdotto.zRsData = ""
        Me.DaProdotto.zSt = Nothing
        Me.DaProdotto.zTipo = GetType(String)
        Me.DaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.DaProdotto.zToolTipDescrizione = Nothing
        Me.DaProdotto.zTrePt = False
        '
        'AaProdotto
        '
        Me.AaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.AaProdotto.Location = New System.Drawing.Point(34, 261)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(538, 24)
        Me.AaProdotto.TabIndex = 70
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice prodotto"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaProdotto.zEsceAncheSeNonEsiste = False
        Me.AaProdotto.zEventoBinocolo = False
        Me.AaProdotto.zINIfile = ""
        Me.AaProdotto.zLunCod = 100
        Me.AaProdotto.zLunLabel = 110
        Me.AaProdotto.zMaiuscolo = True
        Me.AaProdotto.zMaxLength = 32767
        Me.AaProdotto.zNomeCampoDescr = "Descrizione"
        Me.AaProdotto.zNomeCampoDescr1 = ""
        Me.AaProdotto.zNomeCampoField = "conto"
        Me.AaProdotto.zNomeCampoIngresso = "cod"
        Me.AaProdotto.zObbligatorio = False
        Me.AaProdotto.zOrderBy = "cod"
        Me.AaProdotto.zOrdineDescrescente = False
        Me.AaProdotto.zPriorita = 0
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.AaProdotto.zRsData = ""
        Me.AaProdotto.zSt = Nothing
        Me.AaProdotto.zTipo = GetType(String)
        Me.AaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.AaProdotto.zToolTipDescrizione = Nothing
        Me.AaProdotto.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pTutti.Location = New System.Drawing.Point(108, 252)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(33, 15)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(143, 405)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(127, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.AggiungeRecord
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'AncheEstremiConsegne
        '
        Me.AncheEstremiConsegne.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiConsegne.Location = New System.Drawing.Point(34, 291)
        Me.AncheEstremiConsegne.Name = "AncheEstremiConsegne"
        Me.AncheEstremiConsegne.Size = New System.Drawing.Size(425, 21)
        Me.AncheEstremiConsegne.TabIndex = 718
        Me.AncheEstremiConsegne.Value = ""
        Me.AncheEstremiConsegne.zAllineaDx = False
        Me.AncheEstremiConsegne.zCaption = "Anche estremi documenti di scarico (ordini>ddt/fatture ed offerte>ordini)"
        Me.AncheEstremiConsegne.zColoreBlu = False
        Me.AncheEstremiConsegne.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AncheEstremiConsegne.zLunLabel = 100
        Me.AncheEstremiConsegne.zMaiuscolo = False
        Me.AncheEstremiConsegne.zMaxDecimali = -1
        Me.AncheEstremiConsegne.zMaxLength = 32767
        Me.AncheEstremiConsegne.zMultiLine = False
        Me.AncheEstremiConsegne.zNomeCampoField = Nothing
        Me.AncheEstremiConsegne.zNumDecimali = 2
        Me.AncheEstremiConsegne.zPriorita = 0
        Me.AncheEstremiConsegne.zRsData = ""
        Me.AncheEstremiConsegne.zTipo = GetType(Boolean)
        Me.AncheEstremiConsegne.zToolTipDescrizione = Nothing
        '
        'LabelImpostazioniTipoDoc
        '
        Me.LabelImpostazioniTipoDoc.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelImpostazioniTipoDoc.Location = New System.Drawing.Point(525, 12)
        Me.LabelImpostazioniTipoDoc.Name = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.Size = New System.Drawing.Size(285, 81)
        Me.LabelImpostazioniTipoDoc.TabIndex = 720
        Me.LabelImpostazioniTipoDoc.Visible = False
        Me.LabelImpostazioniTipoDoc.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelImpostazioniTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelImpostazioniTipoDoc.zText = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(34, 59)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(544, 24)
        Me.TipoDocX.TabIndex = 719
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.TipoDocX.zEsceAncheSeNonEsiste = False
        Me.TipoDocX.zEventoBinocolo = False
        Me.TipoDocX.zINIfile = ""
        Me.TipoDocX.zLunCod = 40
        Me.TipoDocX.zLunLabel = 115
        Me.TipoDocX.zMaiuscolo = True
        Me.TipoDocX.zMaxLength = 32767
        Me.TipoDocX.zNomeCampoDescr = "Descrizione"
        Me.TipoDocX.zNomeCampoDescr1 = ""
        Me.TipoDocX.zNomeCampoField = ""
        Me.TipoDocX.zNomeCampoIngresso = "Cod"
        Me.TipoDocX.zObbligatorio = True
        Me.TipoDocX.zOrderBy = "cod"
        Me.TipoDocX.zOrdineDescrescente = False
        Me.TipoDocX.zPriorita = 0
        Me.TipoDocX.zRecordSource = ""
        Me.TipoDocX.zRsData = ""
        Me.TipoDocX.zSt = Nothing
        Me.TipoDocX.zTipo = GetType(String)
        Me.TipoDocX.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.TipoDocX.zToolTipDescrizione = Nothing
        Me.TipoDocX.zTrePt = False
        '
        'AncheOrdiniSaldati
        '
        Me.AncheOrdiniSaldati.BackColor = System.Drawing.Color.Transparent
        Me.AncheOrdiniSaldati.Location = New System.Drawing.Point(34, 311)
        Me.AncheOrdiniSaldati.Name = "AncheOrdiniSaldati"
        Me.AncheOrdiniSaldati.Size = New System.Drawing.Size(347, 21)
        Me.AncheOrdiniSaldati.TabIndex = 723
        Me.AncheOrdiniSaldati.Value = ""
        Me.AncheOrdiniSaldati.zAllineaDx = False
        Me.AncheOrdiniSaldati.zCaption = "Anche ordini saldati"
        Me.AncheOrdiniSaldati.zColoreBlu = False
        Me.AncheOrdiniSaldati.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AncheOrdiniSaldati.zLunLabel = 100
        Me.AncheOrdiniSaldati.zMaiuscolo = False
        Me.AncheOrdiniSaldati.zMaxDecimali = -1
        Me.AncheOrdiniSaldati.zMaxLength = 32767
        Me.AncheOrdiniSaldati.zMultiLine = False
        Me.AncheOrdiniSaldati.zNomeCampoField = Nothing
        Me.AncheOrdiniSaldati.zNumDecimali = 2
        Me.AncheOrdiniSaldati.zPriorita = 0
        Me.AncheOrdiniSaldati.zRsData = ""
        Me.AncheOrdiniSaldati.zTipo = GetType(Boolean)
        Me.AncheOrdiniSaldati.zToolTipDescrizione = Nothing
        '
        'AnchePrezzi
        '
        Me.AnchePrezzi.BackColor = System.Drawing.Color.Transparent
        Me.AnchePrezzi.Location = New System.Drawing.Point(34, 332)
        Me.AnchePrezzi.Name = "AnchePrezzi"
        Me.AnchePrezzi.Size = New System.Drawing.Size(120, 21)
        Me.AnchePrezzi.TabIndex = 724
        Me.AnchePrezzi.Value = ""
        Me.AnchePrezzi.zAllineaDx = False
        Me.AnchePrezzi.zCaption = "Anche Prezzi"
        Me.AnchePrezzi.zColoreBlu = False
        Me.AnchePrezzi.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AnchePrezzi.zLunLabel = 100
        Me.AnchePrezzi.zMaiuscolo = False
        Me.AnchePrezzi.zMaxDecimali = -1
        Me.AnchePrezzi.zMaxLength = 32767
        Me.AnchePrezzi.zMultiLine = False
        Me.AnchePrezzi.zNomeCampoField = Nothing
        Me.AnchePrezzi.zNumDecimali = 2
        Me.AnchePrezzi.zPriorita = 0
        Me.AnchePrezzi.zRsData = ""
        Me.AnchePrezzi.zTipo = GetType(Boolean)
        Me.AnchePrezzi.zToolTipDescrizione = Nothing
        '
        'DatiSuUnicaRiga
        '
        Me.DatiSuUnicaRiga.BackColor = System.Drawing.Color.Transparent
        Me.DatiSuUnicaRiga.Location = New System.Drawing.Point(34, 352)
        Me.DatiSuUnicaRiga.Name = "DatiSuUnicaRiga"
        Me.DatiSuUnicaRiga.Size = New System.Drawing.Size(186, 21)
        Me.DatiSuUnicaRiga.TabIndex = 726
        Me.DatiSuUnicaRiga.Value = ""
        Me.DatiSuUnicaRiga.zAllineaDx = False
        Me.DatiSuUnicaRiga.zCaption = "Ogni riga con estremi ordine"
        Me.DatiSuUnicaRiga.zColoreBlu = False
        Me.DatiSuUnicaRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DatiSuUnicaRiga.zLunLabel = 100
        Me.DatiSuUnicaRiga.zMaiuscolo = False
        Me.DatiSuUnicaRiga.zMaxDecimali = -1
        Me.DatiSuUnicaRiga.zMaxLength = 32767
        Me.DatiSuUnicaRiga.zMultiLine = False
        Me.DatiSuUnicaRiga.zNomeCampoField = Nothing
        Me.DatiSuUnicaRiga.zNumDecimali = 2
        Me.DatiSuUnicaRiga.zPriorita = 0
        Me.DatiSuUnicaRiga.zRsData = ""
        Me.DatiSuUnicaRiga.zTipo = GetType(Boolean)
        Me.DatiSuUnicaRiga.zToolTipDescrizione = Nothing
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(34, 89)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(197, 32)
        Me.CFP.TabIndex = 728
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 110
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(34, 129)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(493, 21)
        Me.DaConto.TabIndex = 729
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 60
        Me.DaConto.zLunLabel = 110
        Me.DaConto.zMaiuscolo = True
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = False
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = False
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = GetType(String)
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = False
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(34, 151)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(493, 21)
        Me.AaConto.TabIndex = 730
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 60
        Me.AaConto.zLunLabel = 110
        Me.AaConto.zMaiuscolo = True
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = False
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = False
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = GetType(String)
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = False
        '
        'pTuttiCF
        '
        Me.pTuttiCF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pTuttiCF.Location = New System.Drawing.Point(109, 143)
        Me.pTuttiCF.Name = "pTuttiCF"
        Me.pTuttiCF.Size = New System.Drawing.Size(33, 15)
        Me.pTuttiCF.TabIndex = 727
        Me.pTuttiCF.Text = "tutti"
        Me.pTuttiCF.UseVisualStyleBackColor = True
        '
        'DaDtConsPrev
        '
        Me.DaDtConsPrev.BackColor = System.Drawing.Color.Transparent
        Me.DaDtConsPrev.Location = New System.Drawing.Point(227, 183)
        Me.DaDtConsPrev.Name = "DaDtConsPrev"
        Me.DaDtConsPrev.Size = New System.Drawing.Size(222, 21)
        Me.DaDtConsPrev.TabIndex = 731
        Me.DaDtConsPrev.Value = ""
        Me.DaDtConsPrev.zAllineaDx = False
        Me.DaDtConsPrev.zCaption = "Da data consegna prevista"
        Me.DaDtConsPrev.zColoreBlu = False
        Me.DaDtConsPrev.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaDtConsPrev.zLunLabel = 160
        Me.DaDtConsPrev.zMaiuscolo = False
        Me.DaDtConsPrev.zMaxDecimali = -1
        Me.DaDtConsPrev.zMaxLength = 32767
        Me.DaDtConsPrev.zMultiLine = False
        Me.DaDtConsPrev.zNomeCampoField = "Dt"
        Me.DaDtConsPrev.zNumDecimali = 0
        Me.DaDtConsPrev.zPriorita = 0
        Me.DaDtConsPrev.zRsData = ""
        Me.DaDtConsPrev.zTipo = GetType(System.DateTime)
        Me.DaDtConsPrev.zToolTipDescrizione = Nothing
        '
        'AaDtConsPrev
        '
        Me.AaDtConsPrev.BackColor = System.Drawing.Color.Transparent
        Me.AaDtConsPrev.Location = New System.Drawing.Point(227, 206)
        Me.AaDtConsPrev.Name = "AaDtConsPrev"
        Me.AaDtConsPrev.Size = New System.Drawing.Size(222, 21)
        Me.AaDtConsPrev.TabIndex = 732
        Me.AaDtConsPrev.Value = ""
        Me.AaDtConsPrev.zAllineaDx = False
        Me.AaDtConsPrev.zCaption = "A data consegna prevista"
        Me.AaDtConsPrev.zColoreBlu = False
        Me.AaDtConsPrev.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaDtConsPrev.zLunLabel = 160
        Me.AaDtConsPrev.zMaiuscolo = False
        Me.AaDtConsPrev.zMaxDecimali = -1
        Me.AaDtConsPrev.zMaxLength = 32767
        Me.AaDtConsPrev.zMultiLine = False
        Me.AaDtConsPrev.zNomeCampoField = "Dt"
        Me.AaDtConsPrev.zNumDecimali = 0
        Me.AaDtConsPrev.zPriorita = 0
        Me.AaDtConsPrev.zRsData = ""
        Me.AaDtConsPrev.zTipo = GetType(System.DateTime)
        Me.AaDtConsPrev.zToolTipDescrizione = Nothing
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(452, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 733
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TotDaConsPerProdotto
        '
        Me.TotDaConsPerProdotto.BackColor = System.Drawing.Color.Transparent
        Me.TotDaConsPerProdotto.Location = New System.Drawing.Point(34, 372)
        Me.TotDaConsPerProdotto.Name = "TotDaConsPerProdotto"
        Me.TotDaConsPerProdotto.Size = New System.Drawing.Size(287, 21)
        Me.TotDaConsPerProdotto.TabIndex = 734
        Me.TotDaConsPerProdotto.Value = ""
        Me.TotDaConsPerProdotto.zAllineaDx = False
        Me.TotDaConsPerProdotto.zCaption = "Quantità da consegnare raggruppata per prodotto"
        Me.TotDaConsPerProdotto.zColoreBlu = False
        Me.TotDaConsPerProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotDaConsPerProdotto.zLunLabel = 100
        Me.TotDaConsPerProdotto.zMaiuscolo = False
        Me.TotDaConsPerProdotto.zMaxDecimali = -1
        Me.TotDaConsPerProdotto.zMaxLength = 32767
        Me.TotDaConsPerProdotto.zMultiLine = False
        Me.TotDaConsPerProdotto.zNomeCampoField = Nothing
        Me.TotDaConsPerProdotto.zNumDecimali = 2
        Me.TotDaConsPerProdotto.zPriorita = 0
        Me.TotDaConsPerProdotto.zRsData = ""
        Me.TotDaConsPerProdotto.zTipo = GetType(Boolean)
        Me.TotDaConsPerProdotto.zToolTipDescrizione = Nothing
        '
        'StuazioneOrdini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 450)
        Me.Controls.Add(Me.TotDaConsPerProdotto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pTuttiCF)
        Me.Controls.Add(Me.DaDtConsPrev)
        Me.Controls.Add(Me.AaDtConsPrev)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DatiSuUnicaRiga)
        Me.Controls.Add(Me.AnchePrezzi)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.DaProdotto)
        Me.Controls.Add(Me.AncheOrdiniSaldati)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.LabelImpostazioniTipoDoc)
        Me.Controls.Add(Me.TipoDocX)
        Me.Controls.Add(Me.AncheEstremiConsegne)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StuazioneOrdini"
        Me.Text = "Situazione ordini clienti ed ordini fornitori"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

   
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents AncheEstremiConsegne As BrariZa.iDatiText
    Friend WithEvents LabelImpostazioniTipoDoc As BrariZa.LabelMultiLine
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AncheOrdiniSaldati As BrariZa.iDatiText
    Friend WithEvents AnchePrezzi As BrariZa.iDatiText
    Friend WithEvents DatiSuUnicaRiga As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents pTuttiCF As System.Windows.Forms.Button
    Friend WithEvents DaDtConsPrev As BrariZa.iDatiText
    Friend WithEvents AaDtConsPrev As BrariZa.iDatiText
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TotDaConsPerProdotto As BrariZa.iDatiText
End Class
