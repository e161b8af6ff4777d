Partial Class RegFatture
    Inherits System.Windows.Forms.Form


    Private Sub InitializeComponentPart5()
        '
        'NomeFileXml
        '
        Me.NomeFileXml.zTipo = GetType(String)
        Me.NomeFileXml.zToolTipDescrizione = Nothing
        '
        'StatoXml
        '
        Me.StatoXml.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatoXml.Location = New System.Drawing.Point(7, 60)
        Me.StatoXml.Name = "StatoXml"
        Me.StatoXml.Size = New System.Drawing.Size(317, 41)
        Me.StatoXml.TabIndex = 717
        Me.StatoXml.Value = ""
        Me.StatoXml.zAllineaDx = True
        Me.StatoXml.zCaption = "stato invio"
        Me.StatoXml.zColoreBlu = False
        Me.StatoXml.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.StatoXml.zEsceAncheSeNonEsiste = False
        Me.StatoXml.zEventoBinocolo = False
        Me.StatoXml.zINIfile = ""
        Me.StatoXml.zLunCod = 40
        Me.StatoXml.zLunLabel = 40
        Me.StatoXml.zMaiuscolo = True
        Me.StatoXml.zMaxLength = 32767
        Me.StatoXml.zNomeCampoDescr = "Descrizione"
        Me.StatoXml.zNomeCampoDescr1 = ""
        Me.StatoXml.zNomeCampoField = ""
        Me.StatoXml.zNomeCampoIngresso = "Cod"
        Me.StatoXml.zObbligatorio = False
        Me.StatoXml.zOrderBy = "Cod"
        Me.StatoXml.zOrdineDescrescente = False
        Me.StatoXml.zPriorita = 0
        Me.StatoXml.zRecordSource = "Select * from StatiXml"
        Me.StatoXml.zRsData = "TaInte"
        Me.StatoXml.zSt = Nothing
        Me.StatoXml.zTipo = GetType(String)
        Me.StatoXml.zTitolo = "Stato fattura elettronica"
        Me.StatoXml.zToolTipDescrizione = Nothing
        Me.StatoXml.zTrePt = False
        '
        'IdPaese
        '
        Me.IdPaese.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.IdPaese.Location = New System.Drawing.Point(302, 2)
        Me.IdPaese.Name = "IdPaese"
        Me.IdPaese.Size = New System.Drawing.Size(28, 18)
        Me.IdPaese.TabIndex = 714
        Me.IdPaese.Text = "IdPaese"
        Me.IdPaese.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.IdPaese.UseCompatibleTextRendering = True
        Me.IdPaese.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label13.Location = New System.Drawing.Point(30, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(254, 19)
        Me.Label13.TabIndex = 708
        Me.Label13.Text = "Dati fattura elettronica"
        Me.Label13.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        '
        'Quadro
        '
        Me.Quadro.BackColor = System.Drawing.Color.Transparent
        Me.Quadro.Location = New System.Drawing.Point(3, 28)
        Me.Quadro.Name = "Quadro"
        Me.Quadro.Size = New System.Drawing.Size(387, 23)
        Me.Quadro.TabIndex = 702
        Me.Quadro.Value = ""
        Me.Quadro.zAllineaDx = False
        Me.Quadro.zCaption = "Tipo documento"
        Me.Quadro.zColoreBlu = False
        Me.Quadro.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Quadro.zEsceAncheSeNonEsiste = False
        Me.Quadro.zEventoBinocolo = False
        Me.Quadro.zINIfile = ""
        Me.Quadro.zLunCod = 40
        Me.Quadro.zLunLabel = 110
        Me.Quadro.zMaiuscolo = True
        Me.Quadro.zMaxLength = 32767
        Me.Quadro.zNomeCampoDescr = "Descrizione"
        Me.Quadro.zNomeCampoDescr1 = ""
        Me.Quadro.zNomeCampoField = ""
        Me.Quadro.zNomeCampoIngresso = "Cod"
        Me.Quadro.zObbligatorio = False
        Me.Quadro.zOrderBy = "o"
        Me.Quadro.zOrdineDescrescente = False
        Me.Quadro.zPriorita = 0
        Me.Quadro.zRecordSource = "Select * from zQuadri"
        Me.Quadro.zRsData = "TaInte"
        Me.Quadro.zSt = Nothing
        Me.Quadro.zTipo = GetType(String)
        Me.Quadro.zTitolo = "Tipi operazione per spesometro"
        Me.Quadro.zToolTipDescrizione = Nothing
        Me.Quadro.zTrePt = False
        '
        'McHelp8
        '
        Me.McHelp8.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp8.Location = New System.Drawing.Point(6, 2)
        Me.McHelp8.Name = "McHelp8"
        Me.McHelp8.Size = New System.Drawing.Size(20, 20)
        Me.McHelp8.TabIndex = 709
        Me.McHelp8.TabStop = False
        Me.McHelp8.zCaption = "istruzioni spesometro"
        Me.McHelp8.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.McHelp8.zFileDaAprire = "ApprofondimentiFatturaElettronica.aspx"
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(19, 329)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(537, 23)
        Me.Pagamento.TabIndex = 107
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "Codice pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = True
        '
        'Agente
        '
        Me.Agente.BackColor = System.Drawing.Color.Transparent
        Me.Agente.Location = New System.Drawing.Point(19, 475)
        Me.Agente.Name = "Agente"
        Me.Agente.Size = New System.Drawing.Size(488, 23)
        Me.Agente.TabIndex = 707
        Me.Agente.Value = ""
        Me.Agente.zAllineaDx = False
        Me.Agente.zCaption = "*Agente"
        Me.Agente.zColoreBlu = False
        Me.Agente.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Agente.zEsceAncheSeNonEsiste = False
        Me.Agente.zEventoBinocolo = False
        Me.Agente.zINIfile = ""
        Me.Agente.zLunCod = 50
        Me.Agente.zLunLabel = 160
        Me.Agente.zMaiuscolo = True
        Me.Agente.zMaxLength = 32767
        Me.Agente.zNomeCampoDescr = "Nome"
        Me.Agente.zNomeCampoDescr1 = ""
        Me.Agente.zNomeCampoField = ""
        Me.Agente.zNomeCampoIngresso = "Cod"
        Me.Agente.zObbligatorio = False
        Me.Agente.zOrderBy = "cod"
        Me.Agente.zOrdineDescrescente = False
        Me.Agente.zPriorita = 0
        Me.Agente.zRecordSource = "Select * from zwagenti"
        Me.Agente.zRsData = "TaInteFatt"
        Me.Agente.zSt = Nothing
        Me.Agente.zTipo = GetType(String)
        Me.Agente.zTitolo = "rrogazione  aspetto esteriore dei beni"
        Me.Agente.zToolTipDescrizione = Nothing
        Me.Agente.zTrePt = True
        '
        'Fatturo
        '
        Me.Fatturo.BackColor = System.Drawing.Color.Transparent
        Me.Fatturo.Location = New System.Drawing.Point(580, 88)
        Me.Fatturo.Name = "Fatturo"
        Me.Fatturo.Size = New System.Drawing.Size(158, 32)
        Me.Fatturo.TabIndex = 318
        Me.Fatturo.Value = ""
        Me.Fatturo.zAllineaDx = False
        Me.Fatturo.zCaption = "documento (ordine o ddt) da fatturare o scaricare"
        Me.Fatturo.zColoreBlu = False
        Me.Fatturo.zDimensione = BrariZa.Varie.Dimensioni.Dimensione6
        Me.Fatturo.zLunLabel = 100
        Me.Fatturo.zMaiuscolo = False
        Me.Fatturo.zMaxDecimali = -1
        Me.Fatturo.zMaxLength = 32767
        Me.Fatturo.zMultiLine = False
        Me.Fatturo.zNomeCampoField = Nothing
        Me.Fatturo.zNumDecimali = 2
        Me.Fatturo.zPriorita = 0
        Me.Fatturo.zRsData = "TaInteFatt"
        Me.Fatturo.zTipo = GetType(Boolean)
        Me.Fatturo.zToolTipDescrizione = Nothing
        '
        'StScadPag
        '
        Me.StScadPag.BackColor = System.Drawing.Color.Transparent
        Me.StScadPag.Location = New System.Drawing.Point(19, 349)
        Me.StScadPag.Name = "StScadPag"
        Me.StScadPag.Size = New System.Drawing.Size(164, 40)
        Me.StScadPag.TabIndex = 510
        Me.StScadPag.Value = ""
        Me.StScadPag.zAllineaDx = False
        Me.StScadPag.zCaption = "Evidenzio scadenze pagamento sulla fattura"
        Me.StScadPag.zColoreBlu = False
        Me.StScadPag.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.StScadPag.zLunLabel = 100
        Me.StScadPag.zMaiuscolo = False
        Me.StScadPag.zMaxDecimali = -1
        Me.StScadPag.zMaxLength = 32767
        Me.StScadPag.zMultiLine = False
        Me.StScadPag.zNomeCampoField = Nothing
        Me.StScadPag.zNumDecimali = 2
        Me.StScadPag.zPriorita = 0
        Me.StScadPag.zRsData = "TaInteFatt"
        Me.StScadPag.zTipo = GetType(Boolean)
        Me.StScadPag.zToolTipDescrizione = Nothing
        '
        'ArtDdtFatturato
        '
        Me.ArtDdtFatturato.BackColor = System.Drawing.Color.Transparent
        Me.ArtDdtFatturato.Location = New System.Drawing.Point(546, -3)
        Me.ArtDdtFatturato.Name = "ArtDdtFatturato"
        Me.ArtDdtFatturato.Size = New System.Drawing.Size(144, 20)
        Me.ArtDdtFatturato.TabIndex = 319
        Me.ArtDdtFatturato.Value = ""
        Me.ArtDdtFatturato.Visible = False
        Me.ArtDdtFatturato.zAllineaDx = False
        Me.ArtDdtFatturato.zCaption = "n.reg.fattura emessa"
        Me.ArtDdtFatturato.zColoreBlu = False
        Me.ArtDdtFatturato.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.ArtDdtFatturato.zLunLabel = 100
        Me.ArtDdtFatturato.zMaiuscolo = False
        Me.ArtDdtFatturato.zMaxDecimali = -1
        Me.ArtDdtFatturato.zMaxLength = 32767
        Me.ArtDdtFatturato.zMultiLine = False
        Me.ArtDdtFatturato.zNomeCampoField = ""
        Me.ArtDdtFatturato.zNumDecimali = 0
        Me.ArtDdtFatturato.zPriorita = 0
        Me.ArtDdtFatturato.zRsData = "TaInteFatt"
        Me.ArtDdtFatturato.zTipo = GetType(String)
        Me.ArtDdtFatturato.zToolTipDescrizione = Nothing
        '
        'RagSocB
        '
        Me.RagSocB.BackColor = System.Drawing.Color.Transparent
        Me.RagSocB.Location = New System.Drawing.Point(19, 209)
        Me.RagSocB.Name = "RagSocB"
        Me.RagSocB.Size = New System.Drawing.Size(378, 58)
        Me.RagSocB.TabIndex = 706
        Me.RagSocB.Value = ""
        Me.RagSocB.zAllineaDx = True
        Me.RagSocB.zCaption = "*Destinazione"
        Me.RagSocB.zColoreBlu = False
        Me.RagSocB.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.RagSocB.zLunLabel = 160
        Me.RagSocB.zMaiuscolo = False
        Me.RagSocB.zMaxDecimali = -1
        Me.RagSocB.zMaxLength = 32767
        Me.RagSocB.zMultiLine = True
        Me.RagSocB.zNomeCampoField = Nothing
        Me.RagSocB.zNumDecimali = 2
        Me.RagSocB.zPriorita = 0
        Me.RagSocB.zRsData = "TaInteFatt"
        Me.RagSocB.zTipo = GetType(String)
        Me.RagSocB.zToolTipDescrizione = Nothing
        '
        'CodDest
        '
        Me.CodDest.BackColor = System.Drawing.Color.Transparent
        Me.CodDest.Location = New System.Drawing.Point(19, 185)
        Me.CodDest.Name = "CodDest"
        Me.CodDest.Size = New System.Drawing.Size(559, 23)
        Me.CodDest.TabIndex = 703
        Me.CodDest.Value = ""
        Me.CodDest.zAllineaDx = False
        Me.CodDest.zCaption = "Codice destinazione"
        Me.CodDest.zColoreBlu = False
        Me.CodDest.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.CodDest.zEsceAncheSeNonEsiste = False
        Me.CodDest.zEventoBinocolo = False
        Me.CodDest.zINIfile = ""
        Me.CodDest.zLunCod = 70
        Me.CodDest.zLunLabel = 160
        Me.CodDest.zMaiuscolo = True
        Me.CodDest.zMaxLength = 32767
        Me.CodDest.zNomeCampoDescr = "Indirizzo"
        Me.CodDest.zNomeCampoDescr1 = ""
        Me.CodDest.zNomeCampoField = ""
        Me.CodDest.zNomeCampoIngresso = "CodDest"
        Me.CodDest.zObbligatorio = False
        Me.CodDest.zOrderBy = "CodDest"
        Me.CodDest.zOrdineDescrescente = True
        Me.CodDest.zPriorita = 0
        Me.CodDest.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1=" &
    "0"
        Me.CodDest.zRsData = "TaInteFatt"
        Me.CodDest.zSt = Nothing
        Me.CodDest.zTipo = GetType(String)
        Me.CodDest.zTitolo = "Desrinazioni merce"
        Me.CodDest.zToolTipDescrizione = Nothing
        Me.CodDest.zTrePt = False
        '
        'TipoDoc
        '
        Me.TipoDoc.BackColor = System.Drawing.Color.Transparent
        Me.TipoDoc.Enabled = False
        Me.TipoDoc.Location = New System.Drawing.Point(719, 0)
        Me.TipoDoc.Name = "TipoDoc"
        Me.TipoDoc.Size = New System.Drawing.Size(68, 18)
        Me.TipoDoc.TabIndex = 69
        Me.TipoDoc.Value = ""
        Me.TipoDoc.zAllineaDx = True
        Me.TipoDoc.zCaption = "tipodoc"
        Me.TipoDoc.zColoreBlu = False
        Me.TipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.TipoDoc.zLunLabel = 50
        Me.TipoDoc.zMaiuscolo = False
        Me.TipoDoc.zMaxDecimali = -1
        Me.TipoDoc.zMaxLength = 4
        Me.TipoDoc.zMultiLine = False
        Me.TipoDoc.zNomeCampoField = Nothing
        Me.TipoDoc.zNumDecimali = 2
        Me.TipoDoc.zPriorita = 0
        Me.TipoDoc.zRsData = "TaInteFatt"
        Me.TipoDoc.zTipo = GetType(String)
        Me.TipoDoc.zToolTipDescrizione = Nothing
        '
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(314, 301)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(154, 23)
        Me.NProt.TabIndex = 112
        Me.NProt.Value = ""
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N.protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.NProt.zLunLabel = 85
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
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(467, 301)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(43, 23)
        Me.Est.TabIndex = 113
        Me.Est.Value = ""
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        'LabelDA
        '
        Me.LabelDA.AutoSize = True
        Me.LabelDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelDA.Location = New System.Drawing.Point(117, 100)
        Me.LabelDA.Name = "LabelDA"
        Me.LabelDA.Size = New System.Drawing.Size(66, 17)
        Me.LabelDA.TabIndex = 323
        Me.LabelDA.Text = "(dddaaa)"
        Me.LabelDA.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(786, 0)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(69, 18)
        Me.Articolo.TabIndex = 11
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = True
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.Articolo.zLunLabel = 30
        Me.Articolo.zMaiuscolo = False
        Me.Articolo.zMaxDecimali = -1
        Me.Articolo.zMaxLength = 32767
        Me.Articolo.zMultiLine = False
        Me.Articolo.zNomeCampoField = ""
        Me.Articolo.zNumDecimali = 0
        Me.Articolo.zPriorita = 5
        Me.Articolo.zRsData = "TaInte"
        Me.Articolo.zTipo = GetType(String)
        Me.Articolo.zToolTipDescrizione = Nothing
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(846, 0)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(51, 18)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.zAllineaDx = True
        Me.Riva.zCaption = "r.iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.Riva.zLunLabel = 35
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
        'LabelRegCorrelate
        '
        Me.LabelRegCorrelate.Location = New System.Drawing.Point(580, 21)
        Me.LabelRegCorrelate.Name = "LabelRegCorrelate"
        Me.LabelRegCorrelate.Size = New System.Drawing.Size(311, 69)
        Me.LabelRegCorrelate.TabIndex = 317
        Me.LabelRegCorrelate.zBackColor = System.Drawing.Color.White
        Me.LabelRegCorrelate.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.LabelRegCorrelate.zText = "LabelRegCorrelate"
        Me.LabelRegCorrelate.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(19, 24)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(289, 40)
        Me.McHelp2.TabIndex = 108
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sui dati intestazione dell'emissione fatture"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.McHelp2.zFileDaAprire = "RegFatture-McHelp.html#DatiIntestazione"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(179, 353)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(371, 29)
        Me.Label15.TabIndex = 89
        Me.Label15.zBackColor = System.Drawing.SystemColors.Control
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Label15.zText = "Label15"
        Me.Label15.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(697, -2)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(35, 20)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = False
        Me.Anno.zCaption = "anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Anno.zLunLabel = 0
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
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(19, 449)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(430, 20)
        Me.Banca.TabIndex = 110
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "*Banca in chiaro"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Banca.zLunLabel = 160
        Me.Banca.zMaiuscolo = False
        Me.Banca.zMaxDecimali = -1
        Me.Banca.zMaxLength = 32767
        Me.Banca.zMultiLine = False
        Me.Banca.zNomeCampoField = ""
        Me.Banca.zNumDecimali = 0
        Me.Banca.zPriorita = 0
        Me.Banca.zRsData = "TaInteFatt"
        Me.Banca.zTipo = GetType(String)
        Me.Banca.zToolTipDescrizione = Nothing
        '
        'Iban
        '
        Me.Iban.BackColor = System.Drawing.Color.Transparent
        Me.Iban.Location = New System.Drawing.Point(19, 428)
        Me.Iban.Name = "Iban"
        Me.Iban.Size = New System.Drawing.Size(430, 20)
        Me.Iban.TabIndex = 109
        Me.Iban.Value = ""
        Me.Iban.zAllineaDx = False
        Me.Iban.zCaption = "Iban"
        Me.Iban.zColoreBlu = False
        Me.Iban.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
        Me.Iban.zLunLabel = 160
        Me.Iban.zMaiuscolo = False
        Me.Iban.zMaxDecimali = -1
        Me.Iban.zMaxLength = 32767
        Me.Iban.zMultiLine = False
        Me.Iban.zNomeCampoField = ""
        Me.Iban.zNumDecimali = 0
        Me.Iban.zPriorita = 0
        Me.Iban.zRsData = "TaInteFatt"
        Me.Iban.zTipo = GetType(String)
        Me.Iban.zToolTipDescrizione = Nothing
        '
        'DescrPagamento
        '
        Me.DescrPagamento.BackColor = System.Drawing.Color.Transparent
        Me.DescrPagamento.Location = New System.Drawing.Point(19, 389)
        Me.DescrPagamento.Name = "DescrPagamento"
        Me.DescrPagamento.Size = New System.Drawing.Size(447, 38)
        Me.DescrPagamento.TabIndex = 108
        Me.DescrPagamento.Value = ""
        Me.DescrPagamento.zAllineaDx = False
        Me.DescrPagamento.zCaption = "Descriz. pagamento"
        Me.DescrPagamento.zColoreBlu = False
        Me.DescrPagamento.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.DescrPagamento.zLunLabel = 160
        Me.DescrPagamento.zMaiuscolo = False
        Me.DescrPagamento.zMaxDecimali = -1
        Me.DescrPagamento.zMaxLength = 32767
        Me.DescrPagamento.zMultiLine = True
        Me.DescrPagamento.zNomeCampoField = Nothing
        Me.DescrPagamento.zNumDecimali = 0
        Me.DescrPagamento.zPriorita = 0
        Me.DescrPagamento.zRsData = "TaInteFatt"
        Me.DescrPagamento.zTipo = GetType(String)
        Me.DescrPagamento.zToolTipDescrizione = Nothing
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(19, 70)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(236, 23)
        Me.Data.TabIndex = 101
        Me.Data.Value = ""
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(19, 299)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(294, 24)
        Me.NDoc.TabIndex = 106
        Me.NDoc.Value = ""
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N.documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        'DtDoc
        '
        Me.DtDoc.BackColor = System.Drawing.Color.Transparent
        Me.DtDoc.Location = New System.Drawing.Point(19, 272)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(236, 24)
        Me.DtDoc.TabIndex = 105
        Me.DtDoc.Value = ""
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(19, 96)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(99, 26)
        Me.CFPInte.TabIndex = 102
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "RtCombo"
        Me.CFPInte.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.CFPInte.zLunLabel = 75
        Me.CFPInte.zNomeCampoField = "CFP"
        Me.CFPInte.zPriorita = 5
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPInte.zRsData = "TaInte"
        Me.CFPInte.zT1Invisible = True
        '
        'LabelPiva
        '
        Me.LabelPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPiva.Location = New System.Drawing.Point(395, 121)
        Me.LabelPiva.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelPiva.Name = "LabelPiva"
        Me.LabelPiva.Size = New System.Drawing.Size(166, 50)
        Me.LabelPiva.TabIndex = 723
        Me.LabelPiva.Text = "LabelPiva"
        '
        'TabDati7
        '
        Me.TabDati7.Controls.Add(Me.Frame6)
        Me.TabDati7.Location = New System.Drawing.Point(2, 2)
        Me.TabDati7.Name = "TabDati7"
        Me.TabDati7.Size = New System.Drawing.Size(915, 527)
        Me.TabDati7.TabIndex = 6
        Me.TabDati7.zEnabled = True
        Me.TabDati7.zText = "pagamento e scadenze"
        Me.TabDati7.zVisible = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.FrameRigaScad)
        Me.Frame6.Controls.Add(Me.TotPagamentoContestuale)
        Me.Frame6.Controls.Add(Me.Differenza)
        Me.Frame6.Controls.Add(Me.McHelp9)
        Me.Frame6.Controls.Add(Me.TotDaPagare)
        Me.Frame6.Controls.Add(Me.LabelPagamenti)
        Me.Frame6.Controls.Add(Me.Label16)
        Me.Frame6.Controls.Add(Me.TotAnticipi)
        Me.Frame6.Controls.Add(Me.LabelScadenzeCreate)
        Me.Frame6.Controls.Add(Me.GrigliaRigheScad)
        Me.Frame6.Controls.Add(Me.GrigliaAnticipi)
        Me.Frame6.Controls.Add(Me.pImpostaPagamento_e_scadenze)
        Me.Frame6.Controls.Add(Me.CKPagamento)
        Me.Frame6.Controls.Add(Me.FramePagamento)
        Me.Frame6.Controls.Add(Me.PNuovaRigaScad)
        Me.Frame6.Controls.Add(Me.TotScad)
        Me.Frame6.Controls.Add(Me.McHelp7)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.Color.Black
        Me.Frame6.Location = New System.Drawing.Point(4, 4)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(900, 519)
        Me.Frame6.TabIndex = 60
        Me.Frame6.zCaption = "Registrazione pagamento e creazione scadenze"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 0
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'FrameRigaScad
        '
        Me.FrameRigaScad.Controls.Add(Me.pChiudiRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.ModoPagamentoScad)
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
        Me.FrameRigaScad.Location = New System.Drawing.Point(30, 282)
        Me.FrameRigaScad.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaScad.Name = "FrameRigaScad"
        Me.FrameRigaScad.Size = New System.Drawing.Size(860, 89)
        Me.FrameRigaScad.TabIndex = 615
        Me.FrameRigaScad.zCaption = "inserimento/modifica scadenza"
        Me.FrameRigaScad.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaScad.zColoreLabel = System.Drawing.Color.Green
        Me.FrameRigaScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaScad.zSpessoreBordo = 1
        Me.FrameRigaScad.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaScad.zTred = False
        '
        'pChiudiRigaScad
        '
        Me.pChiudiRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pChiudiRigaScad.ForeColor = System.Drawing.Color.Black
        Me.pChiudiRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiudiRigaScad.Location = New System.Drawing.Point(840, 8)
        Me.pChiudiRigaScad.Name = "pChiudiRigaScad"
        Me.pChiudiRigaScad.Size = New System.Drawing.Size(16, 19)
        Me.pChiudiRigaScad.TabIndex = 710
        Me.pChiudiRigaScad.Text = "X"
        Me.pChiudiRigaScad.UseVisualStyleBackColor = True
        Me.pChiudiRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pChiudiRigaScad.zTred = False
        '
        'ModoPagamentoScad
        '
        Me.ModoPagamentoScad.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ModoPagamentoScad.Location = New System.Drawing.Point(364, 11)
        Me.ModoPagamentoScad.Name = "ModoPagamentoScad"
        Me.ModoPagamentoScad.Size = New System.Drawing.Size(142, 30)
        Me.ModoPagamentoScad.TabIndex = 709
        Me.ModoPagamentoScad.Value = ""
        Me.ModoPagamentoScad.zAllineaDx = False
        Me.ModoPagamentoScad.zCaption = "modo pagam. fatt.elettroniche"
        Me.ModoPagamentoScad.zColoreBlu = False
        Me.ModoPagamentoScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.ModoPagamentoScad.zEsceAncheSeNonEsiste = False
        Me.ModoPagamentoScad.zEventoBinocolo = False
        Me.ModoPagamentoScad.zINIfile = ""
        Me.ModoPagamentoScad.zLunCod = 35
        Me.ModoPagamentoScad.zLunLabel = 80
        Me.ModoPagamentoScad.zMaiuscolo = True
        Me.ModoPagamentoScad.zMaxLength = 32767
        Me.ModoPagamentoScad.zNomeCampoDescr = "Descrizione"
        Me.ModoPagamentoScad.zNomeCampoDescr1 = ""
        Me.ModoPagamentoScad.zNomeCampoField = "ModoPagamento"
        Me.ModoPagamentoScad.zNomeCampoIngresso = "cod"
        Me.ModoPagamentoScad.zObbligatorio = False
        Me.ModoPagamentoScad.zOrderBy = "cod"
        Me.ModoPagamentoScad.zOrdineDescrescente = False
        Me.ModoPagamentoScad.zPriorita = 0
        Me.ModoPagamentoScad.zRecordSource = "Select * from PA_ModoPagamento"
        Me.ModoPagamentoScad.zRsData = "TaRigheScad"
        Me.ModoPagamentoScad.zSt = Nothing
        Me.ModoPagamentoScad.zTipo = GetType(String)
        Me.ModoPagamentoScad.zTitolo = "Ricerca Piano dei Conti"
        Me.ModoPagamentoScad.zToolTipDescrizione = Nothing
        Me.ModoPagamentoScad.zTrePt = False
        '
        'DiSc
        '
        Me.DiSc.BackColor = System.Drawing.Color.Transparent
        Me.DiSc.Location = New System.Drawing.Point(759, 10)
        Me.DiSc.Name = "DiSc"
        Me.DiSc.Size = New System.Drawing.Size(36, 18)
        Me.DiSc.TabIndex = 708
        Me.DiSc.Value = ""
        Me.DiSc.zAllineaDx = False
        Me.DiSc.zCaption = "di"
        Me.DiSc.zColoreBlu = False
        Me.DiSc.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.NSc.Location = New System.Drawing.Point(710, 11)
        Me.NSc.Name = "NSc"
        Me.NSc.Size = New System.Drawing.Size(49, 18)
        Me.NSc.TabIndex = 707
        Me.NSc.Value = ""
        Me.NSc.zAllineaDx = False
        Me.NSc.zCaption = "scad."
        Me.NSc.zColoreBlu = False
        Me.NSc.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.AutoScad.Location = New System.Drawing.Point(8, 68)
        Me.AutoScad.Name = "AutoScad"
        Me.AutoScad.Size = New System.Drawing.Size(65, 18)
        Me.AutoScad.TabIndex = 49
        Me.AutoScad.Value = ""
        Me.AutoScad.zAllineaDx = False
        Me.AutoScad.zCaption = "AutoScad"
        Me.AutoScad.zColoreBlu = False
        Me.AutoScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.nlScad.Location = New System.Drawing.Point(829, 47)
        Me.nlScad.Name = "nlScad"
        Me.nlScad.Size = New System.Drawing.Size(28, 20)
        Me.nlScad.TabIndex = 47
        Me.nlScad.Value = ""
        Me.nlScad.zAllineaDx = False
        Me.nlScad.zCaption = "nlScad"
        Me.nlScad.zColoreBlu = False
        Me.nlScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.AP.Size = New System.Drawing.Size(123, 23)
        Me.AP.TabIndex = 700
        Me.AP.Value = ""
        Me.AP.zAllineaDx = False
        Me.AP.zCaption = "RtCombo"
        Me.AP.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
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
        Me.pEliminaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.PulsaImmagine48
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
        Me.TipoScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        Me.TipoScad.zToolTipDescrizione = Nothing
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
        Me.pConfermaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.PulsaImmagine32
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
        Me.PosiScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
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
        Me.DescrizioneScad.Location = New System.Drawing.Point(364, 52)
        Me.DescrizioneScad.Name = "DescrizioneScad"
        Me.DescrizioneScad.Size = New System.Drawing.Size(258, 33)
        Me.DescrizioneScad.TabIndex = 704
        Me.DescrizioneScad.Value = ""
        Me.DescrizioneScad.zAllineaDx = False
        Me.DescrizioneScad.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneScad.zColoreBlu = False
        Me.DescrizioneScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione1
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
        Me.DescrizioneScad.zToolTipDescrizione = Nothing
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
        Me.DataScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        Me.DataScad.zToolTipDescrizione = Nothing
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
        Me.ImportoScad.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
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
        Me.ImportoScad.zToolTipDescrizione = Nothing
        '
        'TotPagamentoContestuale
        '
        Me.TotPagamentoContestuale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPagamentoContestuale.ForeColor = System.Drawing.Color.Green
        Me.TotPagamentoContestuale.Location = New System.Drawing.Point(652, 427)
        Me.TotPagamentoContestuale.Name = "TotPagamentoContestuale"
        Me.TotPagamentoContestuale.Size = New System.Drawing.Size(229, 20)
        Me.TotPagamentoContestuale.TabIndex = 630
        Me.TotPagamentoContestuale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotPagamentoContestuale.zCaption = "pagamento               "
        Me.TotPagamentoContestuale.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.TotPagamentoContestuale.ZLarghezza = 0
        Me.TotPagamentoContestuale.zMaschera = "#,###,##0.00"
        Me.TotPagamentoContestuale.zNoBordo = False
        '
        'Differenza
        '
        Me.Differenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Differenza.ForeColor = System.Drawing.Color.Green
        Me.Differenza.Location = New System.Drawing.Point(650, 475)
        Me.Differenza.Name = "Differenza"
        Me.Differenza.Size = New System.Drawing.Size(231, 20)
        Me.Differenza.TabIndex = 629
        Me.Differenza.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Differenza.zCaption = "Differenza                 "
        Me.Differenza.zDimensione = BrariZa.Varie.Dimensioni.Dimensione2
        Me.Differenza.ZLarghezza = 0
        Me.Differenza.zMaschera = "#,###,##0.00"
        Me.Differenza.zNoBordo = False
        '
        'McHelp9
        '
        Me.McHelp9.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp9.Location = New System.Drawing.Point(286, 384)
        Me.McHelp9.Name = "McHelp9"
        Me.McHelp9.Size = New System.Drawing.Size(23, 20)
        Me.McHelp9.TabIndex = 628
        Me.McHelp9.TabStop = False
        Me.McHelp9.zCaption = "istruzioni su anticipi"
        Me.McHelp9.zDimensione = BrariZa.Varie.Dimensioni.Dimensione5
        Me.McHelp9.zFileDaAprire = "ApprofondimentiRegistrazioneAnticipi.aspx"
        '
    End Sub


End Class
