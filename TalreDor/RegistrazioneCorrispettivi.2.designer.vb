Partial Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart2()
        '
        'DtIncasso3
        '
        Me.DtIncasso3.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso3.Location = New System.Drawing.Point(12, 65)
        Me.DtIncasso3.Name = "DtIncasso3"
        Me.DtIncasso3.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso3.TabIndex = 315
        Me.DtIncasso3.Value = ""
        Me.DtIncasso3.zAllineaDx = False
        Me.DtIncasso3.zCaption = "DtIncasso3"
        Me.DtIncasso3.zColoreBlu = False
        Me.DtIncasso3.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'DtIncasso2
        '
        Me.DtIncasso2.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso2.Location = New System.Drawing.Point(12, 46)
        Me.DtIncasso2.Name = "DtIncasso2"
        Me.DtIncasso2.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso2.TabIndex = 313
        Me.DtIncasso2.Value = ""
        Me.DtIncasso2.zAllineaDx = False
        Me.DtIncasso2.zCaption = "DtIncasso2"
        Me.DtIncasso2.zColoreBlu = False
        Me.DtIncasso2.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'DtIncasso1
        '
        Me.DtIncasso1.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso1.Location = New System.Drawing.Point(12, 27)
        Me.DtIncasso1.Name = "DtIncasso1"
        Me.DtIncasso1.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso1.TabIndex = 112
        Me.DtIncasso1.Value = ""
        Me.DtIncasso1.zAllineaDx = False
        Me.DtIncasso1.zCaption = "DtIncasso1"
        Me.DtIncasso1.zColoreBlu = False
        Me.DtIncasso1.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'PercPag5
        '
        Me.PercPag5.BackColor = System.Drawing.Color.Transparent
        Me.PercPag5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag5.Location = New System.Drawing.Point(85, 101)
        Me.PercPag5.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag5.Name = "PercPag5"
        Me.PercPag5.Size = New System.Drawing.Size(48, 20)
        Me.PercPag5.TabIndex = 320
        Me.PercPag5.Value = ""
        Me.PercPag5.zAllineaDx = False
        Me.PercPag5.zCaption = "PercPag5"
        Me.PercPag5.zColoreBlu = False
        Me.PercPag5.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'PercPag4
        '
        Me.PercPag4.BackColor = System.Drawing.Color.Transparent
        Me.PercPag4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag4.Location = New System.Drawing.Point(85, 84)
        Me.PercPag4.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag4.Name = "PercPag4"
        Me.PercPag4.Size = New System.Drawing.Size(48, 20)
        Me.PercPag4.TabIndex = 318
        Me.PercPag4.Value = ""
        Me.PercPag4.zAllineaDx = False
        Me.PercPag4.zCaption = "PercPag4"
        Me.PercPag4.zColoreBlu = False
        Me.PercPag4.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'PercPag3
        '
        Me.PercPag3.BackColor = System.Drawing.Color.Transparent
        Me.PercPag3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag3.Location = New System.Drawing.Point(85, 65)
        Me.PercPag3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag3.Name = "PercPag3"
        Me.PercPag3.Size = New System.Drawing.Size(48, 20)
        Me.PercPag3.TabIndex = 316
        Me.PercPag3.Value = ""
        Me.PercPag3.zAllineaDx = False
        Me.PercPag3.zCaption = "PercPag3"
        Me.PercPag3.zColoreBlu = False
        Me.PercPag3.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'PercPag2
        '
        Me.PercPag2.BackColor = System.Drawing.Color.Transparent
        Me.PercPag2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag2.Location = New System.Drawing.Point(85, 46)
        Me.PercPag2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag2.Name = "PercPag2"
        Me.PercPag2.Size = New System.Drawing.Size(48, 20)
        Me.PercPag2.TabIndex = 314
        Me.PercPag2.Value = ""
        Me.PercPag2.zAllineaDx = False
        Me.PercPag2.zCaption = "PercPag2"
        Me.PercPag2.zColoreBlu = False
        Me.PercPag2.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(82, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 312
        Me.Label2.Text = "%incassata"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 30)
        Me.Label1.TabIndex = 311
        Me.Label1.Text = "positicipo iva al (data incasso)"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        '
        'LabelRegCorrelate
        '
        Me.LabelRegCorrelate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRegCorrelate.Location = New System.Drawing.Point(571, 30)
        Me.LabelRegCorrelate.Name = "LabelRegCorrelate"
        Me.LabelRegCorrelate.Size = New System.Drawing.Size(311, 69)
        Me.LabelRegCorrelate.TabIndex = 318
        Me.LabelRegCorrelate.zBackColor = System.Drawing.Color.White
        Me.LabelRegCorrelate.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.LabelRegCorrelate.zText = "LabelRegCorrelate"
        Me.LabelRegCorrelate.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(26, 30)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(459, 40)
        Me.McHelp2.TabIndex = 109
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sui dati intestazione della registrazione in blocco men" & _
    "sile dei corrispettivi giornalieri iva"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp2.zFileDaAprire = "RegistrazioneCorrispettivi-McHelp.html#DatiIntestazione"
        '
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(457, 317)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(242, 24)
        Me.NProt.TabIndex = 100
        Me.NProt.Value = ""
        Me.NProt.Visible = False
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N. Protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(299, -1)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(83, 20)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.Visible = False
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.Riva.zLunLabel = 60
        Me.Riva.zMaiuscolo = False
        Me.Riva.zMaxDecimali = -1
        Me.Riva.zMaxLength = 4
        Me.Riva.zMultiLine = False
        Me.Riva.zNomeCampoField = Nothing
        Me.Riva.zNumDecimali = 2
        Me.Riva.zPriorita = 0
        Me.Riva.zRsData = "tainte"
        Me.Riva.zTipo = GetType(String)
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(373, 0)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(83, 20)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = True
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Immagine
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
        '
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(697, 317)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(43, 24)
        Me.Est.TabIndex = 101
        Me.Est.Value = ""
        Me.Est.Visible = False
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(568, 429)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(324, 50)
        Me.Label15.TabIndex = 0
        Me.Label15.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.Label15.zText = "Label15"
        Me.Label15.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(23, 435)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(569, 24)
        Me.Pagamento.TabIndex = 111
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "Codice pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Pagamento.zEsceAncheSeNonEsiste = False
        Me.Pagamento.zEventoBinocolo = False
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 50
        Me.Pagamento.zLunLabel = 160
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
        Me.Pagamento.zRecordSource = "Select * from zpagamento"
        Me.Pagamento.zRsData = "Tainte"
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = "Ricerca codici pagamento"
        Me.Pagamento.zTrePt = True
        '
        'NotaVar
        '
        Me.NotaVar.BackColor = System.Drawing.SystemColors.Control
        Me.NotaVar.Location = New System.Drawing.Point(23, 133)
        Me.NotaVar.Name = "NotaVar"
        Me.NotaVar.Size = New System.Drawing.Size(400, 26)
        Me.NotaVar.TabIndex = 102
        Me.NotaVar.Value = ""
        Me.NotaVar.zAllineaDx = False
        Me.NotaVar.zCaption = "Nota di variazione"
        Me.NotaVar.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.NotaVar.zLunLabel = 160
        Me.NotaVar.zNomeCampoField = ""
        Me.NotaVar.zPriorita = 0
        Me.NotaVar.zRecordSource = "select * from notevar"
        Me.NotaVar.zRsData = "tainte"
        Me.NotaVar.zT1Invisible = False
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(21, 161)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(599, 24)
        Me.CausaleArt.TabIndex = 104
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        Me.CausaleArt.zTitolo = "Ricerca causali contabili"
        Me.CausaleArt.zTrePt = True
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Enabled = False
        Me.Data.Location = New System.Drawing.Point(457, 347)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(248, 24)
        Me.Data.TabIndex = 103
        Me.Data.Value = ""
        Me.Data.Visible = False
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data Registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(457, 406)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(248, 24)
        Me.NDoc.TabIndex = 108
        Me.NDoc.Value = ""
        Me.NDoc.Visible = False
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N. fattura/documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'DtDoc
        '
        Me.DtDoc.BackColor = System.Drawing.Color.Transparent
        Me.DtDoc.Enabled = False
        Me.DtDoc.Location = New System.Drawing.Point(457, 377)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(248, 24)
        Me.DtDoc.TabIndex = 107
        Me.DtDoc.Value = ""
        Me.DtDoc.Visible = False
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data fattura/documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(22, 220)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(463, 42)
        Me.Descrizione.TabIndex = 109
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        '
        'ep
        '
        Me.ep.BackColor = System.Drawing.Color.Transparent
        Me.ep.Location = New System.Drawing.Point(23, 371)
        Me.ep.Margin = New System.Windows.Forms.Padding(4)
        Me.ep.Name = "ep"
        Me.ep.Size = New System.Drawing.Size(176, 23)
        Me.ep.TabIndex = 110
        Me.ep.Value = ""
        Me.ep.zAllineaDx = False
        Me.ep.zCaption = "iva differita (iva per cassa)"
        Me.ep.zColoreBlu = False
        Me.ep.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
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
        '
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(21, 191)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(100, 25)
        Me.CFPInte.TabIndex = 105
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "RtCombo"
        Me.CFPInte.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CFPInte.zLunLabel = 76
        Me.CFPInte.zNomeCampoField = "CFP"
        Me.CFPInte.zPriorita = 5
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPInte.zRsData = "TaInte"
        Me.CFPInte.zT1Invisible = True
        '
        'TabDati5
        '
        Me.TabDati5.Controls.Add(Me.Frame6)
        Me.TabDati5.Location = New System.Drawing.Point(2, 2)
        Me.TabDati5.Name = "TabDati5"
        Me.TabDati5.Size = New System.Drawing.Size(905, 511)
        Me.TabDati5.TabIndex = 4
        Me.TabDati5.zEnabled = True
        Me.TabDati5.zText = "pagamento e scadenze"
        Me.TabDati5.zVisible = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.McHelp8)
        Me.Frame6.Controls.Add(Me.TotDaPagare)
        Me.Frame6.Controls.Add(Me.LabelPagamenti)
        Me.Frame6.Controls.Add(Me.McHelp5)
        Me.Frame6.Controls.Add(Me.Label16)
        Me.Frame6.Controls.Add(Me.TotAnticipi)
        Me.Frame6.Controls.Add(Me.GrigliaAnticipi)
        Me.Frame6.Controls.Add(Me.LabelScadenzeCreate)
        Me.Frame6.Controls.Add(Me.FrameRigaScad)
        Me.Frame6.Controls.Add(Me.GrigliaRigheScad)
        Me.Frame6.Controls.Add(Me.pImpostaPagamento_e_scadenze)
        Me.Frame6.Controls.Add(Me.CKPagamento)
        Me.Frame6.Controls.Add(Me.FramePagamento)
        Me.Frame6.Controls.Add(Me.PNuovaRigaScad)
        Me.Frame6.Controls.Add(Me.TotScad)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(4, 4)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(883, 494)
        Me.Frame6.TabIndex = 60
        Me.Frame6.zCaption = "Registrazione pagamento e creazione scadenze"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 0
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'McHelp8
        '
        Me.McHelp8.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp8.Location = New System.Drawing.Point(786, 80)
        Me.McHelp8.Name = "McHelp8"
        Me.McHelp8.Size = New System.Drawing.Size(23, 20)
        Me.McHelp8.TabIndex = 612
        Me.McHelp8.TabStop = False
        Me.McHelp8.zCaption = "istruzioni su anticipi"
        Me.McHelp8.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
        Me.McHelp8.zFileDaAprire = "RegistrazioneAnticipi.html"
        '
        'TotDaPagare
        '
        Me.TotDaPagare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDaPagare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TotDaPagare.Location = New System.Drawing.Point(764, 5)
        Me.TotDaPagare.Name = "TotDaPagare"
        Me.TotDaPagare.Size = New System.Drawing.Size(106, 16)
        Me.TotDaPagare.TabIndex = 96
        Me.TotDaPagare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDaPagare.zCaption = "totale"
        Me.TotDaPagare.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.TotDaPagare.ZLarghezza = 0
        Me.TotDaPagare.zMaschera = "#,###,##0.00"
        '
        'LabelPagamenti
        '
        Me.LabelPagamenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPagamenti.Location = New System.Drawing.Point(546, 5)
        Me.LabelPagamenti.Name = "LabelPagamenti"
        Me.LabelPagamenti.Size = New System.Drawing.Size(324, 71)
        Me.LabelPagamenti.TabIndex = 108
        Me.LabelPagamenti.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPagamenti.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.LabelPagamenti.zText = "LabelPagamenti"
        Me.LabelPagamenti.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp5
        '
        Me.McHelp5.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp5.Location = New System.Drawing.Point(16, 22)
        Me.McHelp5.Name = "McHelp5"
        Me.McHelp5.Size = New System.Drawing.Size(451, 40)
        Me.McHelp5.TabIndex = 98
        Me.McHelp5.TabStop = False
        Me.McHelp5.zCaption = "Clicca quì per istruzioni sulla registrazione del pagamento contesutuale alla fatt" & _
    "ura"
        Me.McHelp5.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp5.zFileDaAprire = "RegistrazioniIva-McHelp.html#DatiPagamentoScadenze"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(13, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(337, 54)
        Me.Label16.TabIndex = 97
        Me.Label16.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.Label16.zText = "Label16"
        Me.Label16.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TotAnticipi
        '
        Me.TotAnticipi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotAnticipi.ForeColor = System.Drawing.Color.Black
        Me.TotAnticipi.Location = New System.Drawing.Point(690, 171)
        Me.TotAnticipi.Name = "TotAnticipi"
        Me.TotAnticipi.Size = New System.Drawing.Size(180, 16)
        Me.TotAnticipi.TabIndex = 95
        Me.TotAnticipi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotAnticipi.zCaption = "tot.anticipi selezionati"
        Me.TotAnticipi.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.TotAnticipi.ZLarghezza = 0
        Me.TotAnticipi.zMaschera = "#,###,##0.00"
        '
        'GrigliaAnticipi
        '
        Me.GrigliaAnticipi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.Location = New System.Drawing.Point(533, 82)
        Me.GrigliaAnticipi.Name = "GrigliaAnticipi"
        Me.GrigliaAnticipi.Size = New System.Drawing.Size(339, 89)
        Me.GrigliaAnticipi.TabIndex = 600
        Me.GrigliaAnticipi.zAbilitaFiltra = False
        Me.GrigliaAnticipi.zAdattaColonneAlTitolo = False
        Me.GrigliaAnticipi.zAlternateColor = False
        Me.GrigliaAnticipi.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaAnticipi.zCaption = "Selezione anticipi da attribuire alla fattura"
        Me.GrigliaAnticipi.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaAnticipi.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.zNomeCampoIngresso = Nothing
        Me.GrigliaAnticipi.ZOrderBy = Nothing
        Me.GrigliaAnticipi.zOrdineDescrescente = False
        Me.GrigliaAnticipi.ZRecordSource = Nothing
        Me.GrigliaAnticipi.zSpessoreBordo = 1
        Me.GrigliaAnticipi.ZTabTemp = ""
        Me.GrigliaAnticipi.zTred = False
        Me.GrigliaAnticipi.zValoreIniziale = Nothing
        '
        'LabelScadenzeCreate
        '
        Me.LabelScadenzeCreate.AutoSize = True
        Me.LabelScadenzeCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelScadenzeCreate.Location = New System.Drawing.Point(769, 93)
        Me.LabelScadenzeCreate.Name = "LabelScadenzeCreate"
        Me.LabelScadenzeCreate.Size = New System.Drawing.Size(111, 13)
        Me.LabelScadenzeCreate.TabIndex = 92
        Me.LabelScadenzeCreate.Text = "LabelScadenzeCreate"
        Me.LabelScadenzeCreate.Visible = False
        Me.LabelScadenzeCreate.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        Me.FrameRigaScad.Location = New System.Drawing.Point(13, 385)
        Me.FrameRigaScad.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaScad.Name = "FrameRigaScad"
        Me.FrameRigaScad.Size = New System.Drawing.Size(860, 89)
        Me.FrameRigaScad.TabIndex = 20
        Me.FrameRigaScad.zCaption = "dati scadenza - partita"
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
        Me.DiSc.Location = New System.Drawing.Point(804, 11)
        Me.DiSc.Name = "DiSc"
        Me.DiSc.Size = New System.Drawing.Size(36, 18)
        Me.DiSc.TabIndex = 708
        Me.DiSc.Value = ""
        Me.DiSc.zAllineaDx = False
        Me.DiSc.zCaption = "di"
        Me.DiSc.zColoreBlu = False
        Me.DiSc.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'NSc
        '
        Me.NSc.BackColor = System.Drawing.Color.Transparent
        Me.NSc.Location = New System.Drawing.Point(755, 12)
        Me.NSc.Name = "NSc"
        Me.NSc.Size = New System.Drawing.Size(49, 18)
        Me.NSc.TabIndex = 707
        Me.NSc.Value = ""
        Me.NSc.zAllineaDx = False
        Me.NSc.zCaption = "scad."
        Me.NSc.zColoreBlu = False
        Me.NSc.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'AutoScad
        '
        Me.AutoScad.BackColor = System.Drawing.Color.Transparent
        Me.AutoScad.Enabled = False
        Me.AutoScad.Location = New System.Drawing.Point(8, 68)
        Me.AutoScad.Name = "AutoScad"
        Me.AutoScad.Size = New System.Drawing.Size(65, 18)
        Me.AutoScad.TabIndex = 49
        Me.AutoScad.Value = ""
        Me.AutoScad.zAllineaDx = False
        Me.AutoScad.zCaption = "AutoScad"
        Me.AutoScad.zColoreBlu = False
        Me.AutoScad.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Enabled = False
        Me.Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Saldo.Location = New System.Drawing.Point(544, 9)
        Me.Saldo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(106, 20)
        Me.Saldo.TabIndex = 48
        Me.Saldo.Value = ""
        Me.Saldo.Visible = False
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "scadenza saldata"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'nlScad
        '
        Me.nlScad.BackColor = System.Drawing.Color.Transparent
        Me.nlScad.Enabled = False
        Me.nlScad.Location = New System.Drawing.Point(829, 47)
        Me.nlScad.Name = "nlScad"
        Me.nlScad.Size = New System.Drawing.Size(28, 20)
        Me.nlScad.TabIndex = 47
        Me.nlScad.Value = ""
        Me.nlScad.zAllineaDx = False
        Me.nlScad.zCaption = "nlScad"
        Me.nlScad.zColoreBlu = False
        Me.nlScad.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'AP
        '
        Me.AP.BackColor = System.Drawing.SystemColors.Control
        Me.AP.Location = New System.Drawing.Point(3, 15)
        Me.AP.Name = "AP"
        Me.AP.Size = New System.Drawing.Size(123, 23)
        Me.AP.TabIndex = 700
        Me.AP.Value = ""
        Me.AP.zAllineaDx = False
        Me.AP.zCaption = "RtCombo"
        Me.AP.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.AP.zLunLabel = 99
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
        Me.pEliminaRigaScad.Location = New System.Drawing.Point(722, 39)
        Me.pEliminaRigaScad.Name = "pEliminaRigaScad"
        Me.pEliminaRigaScad.Size = New System.Drawing.Size(78, 45)
        Me.pEliminaRigaScad.TabIndex = 706
        Me.pEliminaRigaScad.Text = "elimina scadenza"
        Me.pEliminaRigaScad.UseVisualStyleBackColor = True
        Me.pEliminaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.pEliminaRigaScad.zTred = False
        '
        'TipoScad
        '
        Me.TipoScad.BackColor = System.Drawing.Color.Transparent
        Me.TipoScad.Location = New System.Drawing.Point(132, 15)
        Me.TipoScad.Name = "TipoScad"
        Me.TipoScad.Size = New System.Drawing.Size(221, 23)
        Me.TipoScad.TabIndex = 701
        Me.TipoScad.Value = ""
        Me.TipoScad.zAllineaDx = False
        Me.TipoScad.zCaption = "Tipo scadenza"
        Me.TipoScad.zColoreBlu = False
        Me.TipoScad.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TipoScad.zEsceAncheSeNonEsiste = False
        Me.TipoScad.zEventoBinocolo = False
        Me.TipoScad.zINIfile = ""
        Me.TipoScad.zLunCod = 30
        Me.TipoScad.zLunLabel = 100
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
        Me.TipoScad.zTrePt = False
        '
        'pConfermaRigaScad
        '
        Me.pConfermaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaRigaScad.Location = New System.Drawing.Point(628, 39)
        Me.pConfermaRigaScad.Name = "pConfermaRigaScad"
        Me.pConfermaRigaScad.Size = New System.Drawing.Size(88, 46)
        Me.pConfermaRigaScad.TabIndex = 705
        Me.pConfermaRigaScad.Text = "conferma scadenza"
        Me.pConfermaRigaScad.UseVisualStyleBackColor = True
        Me.pConfermaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.pConfermaRigaScad.zTred = False
        '
        'PosiScad
        '
        Me.PosiScad.BackColor = System.Drawing.Color.Transparent
        Me.PosiScad.Enabled = False
        Me.PosiScad.Location = New System.Drawing.Point(829, 63)
        Me.PosiScad.Name = "PosiScad"
        Me.PosiScad.Size = New System.Drawing.Size(28, 21)
        Me.PosiScad.TabIndex = 12
        Me.PosiScad.Value = ""
        Me.PosiScad.zAllineaDx = False
        Me.PosiScad.zCaption = "PosiScad"
        Me.PosiScad.zColoreBlu = False
        Me.PosiScad.zDimensione = BrariZa.Varie.Dimensioni.NonDefinito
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
        '
        'DescrizioneScad
        '
        Me.DescrizioneScad.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneScad.Location = New System.Drawing.Point(364, 39)
        Me.DescrizioneScad.Name = "DescrizioneScad"
        Me.DescrizioneScad.Size = New System.Drawing.Size(258, 33)
        Me.DescrizioneScad.TabIndex = 704
        Me.DescrizioneScad.Value = ""
        Me.DescrizioneScad.zAllineaDx = False
        Me.DescrizioneScad.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneScad.zColoreBlu = False
        Me.DescrizioneScad.zDimensione = BrariZa.Varie.Dimensioni.Immagine
        Me.DescrizioneScad.zLunLabel = 60
        Me.DescrizioneScad.zMaiuscolo = False
        Me.DescrizioneScad.zMaxDecimali = -1
        Me.DescrizioneScad.zMaxLength = 32767
        Me.DescrizioneScad.zMultiLine = True
        Me.DescrizioneScad.zNomeCampoField = "Descrizione"
        Me.DescrizioneScad.zNumDecimali = 0
        Me.DescrizioneScad.zPriorita = 0
        Me.DescrizioneScad.zRsData = "TaRigheScad"
        Me.DescrizioneScad.zTipo = GetType(String)
        '
        'DataScad
        '
        Me.DataScad.BackColor = System.Drawing.Color.Transparent
        Me.DataScad.Location = New System.Drawing.Point(132, 39)
        Me.DataScad.Name = "DataScad"
        Me.DataScad.Size = New System.Drawing.Size(185, 23)
        Me.DataScad.TabIndex = 702
        Me.DataScad.Value = ""
        Me.DataScad.zAllineaDx = False
        Me.DataScad.zCaption = "Data scadenza"
        Me.DataScad.zColoreBlu = False
        Me.DataScad.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DataScad.zLunLabel = 100
        Me.DataScad.zMaiuscolo = False
        Me.DataScad.zMaxDecimali = -1
        Me.DataScad.zMaxLength = 32767
        Me.DataScad.zMultiLine = False
        Me.DataScad.zNomeCampoField = Nothing
        Me.DataScad.zNumDecimali = 0
        Me.DataScad.zPriorita = 0
        Me.DataScad.zRsData = "TaRigheScad"
        Me.DataScad.zTipo = GetType(Date)
        '
        'ImportoScad
        '
        Me.ImportoScad.BackColor = System.Drawing.Color.Transparent
        Me.ImportoScad.Location = New System.Drawing.Point(132, 63)
        Me.ImportoScad.Name = "ImportoScad"
        Me.ImportoScad.Size = New System.Drawing.Size(185, 23)
        Me.ImportoScad.TabIndex = 703
        Me.ImportoScad.Value = ""
        Me.ImportoScad.zAllineaDx = False
        Me.ImportoScad.zCaption = "Importo"
        Me.ImportoScad.zColoreBlu = False
        Me.ImportoScad.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ImportoScad.zLunLabel = 100
        Me.ImportoScad.zMaiuscolo = False
        Me.ImportoScad.zMaxDecimali = -1
        Me.ImportoScad.zMaxLength = 32767
        Me.ImportoScad.zMultiLine = False
        Me.ImportoScad.zNomeCampoField = "importo"
        Me.ImportoScad.zNumDecimali = 0
        Me.ImportoScad.zPriorita = 0
        Me.ImportoScad.zRsData = "TaRigheScad"
        Me.ImportoScad.zTipo = GetType(String)
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(13, 290)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(861, 91)
        Me.GrigliaRigheScad.TabIndex = 608
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = "Scadenze"
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'pImpostaPagamento_e_scadenze
        '
        Me.pImpostaPagamento_e_scadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImpostaPagamento_e_scadenze.ForeColor = System.Drawing.Color.Black
        Me.pImpostaPagamento_e_scadenze.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImpostaPagamento_e_scadenze.Location = New System.Drawing.Point(15, 128)
        Me.pImpostaPagamento_e_scadenze.Name = "pImpostaPagamento_e_scadenze"
        Me.pImpostaPagamento_e_scadenze.Size = New System.Drawing.Size(371, 43)
        Me.pImpostaPagamento_e_scadenze.TabIndex = 601
        Me.pImpostaPagamento_e_scadenze.Text = "Compila automaticamente registrazione pagamento e scadenze in base al codice paga" & _
    "mento"
        Me.pImpostaPagamento_e_scadenze.UseVisualStyleBackColor = True
        Me.pImpostaPagamento_e_scadenze.zTipo = BrariZa.Bottone.TipiBottone.CaricaDatiCoutente
        Me.pImpostaPagamento_e_scadenze.zTred = False
        '
        'CKPagamento
        '
        Me.CKPagamento.AutoSize = True
        Me.CKPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKPagamento.ForeColor = System.Drawing.Color.Blue
        Me.CKPagamento.Location = New System.Drawing.Point(15, 177)
        Me.CKPagamento.Name = "CKPagamento"
        Me.CKPagamento.Size = New System.Drawing.Size(204, 20)
        Me.CKPagamento.TabIndex = 602
        Me.CKPagamento.Text = "Registrazione del pagamento"
        Me.CKPagamento.UseVisualStyleBackColor = True
        '
        'FramePagamento
        '
        Me.FramePagamento.Controls.Add(Me.DataPagamento)
        Me.FramePagamento.Controls.Add(Me.DescrizionePagamento)
        Me.FramePagamento.Controls.Add(Me.NProtPagamento)
        Me.FramePagamento.Controls.Add(Me.ContoPagamento)
        Me.FramePagamento.Controls.Add(Me.ImpPagamento)
        Me.FramePagamento.Controls.Add(Me.ArticoloPagamento)
        Me.FramePagamento.Controls.Add(Me.CausalePagamento)
        Me.FramePagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePagamento.Location = New System.Drawing.Point(12, 190)
        Me.FramePagamento.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePagamento.Name = "FramePagamento"
        Me.FramePagamento.Size = New System.Drawing.Size(861, 83)
        Me.FramePagamento.TabIndex = 603
        Me.FramePagamento.zCaption = ""
        Me.FramePagamento.zColore = System.Drawing.Color.Transparent
        Me.FramePagamento.zColoreLabel = System.Drawing.Color.Blue
        Me.FramePagamento.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FramePagamento.zSpessoreBordo = 1
        Me.FramePagamento.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FramePagamento.zTred = False
        '
        'DataPagamento
        '
        Me.DataPagamento.BackColor = System.Drawing.Color.Transparent
        Me.DataPagamento.Location = New System.Drawing.Point(548, 3)
        Me.DataPagamento.Name = "DataPagamento"
        Me.DataPagamento.Size = New System.Drawing.Size(152, 24)
        Me.DataPagamento.TabIndex = 606
        Me.DataPagamento.Value = ""
        Me.DataPagamento.zAllineaDx = False
        Me.DataPagamento.zCaption = "Data registrazione"
        Me.DataPagamento.zColoreBlu = False
    End Sub

End Class
