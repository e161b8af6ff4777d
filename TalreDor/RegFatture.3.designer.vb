Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegFatture))
        '
        'pBarcode
        '
        Me.pBarcode.Location = New System.Drawing.Point(155, 465)
        Me.pBarcode.Name = "pBarcode"
        Me.pBarcode.Size = New System.Drawing.Size(125, 24)
        Me.pBarcode.TabIndex = 531
        Me.pBarcode.Text = "Barcode"
        Me.pBarcode.UseVisualStyleBackColor = True
        Me.pBarcode.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pBarcode.zTred = False
        '
        'McHelp21
        '
        Me.McHelp21.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp21.Location = New System.Drawing.Point(160, 382)
        Me.McHelp21.Name = "McHelp21"
        Me.McHelp21.Size = New System.Drawing.Size(21, 20)
        Me.McHelp21.TabIndex = 530
        Me.McHelp21.TabStop = False
        Me.McHelp21.zCaption = ""
        Me.McHelp21.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.McHelp21.zFileDaAprire = "ScaricoDBlotti.aspx"
        '
        'pScaricoDBlotti
        '
        Me.pScaricoDBlotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pScaricoDBlotti.ForeColor = System.Drawing.Color.Blue
        Me.pScaricoDBlotti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pScaricoDBlotti.Location = New System.Drawing.Point(155, 377)
        Me.pScaricoDBlotti.Name = "pScaricoDBlotti"
        Me.pScaricoDBlotti.Size = New System.Drawing.Size(125, 50)
        Me.pScaricoDBlotti.TabIndex = 529
        Me.pScaricoDBlotti.Text = "    Scarico  distinta base"
        Me.pScaricoDBlotti.UseVisualStyleBackColor = True
        Me.pScaricoDBlotti.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pScaricoDBlotti.zTred = False
        '
        'TotDovuto
        '
        Me.TotDovuto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDovuto.Location = New System.Drawing.Point(681, 279)
        Me.TotDovuto.Name = "TotDovuto"
        Me.TotDovuto.Size = New System.Drawing.Size(166, 20)
        Me.TotDovuto.TabIndex = 528
        Me.TotDovuto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDovuto.zCaption = "Tot.dovuto"
        Me.TotDovuto.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.TotDovuto.ZLarghezza = 0
        Me.TotDovuto.zMaschera = "#,###,##0.00"
        Me.TotDovuto.zNoBordo = False
        '
        'McHelp13
        '
        Me.McHelp13.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp13.Location = New System.Drawing.Point(17, 408)
        Me.McHelp13.Name = "McHelp13"
        Me.McHelp13.Size = New System.Drawing.Size(21, 20)
        Me.McHelp13.TabIndex = 203
        Me.McHelp13.TabStop = False
        Me.McHelp13.zCaption = ""
        Me.McHelp13.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.McHelp13.zFileDaAprire = "FrmSelezioneBolleNuovo3-McHelp1.aspx"
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(6, -1)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(32, 30)
        Me.McHelp3.TabIndex = 69
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni sull'inserimento prodotti e servizi nell'emissione fattu" &
    "re"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.McHelp3.zFileDaAprire = "RegFatture-McHelp.html#Righe"
        '
        'TotRitenuta
        '
        Me.TotRitenuta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenuta.Location = New System.Drawing.Point(529, 279)
        Me.TotRitenuta.Name = "TotRitenuta"
        Me.TotRitenuta.Size = New System.Drawing.Size(151, 20)
        Me.TotRitenuta.TabIndex = 45
        Me.TotRitenuta.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRitenuta.zCaption = "Ritenuta"
        Me.TotRitenuta.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.TotRitenuta.ZLarghezza = 0
        Me.TotRitenuta.zMaschera = "#,###,##0.00"
        Me.TotRitenuta.zNoBordo = False
        '
        'TotFat
        '
        Me.TotFat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotFat.Location = New System.Drawing.Point(390, 279)
        Me.TotFat.Name = "TotFat"
        Me.TotFat.Size = New System.Drawing.Size(138, 20)
        Me.TotFat.TabIndex = 44
        Me.TotFat.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotFat.zCaption = "Totale"
        Me.TotFat.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.TotFat.ZLarghezza = 0
        Me.TotFat.zMaschera = "#,###,##0.00"
        Me.TotFat.zNoBordo = False
        '
        'TotIvaInd
        '
        Me.TotIvaInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIvaInd.Location = New System.Drawing.Point(800, 281)
        Me.TotIvaInd.Name = "TotIvaInd"
        Me.TotIvaInd.Size = New System.Drawing.Size(107, 16)
        Me.TotIvaInd.TabIndex = 43
        Me.TotIvaInd.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIvaInd.Visible = False
        Me.TotIvaInd.zCaption = "Iva n.d."
        Me.TotIvaInd.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.TotIvaInd.ZLarghezza = 0
        Me.TotIvaInd.zMaschera = "#,###,##0.00"
        Me.TotIvaInd.zNoBordo = False
        '
        'GrigliaRigheCorpo
        '
        Me.GrigliaRigheCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheCorpo.Location = New System.Drawing.Point(4, 33)
        Me.GrigliaRigheCorpo.Name = "GrigliaRigheCorpo"
        Me.GrigliaRigheCorpo.Size = New System.Drawing.Size(899, 240)
        Me.GrigliaRigheCorpo.TabIndex = 200
        Me.GrigliaRigheCorpo.zAbilitaCerca = True
        Me.GrigliaRigheCorpo.zAbilitaFiltra = False
        Me.GrigliaRigheCorpo.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheCorpo.zAlternateColor = False
        Me.GrigliaRigheCorpo.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheCorpo.zCaption = ""
        Me.GrigliaRigheCorpo.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheCorpo.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheCorpo.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheCorpo.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheCorpo.ZOrderBy = Nothing
        Me.GrigliaRigheCorpo.zOrdineDescrescente = False
        Me.GrigliaRigheCorpo.ZRecordSource = Nothing
        Me.GrigliaRigheCorpo.zSelezBluConAspRiga = True
        Me.GrigliaRigheCorpo.zSpessoreBordo = 1
        Me.GrigliaRigheCorpo.ZTabTemp = ""
        Me.GrigliaRigheCorpo.zTred = False
        Me.GrigliaRigheCorpo.zValoreIniziale = Nothing
        '
        'TotImponibile
        '
        Me.TotImponibile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImponibile.Location = New System.Drawing.Point(111, 279)
        Me.TotImponibile.Name = "TotImponibile"
        Me.TotImponibile.Size = New System.Drawing.Size(161, 20)
        Me.TotImponibile.TabIndex = 41
        Me.TotImponibile.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImponibile.zCaption = "Imponibile"
        Me.TotImponibile.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.TotImponibile.ZLarghezza = 0
        Me.TotImponibile.zMaschera = "#,###,##0.00"
        Me.TotImponibile.zNoBordo = False
        '
        'TotIva
        '
        Me.TotIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIva.Location = New System.Drawing.Point(273, 279)
        Me.TotIva.Name = "TotIva"
        Me.TotIva.Size = New System.Drawing.Size(116, 20)
        Me.TotIva.TabIndex = 42
        Me.TotIva.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIva.zCaption = "Iva"
        Me.TotIva.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.TotIva.ZLarghezza = 0
        Me.TotIva.zMaschera = "#,###,##0.00"
        Me.TotIva.zNoBordo = False
        '
        'PNuovaRigaCorpo
        '
        Me.PNuovaRigaCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaCorpo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaCorpo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaCorpo.Location = New System.Drawing.Point(14, 334)
        Me.PNuovaRigaCorpo.Name = "PNuovaRigaCorpo"
        Me.PNuovaRigaCorpo.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRigaCorpo.TabIndex = 199
        Me.PNuovaRigaCorpo.Text = "Nuova riga"
        Me.PNuovaRigaCorpo.UseVisualStyleBackColor = True
        Me.PNuovaRigaCorpo.zTipo = BrariZa.Bottone.TipiBottone.Piatto
        Me.PNuovaRigaCorpo.zTred = False
        '
        'PSelezioneDocumentiDaScaricare
        '
        Me.PSelezioneDocumentiDaScaricare.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PSelezioneDocumentiDaScaricare.ForeColor = System.Drawing.Color.Blue
        Me.PSelezioneDocumentiDaScaricare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PSelezioneDocumentiDaScaricare.Location = New System.Drawing.Point(14, 403)
        Me.PSelezioneDocumentiDaScaricare.Name = "PSelezioneDocumentiDaScaricare"
        Me.PSelezioneDocumentiDaScaricare.Size = New System.Drawing.Size(125, 79)
        Me.PSelezioneDocumentiDaScaricare.TabIndex = 202
        Me.PSelezioneDocumentiDaScaricare.Text = "Selezione documenti da fatturare o bollettare"
        Me.PSelezioneDocumentiDaScaricare.UseVisualStyleBackColor = True
        Me.PSelezioneDocumentiDaScaricare.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PSelezioneDocumentiDaScaricare.zTred = False
        '
        'PrezziIvati
        '
        Me.PrezziIvati.BackColor = System.Drawing.Color.Transparent
        Me.PrezziIvati.Location = New System.Drawing.Point(4, 281)
        Me.PrezziIvati.Name = "PrezziIvati"
        Me.PrezziIvati.Size = New System.Drawing.Size(46, 18)
        Me.PrezziIvati.TabIndex = 201
        Me.PrezziIvati.Value = ""
        Me.PrezziIvati.Visible = False
        Me.PrezziIvati.zAllineaDx = False
        Me.PrezziIvati.zCaption = "prezzi ivati (obsoleto)"
        Me.PrezziIvati.zColoreBlu = False
        Me.PrezziIvati.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.PrezziIvati.zLunLabel = 100
        Me.PrezziIvati.zMaiuscolo = False
        Me.PrezziIvati.zMaxDecimali = -1
        Me.PrezziIvati.zMaxLength = 32767
        Me.PrezziIvati.zMultiLine = False
        Me.PrezziIvati.zNomeCampoField = Nothing
        Me.PrezziIvati.zNumDecimali = 2
        Me.PrezziIvati.zPriorita = 0
        Me.PrezziIvati.zRsData = "TaInteFatt"
        Me.PrezziIvati.zTipo = GetType(Boolean)
        Me.PrezziIvati.zToolTipDescrizione = Nothing
        '
        'pScaricoUnoCaricoMolti
        '
        Me.pScaricoUnoCaricoMolti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pScaricoUnoCaricoMolti.ForeColor = System.Drawing.Color.Blue
        Me.pScaricoUnoCaricoMolti.Location = New System.Drawing.Point(155, 437)
        Me.pScaricoUnoCaricoMolti.Name = "pScaricoUnoCaricoMolti"
        Me.pScaricoUnoCaricoMolti.Size = New System.Drawing.Size(125, 23)
        Me.pScaricoUnoCaricoMolti.TabIndex = 533
        Me.pScaricoUnoCaricoMolti.Text = "Scarico uno a molti"
        Me.pScaricoUnoCaricoMolti.UseVisualStyleBackColor = True
        ' 
        ' TabDati1
        ' 
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(915, 527)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati intestazione"
        Me.TabDati1.zVisible = True
        ' 
        ' Frame5
        ' 
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.TuttoSaldato)
        Me.Frame5.Controls.Add(Me.Label44)
        Me.Frame5.Controls.Add(Me.RagSocA)
        Me.Frame5.Controls.Add(Me.ContoInte)
        Me.Frame5.Controls.Add(Me.TsProt)
        Me.Frame5.Controls.Add(Me.PanelDatiContabili)
        Me.Frame5.Controls.Add(Me.ProvvPagata)
        Me.Frame5.Controls.Add(Me.PanelDatiXml)
        Me.Frame5.Controls.Add(Me.Pagamento)
        Me.Frame5.Controls.Add(Me.Agente)
        Me.Frame5.Controls.Add(Me.Fatturo)
        Me.Frame5.Controls.Add(Me.StScadPag)
        Me.Frame5.Controls.Add(Me.ArtDdtFatturato)
        Me.Frame5.Controls.Add(Me.RagSocB)
        Me.Frame5.Controls.Add(Me.CodDest)
        Me.Frame5.Controls.Add(Me.TipoDoc)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.LabelDA)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.Riva)
        Me.Frame5.Controls.Add(Me.LabelRegCorrelate)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.Label15)
        Me.Frame5.Controls.Add(Me.Anno)
        Me.Frame5.Controls.Add(Me.Banca)
        Me.Frame5.Controls.Add(Me.Iban)
        Me.Frame5.Controls.Add(Me.DescrPagamento)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.CFPInte)
        Me.Frame5.Controls.Add(Me.LabelPiva)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(900, 519)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = "dati intestazione"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        ' 
        ' ArcDoc1
        ' 
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(526, 24)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 324
        Me.ArcDoc1.TabStop = False
        ' 
        ' TuttoSaldato
        ' 
        Me.TuttoSaldato.BackColor = System.Drawing.Color.Transparent
        Me.TuttoSaldato.Enabled = False
        Me.TuttoSaldato.Location = New System.Drawing.Point(744, 93)
        Me.TuttoSaldato.Name = "TuttoSaldato"
        Me.TuttoSaldato.Size = New System.Drawing.Size(120, 26)
        Me.TuttoSaldato.TabIndex = 724
        Me.TuttoSaldato.Value = ""
        Me.TuttoSaldato.zAllineaDx = False
        Me.TuttoSaldato.zCaption = "totalmente scaricato/fatturato"
        Me.TuttoSaldato.zColoreBlu = False
        Me.TuttoSaldato.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.TuttoSaldato.zLunLabel = 100
        Me.TuttoSaldato.zMaiuscolo = False
        Me.TuttoSaldato.zMaxDecimali = -1
        Me.TuttoSaldato.zMaxLength = 32767
        Me.TuttoSaldato.zMultiLine = False
        Me.TuttoSaldato.zNomeCampoField = Nothing
        Me.TuttoSaldato.zNumDecimali = 2
        Me.TuttoSaldato.zPriorita = 0
        Me.TuttoSaldato.zRsData = "TaInteFatt"
        Me.TuttoSaldato.zTipo = GetType(Boolean)
        Me.TuttoSaldato.zToolTipDescrizione = Nothing
        ' 
        ' Label44
        ' 
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label44.Location = New System.Drawing.Point(7, 138)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(166, 43)
        Me.Label44.TabIndex = 721
        Me.Label44.Text = "•Destinatario: la Fattura Elettronica NON prende i dati dalla casella qui a fianco " &
    "MA dall'anagrafica"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        ' 
        ' RagSocA
        ' 
        Me.RagSocA.BackColor = System.Drawing.Color.Transparent
        Me.RagSocA.Location = New System.Drawing.Point(19, 123)
        Me.RagSocA.Name = "RagSocA"
        Me.RagSocA.Size = New System.Drawing.Size(378, 60)
        Me.RagSocA.TabIndex = 104
        Me.RagSocA.Value = ""
        Me.RagSocA.zAllineaDx = True
        Me.RagSocA.zCaption = "*Destinatario"
        Me.RagSocA.zColoreBlu = False
        Me.RagSocA.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.RagSocA.zLunLabel = 160
        Me.RagSocA.zMaiuscolo = False
        Me.RagSocA.zMaxDecimali = -1
        Me.RagSocA.zMaxLength = 32767
        Me.RagSocA.zMultiLine = True
        Me.RagSocA.zNomeCampoField = Nothing
        Me.RagSocA.zNumDecimali = 2
        Me.RagSocA.zPriorita = 0
        Me.RagSocA.zRsData = "TaInteFatt"
        Me.RagSocA.zTipo = GetType(String)
        Me.RagSocA.zToolTipDescrizione = Nothing
        ' 
        ' ContoInte
        ' 
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(179, 99)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(391, 23)
        Me.ContoInte.TabIndex = 103
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "ContoInte"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        Me.ContoInte.zEsceAncheSeNonEsiste = False
        Me.ContoInte.zEventoBinocolo = False
        Me.ContoInte.zINIfile = ""
        Me.ContoInte.zLunCod = 75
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
        ' TsProt
        ' 
        Me.TsProt.BackColor = System.Drawing.Color.Transparent
        Me.TsProt.Location = New System.Drawing.Point(595, 475)
        Me.TsProt.Name = "TsProt"
        Me.TsProt.Size = New System.Drawing.Size(297, 21)
        Me.TsProt.TabIndex = 720
        Me.TsProt.Value = ""
        Me.TsProt.Visible = False
        Me.TsProt.zAllineaDx = True
        Me.TsProt.zCaption = "n.prot. sistema tessera sanitaria"
        Me.TsProt.zColoreBlu = False
        Me.TsProt.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.TsProt.zLunLabel = 200
        Me.TsProt.zMaiuscolo = False
        Me.TsProt.zMaxDecimali = -1
        Me.TsProt.zMaxLength = 32767
        Me.TsProt.zMultiLine = False
        Me.TsProt.zNomeCampoField = ""
        Me.TsProt.zNumDecimali = 0
        Me.TsProt.zPriorita = 0
        Me.TsProt.zRsData = "TaInteFatt"
        Me.TsProt.zTipo = GetType(String)
        Me.TsProt.zToolTipDescrizione = Nothing
        ' 
        ' PanelDatiContabili
        ' 
        Me.PanelDatiContabili.AutoScroll = True
        Me.PanelDatiContabili.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDatiContabili.Controls.Add(Me.Noleggio)
        Me.PanelDatiContabili.Controls.Add(Me.DocRiep)
        Me.PanelDatiContabili.Controls.Add(Me.AutoFat)
        Me.PanelDatiContabili.Controls.Add(Me.Label32)
        Me.PanelDatiContabili.Controls.Add(Me.IvaNonEsp)
        Me.PanelDatiContabili.Controls.Add(Me.Label14)
        Me.PanelDatiContabili.Controls.Add(Me.OpRevCh)
        Me.PanelDatiContabili.Controls.Add(Me.CausaleArt)
        Me.PanelDatiContabili.Controls.Add(Me.PanelDtIncasso)
        Me.PanelDatiContabili.Controls.Add(Me.ep)
        Me.PanelDatiContabili.Controls.Add(Me.Descrizione)
        Me.PanelDatiContabili.Controls.Add(Me.NotaVar)
        Me.PanelDatiContabili.Location = New System.Drawing.Point(562, 123)
        Me.PanelDatiContabili.Name = "PanelDatiContabili"
        Me.PanelDatiContabili.Size = New System.Drawing.Size(329, 181)
        Me.PanelDatiContabili.TabIndex = 321
        ' 
        ' Noleggio
        ' 
        Me.Noleggio.BackColor = System.Drawing.Color.Transparent
        Me.Noleggio.Location = New System.Drawing.Point(139, 200)
        Me.Noleggio.Name = "Noleggio"
        Me.Noleggio.Size = New System.Drawing.Size(108, 20)
        Me.Noleggio.TabIndex = 707
        Me.Noleggio.Value = ""
        Me.Noleggio.zAllineaDx = False
        Me.Noleggio.zCaption = "Noleggio/Leasing"
        Me.Noleggio.zColoreBlu = False
        Me.Noleggio.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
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
        Me.Noleggio.zToolTipDescrizione = Nothing
        ' 
        ' DocRiep
        ' 
        Me.DocRiep.BackColor = System.Drawing.Color.Transparent
        Me.DocRiep.Location = New System.Drawing.Point(139, 217)
        Me.DocRiep.Margin = New System.Windows.Forms.Padding(4)
        Me.DocRiep.Name = "DocRiep"
        Me.DocRiep.Size = New System.Drawing.Size(135, 20)
        Me.DocRiep.TabIndex = 703
        Me.DocRiep.Value = ""
        Me.DocRiep.zAllineaDx = False
        Me.DocRiep.zCaption = "Documento riepilogativo"
        Me.DocRiep.zColoreBlu = False
        Me.DocRiep.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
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
        Me.DocRiep.zToolTipDescrizione = Nothing
        ' 
        ' AutoFat
        ' 
        Me.AutoFat.BackColor = System.Drawing.Color.Transparent
        Me.AutoFat.Location = New System.Drawing.Point(17, 183)
        Me.AutoFat.Margin = New System.Windows.Forms.Padding(4)
        Me.AutoFat.Name = "AutoFat"
        Me.AutoFat.Size = New System.Drawing.Size(72, 20)
        Me.AutoFat.TabIndex = 705
        Me.AutoFat.Value = ""
        Me.AutoFat.zAllineaDx = False
        Me.AutoFat.zCaption = "Autofattura"
        Me.AutoFat.zColoreBlu = False
        Me.AutoFat.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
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
        Me.AutoFat.zToolTipDescrizione = Nothing
        ' 
        ' Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label32.Location = New System.Drawing.Point(5, 167)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(138, 13)
        Me.Label32.TabIndex = 714
        Me.Label32.Text = "dati obsoleti per spesometro"
        Me.Label32.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        '
        ' IvaNonEsp
        ' 
        Me.IvaNonEsp.BackColor = System.Drawing.Color.Transparent
        Me.IvaNonEsp.Location = New System.Drawing.Point(17, 200)
        Me.IvaNonEsp.Margin = New System.Windows.Forms.Padding(4)
        Me.IvaNonEsp.Name = "IvaNonEsp"
        Me.IvaNonEsp.Size = New System.Drawing.Size(144, 20)
        Me.IvaNonEsp.TabIndex = 704
        Me.IvaNonEsp.Value = ""
        Me.IvaNonEsp.zAllineaDx = False
        Me.IvaNonEsp.zCaption = "Iva non esposta in fattura"
        Me.IvaNonEsp.zColoreBlu = False
        Me.IvaNonEsp.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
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
        Me.IvaNonEsp.zToolTipDescrizione = Nothing
        ' 
        ' Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label14.Location = New System.Drawing.Point(3, -1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 17)
        Me.Label14.TabIndex = 322
        Me.Label14.Text = "*Dati contabili"
        Me.Label14.zDimensione = BrariZa.Varie.Dimensioni.PICCOLO
        '
        ' OpRevCh
        ' 
        Me.OpRevCh.BackColor = System.Drawing.Color.Transparent
        Me.OpRevCh.Location = New System.Drawing.Point(17, 217)
        Me.OpRevCh.Margin = New System.Windows.Forms.Padding(4)
        Me.OpRevCh.Name = "OpRevCh"
        Me.OpRevCh.Size = New System.Drawing.Size(136, 20)
        Me.OpRevCh.TabIndex = 706
        Me.OpRevCh.Value = ""
        Me.OpRevCh.Visible = False
        Me.OpRevCh.zAllineaDx = False
        Me.OpRevCh.zCaption = "reverse charge"
        Me.OpRevCh.zColoreBlu = False
        Me.OpRevCh.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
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
        Me.OpRevCh.zToolTipDescrizione = Nothing
        ' 
        ' CausaleArt
        ' 
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(3, 46)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(298, 23)
        Me.CausaleArt.TabIndex = 114
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "causale"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 45
        Me.CausaleArt.zLunLabel = 70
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
        Me.CausaleArt.zTitolo = "Ricerca causali contabili"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = True
        ' 
        ' PanelDtIncasso
        ' 
        Me.PanelDtIncasso.AutoScroll = True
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
        Me.PanelDtIncasso.Controls.Add(Me.Label9)
        Me.PanelDtIncasso.Controls.Add(Me.Label12)
        Me.PanelDtIncasso.Location = New System.Drawing.Point(104, 110)
        Me.PanelDtIncasso.Name = "PanelDtIncasso"
        Me.PanelDtIncasso.Size = New System.Drawing.Size(169, 56)
        Me.PanelDtIncasso.TabIndex = 321
        ' 
        ' PercPag1
        ' 
        Me.PercPag1.BackColor = System.Drawing.Color.Transparent
        Me.PercPag1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag1.Location = New System.Drawing.Point(85, 27)
        Me.PercPag1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag1.Name = "PercPag1"
        Me.PercPag1.Size = New System.Drawing.Size(48, 20)
        Me.PercPag1.TabIndex = 322
        Me.PercPag1.Value = ""
        Me.PercPag1.zAllineaDx = False
        Me.PercPag1.zCaption = "PercPag1"
        Me.PercPag1.zColoreBlu = False
        Me.PercPag1.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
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
        Me.PercPag1.zToolTipDescrizione = Nothing
        ' 
        ' DtIncasso5
        ' 
        Me.DtIncasso5.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso5.Location = New System.Drawing.Point(12, 101)
        Me.DtIncasso5.Name = "DtIncasso5"
        Me.DtIncasso5.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso5.TabIndex = 331
        Me.DtIncasso5.Value = ""
        Me.DtIncasso5.zAllineaDx = False
        Me.DtIncasso5.zCaption = "DtIncasso5"
        Me.DtIncasso5.zColoreBlu = False
        Me.DtIncasso5.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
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
        Me.DtIncasso5.zToolTipDescrizione = Nothing
        ' 
        ' DtIncasso4
        ' 
        Me.DtIncasso4.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso4.Location = New System.Drawing.Point(12, 84)
        Me.DtIncasso4.Name = "DtIncasso4"
        Me.DtIncasso4.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso4.TabIndex = 329
        Me.DtIncasso4.Value = ""
        Me.DtIncasso4.zAllineaDx = False
        Me.DtIncasso4.zCaption = "DtIncasso4"
        Me.DtIncasso4.zColoreBlu = False
        Me.DtIncasso4.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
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
        Me.DtIncasso4.zToolTipDescrizione = Nothing
        ' 
        ' DtIncasso3
        ' 
        Me.DtIncasso3.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso3.Location = New System.Drawing.Point(12, 65)
        Me.DtIncasso3.Name = "DtIncasso3"
        Me.DtIncasso3.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso3.TabIndex = 327
        Me.DtIncasso3.Value = ""
        Me.DtIncasso3.zAllineaDx = False
        Me.DtIncasso3.zCaption = "DtIncasso3"
        Me.DtIncasso3.zColoreBlu = False
        Me.DtIncasso3.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.DtIncasso3.zLunLabel = 0
        Me.DtIncasso3.zMaiuscolo = False
        Me.DtIncasso3.zMaxDecimali = -1
        Me.DtIncasso3.zMaxLength = 32767
        Me.DtIncasso3.zMultiLine = False
        Me.DtIncasso3.zNomeCampoField = Nothing
        Me.DtIncasso3.zNumDecimali = 0
        Me.DtIncasso3.zPriorita = 0
        Me.DtIncasso3.zRsData = ""
        Me.DtIncasso3.zTipo = GetType(Date)
        Me.DtIncasso3.zToolTipDescrizione = Nothing
        ' 
        ' DtIncasso2
        ' 
        Me.DtIncasso2.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso2.Location = New System.Drawing.Point(12, 46)
        Me.DtIncasso2.Name = "DtIncasso2"
        Me.DtIncasso2.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso2.TabIndex = 325
        Me.DtIncasso2.Value = ""
        Me.DtIncasso2.zAllineaDx = False
        Me.DtIncasso2.zCaption = "DtIncasso2"
        Me.DtIncasso2.zColoreBlu = False
        Me.DtIncasso2.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.DtIncasso2.zLunLabel = 0
        Me.DtIncasso2.zMaiuscolo = False
        Me.DtIncasso2.zMaxDecimali = -1
        Me.DtIncasso2.zMaxLength = 32767
        Me.DtIncasso2.zMultiLine = False
        Me.DtIncasso2.zNomeCampoField = Nothing
        Me.DtIncasso2.zNumDecimali = 0
        Me.DtIncasso2.zPriorita = 0
        Me.DtIncasso2.zRsData = ""
        Me.DtIncasso2.zTipo = GetType(Date)
        Me.DtIncasso2.zToolTipDescrizione = Nothing
        ' 
        ' DtIncasso1
        ' 
        Me.DtIncasso1.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso1.Location = New System.Drawing.Point(12, 27)
        Me.DtIncasso1.Name = "DtIncasso1"
        Me.DtIncasso1.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso1.TabIndex = 321
        Me.DtIncasso1.Value = ""
        Me.DtIncasso1.zAllineaDx = False
        Me.DtIncasso1.zCaption = "DtIncasso1"
        Me.DtIncasso1.zColoreBlu = False
        Me.DtIncasso1.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.DtIncasso1.zLunLabel = 0
        Me.DtIncasso1.zMaiuscolo = False
        Me.DtIncasso1.zMaxDecimali = -1
        Me.DtIncasso1.zMaxLength = 32767
        Me.DtIncasso1.zMultiLine = False
        Me.DtIncasso1.zNomeCampoField = Nothing
        Me.DtIncasso1.zNumDecimali = 0
        Me.DtIncasso1.zPriorita = 0
        Me.DtIncasso1.zRsData = ""
        Me.DtIncasso1.zTipo = GetType(Date)
        Me.DtIncasso1.zToolTipDescrizione = Nothing
        ' 
        ' PercPag5
        ' 
        Me.PercPag5.BackColor = System.Drawing.Color.Transparent
        Me.PercPag5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag5.Location = New System.Drawing.Point(85, 101)
        Me.PercPag5.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag5.Name = "PercPag5"
        Me.PercPag5.Size = New System.Drawing.Size(48, 20)
        Me.PercPag5.TabIndex = 332
        Me.PercPag5.Value = ""
        Me.PercPag5.zAllineaDx = False
        Me.PercPag5.zCaption = "PercPag5"
        Me.PercPag5.zColoreBlu = False
        Me.PercPag5.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.PercPag5.zLunLabel = 0
        Me.PercPag5.zMaiuscolo = False
        Me.PercPag5.zMaxDecimali = -1
        Me.PercPag5.zMaxLength = 32767
        Me.PercPag5.zMultiLine = False
        Me.PercPag5.zNomeCampoField = Nothing
        Me.PercPag5.zNumDecimali = 4
        Me.PercPag5.zPriorita = 0
        Me.PercPag5.zRsData = ""
        Me.PercPag5.zTipo = GetType(Decimal)
        Me.PercPag5.zToolTipDescrizione = Nothing
        ' 
        ' PercPag4
        ' 
        Me.PercPag4.BackColor = System.Drawing.Color.Transparent
        Me.PercPag4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag4.Location = New System.Drawing.Point(85, 84)
        Me.PercPag4.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag4.Name = "PercPag4"
        Me.PercPag4.Size = New System.Drawing.Size(48, 20)
        Me.PercPag4.TabIndex = 330
        Me.PercPag4.Value = ""
        Me.PercPag4.zAllineaDx = False
        Me.PercPag4.zCaption = "PercPag4"
        Me.PercPag4.zColoreBlu = False
        Me.PercPag4.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.PercPag4.zLunLabel = 0
        Me.PercPag4.zMaiuscolo = False
        Me.PercPag4.zMaxDecimali = -1
        Me.PercPag4.zMaxLength = 32767
        Me.PercPag4.zMultiLine = False
        Me.PercPag4.zNomeCampoField = Nothing
        Me.PercPag4.zNumDecimali = 4
        Me.PercPag4.zPriorita = 0
        Me.PercPag4.zRsData = ""
        Me.PercPag4.zTipo = GetType(Decimal)
        Me.PercPag4.zToolTipDescrizione = Nothing
        ' 
        ' PercPag3
        ' 
        Me.PercPag3.BackColor = System.Drawing.Color.Transparent
        Me.PercPag3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag3.Location = New System.Drawing.Point(85, 65)
        Me.PercPag3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag3.Name = "PercPag3"
        Me.PercPag3.Size = New System.Drawing.Size(48, 20)
        Me.PercPag3.TabIndex = 328
        Me.PercPag3.Value = ""
        Me.PercPag3.zAllineaDx = False
        Me.PercPag3.zCaption = "PercPag3"
        Me.PercPag3.zColoreBlu = False
        Me.PercPag3.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.PercPag3.zLunLabel = 0
        Me.PercPag3.zMaiuscolo = False
        Me.PercPag3.zMaxDecimali = -1
        Me.PercPag3.zMaxLength = 32767
        Me.PercPag3.zMultiLine = False
        Me.PercPag3.zNomeCampoField = Nothing
        Me.PercPag3.zNumDecimali = 4
        Me.PercPag3.zPriorita = 0
        Me.PercPag3.zRsData = ""
        Me.PercPag3.zTipo = GetType(Decimal)
        Me.PercPag3.zToolTipDescrizione = Nothing
        ' 
        ' PercPag2
        ' 
        Me.PercPag2.BackColor = System.Drawing.Color.Transparent
        Me.PercPag2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag2.Location = New System.Drawing.Point(85, 46)
        Me.PercPag2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag2.Name = "PercPag2"
        Me.PercPag2.Size = New System.Drawing.Size(48, 20)
        Me.PercPag2.TabIndex = 326
        Me.PercPag2.Value = ""
        Me.PercPag2.zAllineaDx = False
        Me.PercPag2.zCaption = "PercPag2"
        Me.PercPag2.zColoreBlu = False
        Me.PercPag2.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.PercPag2.zLunLabel = 0
        Me.PercPag2.zMaiuscolo = False
        Me.PercPag2.zMaxDecimali = -1
        Me.PercPag2.zMaxLength = 32767
        Me.PercPag2.zMultiLine = False
        Me.PercPag2.zNomeCampoField = Nothing
        Me.PercPag2.zNumDecimali = 4
        Me.PercPag2.zPriorita = 0
        Me.PercPag2.zRsData = ""
        Me.PercPag2.zTipo = GetType(Decimal)
        Me.PercPag2.zToolTipDescrizione = Nothing
        ' 
        ' Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label9.Location = New System.Drawing.Point(82, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 324
        Me.Label9.Text = "%incassata"
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        '
        ' Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label12.Location = New System.Drawing.Point(0, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 30)
        Me.Label12.TabIndex = 323
        Me.Label12.Text = "positicipo iva al (data incasso)"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        '
        ' ep
        ' 
        Me.ep.BackColor = System.Drawing.Color.Transparent
        Me.ep.Location = New System.Drawing.Point(6, 112)
        Me.ep.Margin = New System.Windows.Forms.Padding(4)
        Me.ep.Name = "ep"
        Me.ep.Size = New System.Drawing.Size(102, 40)
        Me.ep.TabIndex = 116
        Me.ep.Value = ""
        Me.ep.zAllineaDx = False
        Me.ep.zCaption = "Iva differita    (iva per cassa)"
        Me.ep.zColoreBlu = False
        Me.ep.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.ep.zLunLabel = 120
        Me.ep.zMaiuscolo = False
        Me.ep.zMaxDecimali = -1
        Me.ep.zMaxLength = 32767
        Me.ep.zMultiLine = False
        Me.ep.zNomeCampoField = Nothing
        Me.ep.zNumDecimali = 0
        Me.ep.zPriorita = 0
        Me.ep.zRsData = "TaInte"
        Me.ep.zTipo = GetType(Boolean)
        Me.ep.zToolTipDescrizione = Nothing
        ' 
        ' Descrizione
        ' 
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(2, 72)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(284, 32)
        Me.Descrizione.TabIndex = 115
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.Descrizione.zLunLabel = 70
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
        ' NotaVar
        ' 
        Me.NotaVar.BackColor = System.Drawing.SystemColors.Control
        Me.NotaVar.Location = New System.Drawing.Point(3, 14)
        Me.NotaVar.Name = "NotaVar"
        Me.NotaVar.Size = New System.Drawing.Size(303, 37)
        Me.NotaVar.TabIndex = 100
        Me.NotaVar.Value = ""
        Me.NotaVar.zAllineaDx = False
        Me.NotaVar.zCaption = "nota variazione"
        Me.NotaVar.zDimensione = BrariZa.Varie.Dimensioni.NONDEFINITO
        Me.NotaVar.zLunLabel = 70
        Me.NotaVar.zNomeCampoField = ""
        Me.NotaVar.zPriorita = 0
        Me.NotaVar.zRecordSource = "select * from notevar"
        Me.NotaVar.zRsData = "tainte"
        Me.NotaVar.zT1Invisible = False
        ' 
        ' ProvvPagata
        ' 
        Me.ProvvPagata.BackColor = System.Drawing.Color.Transparent
        Me.ProvvPagata.Location = New System.Drawing.Point(92, 473)
        Me.ProvvPagata.Name = "ProvvPagata"
        Me.ProvvPagata.Size = New System.Drawing.Size(81, 27)
        Me.ProvvPagata.TabIndex = 719
        Me.ProvvPagata.Value = ""
        Me.ProvvPagata.zAllineaDx = False
        Me.ProvvPagata.zCaption = "pagata provvigione"
        Me.ProvvPagata.zColoreBlu = False
        Me.ProvvPagata.zDimensione = BrariZa.Varie.Dimensioni.GRANDE
        Me.ProvvPagata.zLunLabel = 100
        Me.ProvvPagata.zMaiuscolo = False
        Me.ProvvPagata.zMaxDecimali = -1
        Me.ProvvPagata.zMaxLength = 32767
        Me.ProvvPagata.zMultiLine = False
        Me.ProvvPagata.zNomeCampoField = Nothing
        Me.ProvvPagata.zNumDecimali = 2
        Me.ProvvPagata.zPriorita = 0
        Me.ProvvPagata.zRsData = "TaInteFatt"
        Me.ProvvPagata.zTipo = GetType(Boolean)
        Me.ProvvPagata.zToolTipDescrizione = Nothing
        ' 
        ' PanelDatiXml
        ' 
        Me.PanelDatiXml.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelDatiXml.Controls.Add(Me.pVisualizzaXml)
        Me.PanelDatiXml.Controls.Add(Me.InvioManuale)
        Me.PanelDatiXml.Controls.Add(Me.NomeFileXml)
        Me.PanelDatiXml.Controls.Add(Me.StatoXml)
        Me.PanelDatiXml.Controls.Add(Me.IdPaese)
        Me.PanelDatiXml.Controls.Add(Me.Label13)
        Me.PanelDatiXml.Controls.Add(Me.Quadro)
        Me.PanelDatiXml.Controls.Add(Me.McHelp8)
        Me.PanelDatiXml.Location = New System.Drawing.Point(562, 329)
        Me.PanelDatiXml.Name = "PanelDatiXml"
        Me.PanelDatiXml.Size = New System.Drawing.Size(330, 140)
        Me.PanelDatiXml.TabIndex = 718
        ' 
        ' pVisualizzaXml
        ' 
        Me.pVisualizzaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaXml.Location = New System.Drawing.Point(298, 107)
        Me.pVisualizzaXml.Name = "pVisualizzaXml"
        Me.pVisualizzaXml.Size = New System.Drawing.Size(26, 18)
        Me.pVisualizzaXml.TabIndex = 721
        Me.pVisualizzaXml.Text = "vis"
        Me.pVisualizzaXml.UseVisualStyleBackColor = True
        ' 
        ' InvioManuale
        ' 
        Me.InvioManuale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InvioManuale.Location = New System.Drawing.Point(250, 59)
        Me.InvioManuale.Margin = New System.Windows.Forms.Padding(4)
        Me.InvioManuale.Name = "InvioManuale"
        Me.InvioManuale.Size = New System.Drawing.Size(76, 18)
        Me.InvioManuale.TabIndex = 718
        Me.InvioManuale.Value = ""
        Me.InvioManuale.zAllineaDx = False
        Me.InvioManuale.zCaption = "InvioManuale"
        Me.InvioManuale.zColoreBlu = False
        Me.InvioManuale.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.InvioManuale.zLunLabel = 120
        Me.InvioManuale.zMaiuscolo = False
        Me.InvioManuale.zMaxDecimali = -1
        Me.InvioManuale.zMaxLength = 32767
        Me.InvioManuale.zMultiLine = False
        Me.InvioManuale.zNomeCampoField = Nothing
        Me.InvioManuale.zNumDecimali = 0
        Me.InvioManuale.zPriorita = 0
        Me.InvioManuale.zRsData = "TaInte"
        Me.InvioManuale.zTipo = GetType(Boolean)
        Me.InvioManuale.zToolTipDescrizione = Nothing
        ' 
        ' NomeFileXml
        ' 
        Me.NomeFileXml.BackColor = System.Drawing.Color.Transparent
        Me.NomeFileXml.Location = New System.Drawing.Point(10, 107)
        Me.NomeFileXml.Name = "NomeFileXml"
        Me.NomeFileXml.Size = New System.Drawing.Size(287, 18)
        Me.NomeFileXml.TabIndex = 716
        Me.NomeFileXml.Value = ""
        Me.NomeFileXml.zAllineaDx = True
        Me.NomeFileXml.zCaption = "Nome File"
        Me.NomeFileXml.zColoreBlu = False
        Me.NomeFileXml.zDimensione = BrariZa.Varie.Dimensioni.QUADRATINO
        Me.NomeFileXml.zLunLabel = 60
        Me.NomeFileXml.zMaiuscolo = True
        Me.NomeFileXml.zMaxDecimali = -1
        Me.NomeFileXml.zMaxLength = 32767
        Me.NomeFileXml.zMultiLine = False
        Me.NomeFileXml.zNomeCampoField = ""
        Me.NomeFileXml.zNumDecimali = 0
        Me.NomeFileXml.zPriorita = 0
        Me.NomeFileXml.zRsData = "TaInte"
    End Sub
End Class
