Partial Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart4()
        Me.Natura.Value = ""
        Me.Natura.zAllineaDx = False
        Me.Natura.zCaption = "Natura"
        Me.Natura.zColoreBlu = False
        Me.Natura.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Natura.zEsceAncheSeNonEsiste = False
        Me.Natura.zEventoBinocolo = False
        Me.Natura.zINIfile = ""
        Me.Natura.zLunCod = 30
        Me.Natura.zLunLabel = 0
        Me.Natura.zMaiuscolo = True
        Me.Natura.zMaxLength = 32767
        Me.Natura.zNomeCampoDescr = "Descrizione"
        Me.Natura.zNomeCampoDescr1 = ""
        Me.Natura.zNomeCampoField = ""
        Me.Natura.zNomeCampoIngresso = "cod"
        Me.Natura.zObbligatorio = False
        Me.Natura.zOrderBy = "cod"
        Me.Natura.zOrdineDescrescente = False
        Me.Natura.zPriorita = 0
        Me.Natura.zRecordSource = "Select * from Pa_Natura"
        Me.Natura.zRsData = "TaRigheAutoAppr"
        Me.Natura.zSt = Nothing
        Me.Natura.zTipo = GetType(String)
        Me.Natura.zTitolo = "Ricerca"
        Me.Natura.zToolTipDescrizione = Nothing
        Me.Natura.zTrePt = False
        '
        'Rit1
        '
        Me.Rit1.BackColor = System.Drawing.Color.Transparent
        Me.Rit1.Location = New System.Drawing.Point(9, 150)
        Me.Rit1.Name = "Rit1"
        Me.Rit1.Size = New System.Drawing.Size(471, 23)
        Me.Rit1.TabIndex = 320
        Me.Rit1.Value = ""
        Me.Rit1.zAllineaDx = False
        Me.Rit1.zCaption = "Cod.ritenuta 1"
        Me.Rit1.zColoreBlu = False
        Me.Rit1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Rit1.zEsceAncheSeNonEsiste = False
        Me.Rit1.zEventoBinocolo = False
        Me.Rit1.zINIfile = ""
        Me.Rit1.zLunCod = 30
        Me.Rit1.zLunLabel = 100
        Me.Rit1.zMaiuscolo = True
        Me.Rit1.zMaxLength = 32767
        Me.Rit1.zNomeCampoDescr = "descrizione"
        Me.Rit1.zNomeCampoDescr1 = ""
        Me.Rit1.zNomeCampoField = ""
        Me.Rit1.zNomeCampoIngresso = "cod"
        Me.Rit1.zObbligatorio = False
        Me.Rit1.zOrderBy = "cod"
        Me.Rit1.zOrdineDescrescente = False
        Me.Rit1.zPriorita = 0
        Me.Rit1.zRecordSource = "Select * from zRitenute"
        Me.Rit1.zRsData = "TaRigheAutoAppr"
        Me.Rit1.zSt = Nothing
        Me.Rit1.zTipo = GetType(String)
        Me.Rit1.zTitolo = "Inrerrogazione tipi ritenute"
        Me.Rit1.zToolTipDescrizione = Nothing
        Me.Rit1.zTrePt = False
        '
        'Cfp1
        '
        Me.Cfp1.BackColor = System.Drawing.Color.Transparent
        Me.Cfp1.Location = New System.Drawing.Point(9, 81)
        Me.Cfp1.Name = "Cfp1"
        Me.Cfp1.Size = New System.Drawing.Size(74, 23)
        Me.Cfp1.TabIndex = 309
        Me.Cfp1.Value = ""
        Me.Cfp1.zAllineaDx = False
        Me.Cfp1.zCaption = "Conto"
        Me.Cfp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Cfp1.zLunLabel = 50
        Me.Cfp1.zNomeCampoField = ""
        Me.Cfp1.zPriorita = 1
        Me.Cfp1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp1.zRsData = "TaRigheAutoAppr"
        Me.Cfp1.zT1Invisible = True
        '
        'Conto1
        '
        Me.Conto1.BackColor = System.Drawing.Color.Transparent
        Me.Conto1.Location = New System.Drawing.Point(89, 83)
        Me.Conto1.Name = "Conto1"
        Me.Conto1.Size = New System.Drawing.Size(391, 23)
        Me.Conto1.TabIndex = 310
        Me.Conto1.Value = ""
        Me.Conto1.zAllineaDx = False
        Me.Conto1.zCaption = "Conto1"
        Me.Conto1.zColoreBlu = False
        Me.Conto1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Conto1.zEsceAncheSeNonEsiste = False
        Me.Conto1.zEventoBinocolo = False
        Me.Conto1.zINIfile = ""
        Me.Conto1.zLunCod = 80
        Me.Conto1.zLunLabel = 0
        Me.Conto1.zMaiuscolo = True
        Me.Conto1.zMaxLength = 32767
        Me.Conto1.zNomeCampoDescr = "Descrizione1"
        Me.Conto1.zNomeCampoDescr1 = ""
        Me.Conto1.zNomeCampoField = ""
        Me.Conto1.zNomeCampoIngresso = "cod"
        Me.Conto1.zObbligatorio = False
        Me.Conto1.zOrderBy = "cod"
        Me.Conto1.zOrdineDescrescente = False
        Me.Conto1.zPriorita = 0
        Me.Conto1.zRecordSource = ""
        Me.Conto1.zRsData = "TaRigheAutoAppr"
        Me.Conto1.zSt = Nothing
        Me.Conto1.zTipo = GetType(String)
        Me.Conto1.zTitolo = "Inrerrogazione conti"
        Me.Conto1.zToolTipDescrizione = Nothing
        Me.Conto1.zTrePt = True
        '
        'CodIva
        '
        Me.CodIva.BackColor = System.Drawing.Color.Transparent
        Me.CodIva.Location = New System.Drawing.Point(9, 57)
        Me.CodIva.Name = "CodIva"
        Me.CodIva.Size = New System.Drawing.Size(465, 23)
        Me.CodIva.TabIndex = 301
        Me.CodIva.Value = ""
        Me.CodIva.zAllineaDx = False
        Me.CodIva.zCaption = "CodIva"
        Me.CodIva.zColoreBlu = False
        Me.CodIva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodIva.zEsceAncheSeNonEsiste = False
        Me.CodIva.zEventoBinocolo = False
        Me.CodIva.zINIfile = ""
        Me.CodIva.zLunCod = 45
        Me.CodIva.zLunLabel = 80
        Me.CodIva.zMaiuscolo = True
        Me.CodIva.zMaxLength = 32767
        Me.CodIva.zNomeCampoDescr = "descrizione"
        Me.CodIva.zNomeCampoDescr1 = ""
        Me.CodIva.zNomeCampoField = ""
        Me.CodIva.zNomeCampoIngresso = "cod"
        Me.CodIva.zObbligatorio = False
        Me.CodIva.zOrderBy = "cod"
        Me.CodIva.zOrdineDescrescente = False
        Me.CodIva.zPriorita = 0
        Me.CodIva.zRecordSource = "Select * from zCodiciIva"
        Me.CodIva.zRsData = "TaRigheAutoAppr"
        Me.CodIva.zSt = Nothing
        Me.CodIva.zTipo = GetType(String)
        Me.CodIva.zTitolo = "Ricerca codici iva"
        Me.CodIva.zToolTipDescrizione = Nothing
        Me.CodIva.zTrePt = True
        '
        'pEliminaRigaAutoAppr
        '
        Me.pEliminaRigaAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaAutoAppr.ForeColor = System.Drawing.Color.Black
        Me.pEliminaRigaAutoAppr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaAutoAppr.Location = New System.Drawing.Point(400, 204)
        Me.pEliminaRigaAutoAppr.Name = "pEliminaRigaAutoAppr"
        Me.pEliminaRigaAutoAppr.Size = New System.Drawing.Size(74, 25)
        Me.pEliminaRigaAutoAppr.TabIndex = 41
        Me.pEliminaRigaAutoAppr.Text = "Elimina riga"
        Me.pEliminaRigaAutoAppr.UseVisualStyleBackColor = True
        Me.pEliminaRigaAutoAppr.zTipo = BrariZa.Bottone.TipiBottone.PictureBox1
        Me.pEliminaRigaAutoAppr.zTred = False
        '
        'pConfermaRigaAutoAppr
        '
        Me.pConfermaRigaAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pConfermaRigaAutoAppr.ForeColor = System.Drawing.Color.Black
        Me.pConfermaRigaAutoAppr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaRigaAutoAppr.Location = New System.Drawing.Point(312, 204)
        Me.pConfermaRigaAutoAppr.Name = "pConfermaRigaAutoAppr"
        Me.pConfermaRigaAutoAppr.Size = New System.Drawing.Size(82, 25)
        Me.pConfermaRigaAutoAppr.TabIndex = 40
        Me.pConfermaRigaAutoAppr.Text = "Conferma riga"
        Me.pConfermaRigaAutoAppr.UseVisualStyleBackColor = True
        Me.pConfermaRigaAutoAppr.zTipo = BrariZa.Bottone.TipiBottone.PictureBox1
        Me.pConfermaRigaAutoAppr.zTred = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(3, 35)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(303, 20)
        Me.LabelMultiLine1.TabIndex = 334
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine1.zText = "imposto i seguenti dati:"
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'GrigliaRigheAutoAppr
        '
        Me.GrigliaRigheAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheAutoAppr.Location = New System.Drawing.Point(16, 38)
        Me.GrigliaRigheAutoAppr.Name = "GrigliaRigheAutoAppr"
        Me.GrigliaRigheAutoAppr.Size = New System.Drawing.Size(600, 203)
        Me.GrigliaRigheAutoAppr.TabIndex = 41
        '
        'GrigliaRigheAutoAppr
        '
        Me.GrigliaRigheAutoAppr.zAbilitaCerca = True
        Me.GrigliaRigheAutoAppr.zAbilitaFiltra = False
        Me.GrigliaRigheAutoAppr.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheAutoAppr.zAlternateColor = False
        Me.GrigliaRigheAutoAppr.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheAutoAppr.zCaption = ""
        Me.GrigliaRigheAutoAppr.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRigheAutoAppr.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheAutoAppr.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheAutoAppr.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheAutoAppr.ZOrderBy = Nothing
        Me.GrigliaRigheAutoAppr.zOrdineDescrescente = False
        Me.GrigliaRigheAutoAppr.ZRecordSource = Nothing
        Me.GrigliaRigheAutoAppr.zSelezBluConAspRiga = True
        Me.GrigliaRigheAutoAppr.zSpessoreBordo = 0
        Me.GrigliaRigheAutoAppr.ZTabTemp = ""
        Me.GrigliaRigheAutoAppr.zTred = False
        Me.GrigliaRigheAutoAppr.zValoreIniziale = Nothing
        '
        'PNuovaRigaAutoAppr
        '
        Me.PNuovaRigaAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PNuovaRigaAutoAppr.ForeColor = System.Drawing.Color.Black
        Me.PNuovaRigaAutoAppr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaAutoAppr.Location = New System.Drawing.Point(16, 270)
        Me.PNuovaRigaAutoAppr.Name = "PNuovaRigaAutoAppr"
        Me.PNuovaRigaAutoAppr.Size = New System.Drawing.Size(141, 24)
        Me.PNuovaRigaAutoAppr.TabIndex = 39
        Me.PNuovaRigaAutoAppr.Text = "Nuovo automatismo"
        Me.PNuovaRigaAutoAppr.UseVisualStyleBackColor = True
        Me.PNuovaRigaAutoAppr.zTipo = BrariZa.Bottone.TipiBottone.PictureBox1
        Me.PNuovaRigaAutoAppr.zTred = False
        '
        'CodIvaFatture
        '
        Me.CodIvaFatture.BackColor = System.Drawing.Color.Transparent
        Me.CodIvaFatture.Location = New System.Drawing.Point(65, 100)
        Me.CodIvaFatture.Name = "CodIvaFatture"
        Me.CodIvaFatture.Size = New System.Drawing.Size(481, 23)
        Me.CodIvaFatture.TabIndex = 205
        Me.CodIvaFatture.Value = ""
        Me.CodIvaFatture.zAllineaDx = False
        Me.CodIvaFatture.zCaption = "Codice iva per fatture"
        Me.CodIvaFatture.zColoreBlu = False
        Me.CodIvaFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodIvaFatture.zEsceAncheSeNonEsiste = False
        Me.CodIvaFatture.zEventoBinocolo = False
        Me.CodIvaFatture.zINIfile = ""
        Me.CodIvaFatture.zLunCod = 70
        Me.CodIvaFatture.zLunLabel = 155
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
        Me.CodIvaFatture.zRecordSource = "select * from zcodiciiva"
        Me.CodIvaFatture.zRsData = "TaInte"
        Me.CodIvaFatture.zSt = Nothing
        Me.CodIvaFatture.zTipo = GetType(String)
        Me.CodIvaFatture.zTitolo = "Ricerca codici iva"
        Me.CodIvaFatture.zToolTipDescrizione = Nothing
        Me.CodIvaFatture.zTrePt = True
        '
        'TabDati3
        '
        Me.TabDati3.Controls.Add(Me.Frame4)
        Me.TabDati3.Location = New System.Drawing.Point(2, 2)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(928, 519)
        Me.TabDati3.TabIndex = 2
        Me.TabDati3.zEnabled = True
        Me.TabDati3.zText = "dati fatturazione"
        Me.TabDati3.zVisible = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Moroso)
        Me.Frame4.Controls.Add(Me.Panel1)
        Me.Frame4.Controls.Add(Me.Sc3)
        Me.Frame4.Controls.Add(Me.Sc2)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Iban)
        Me.Frame4.Controls.Add(Me.Lintento)
        Me.Frame4.Controls.Add(Me.TdPredefAutofatt)
        Me.Frame4.Controls.Add(Me.NoImportiSuOrdini)
        Me.Frame4.Controls.Add(Me.StPrezziCli)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Controls.Add(Me.CodForn)
        Me.Frame4.Controls.Add(Me.SpRiba)
        Me.Frame4.Controls.Add(Me.Sc1)
        Me.Frame4.Controls.Add(Me.Label23)
        Me.Frame4.Controls.Add(Me.McHelp4)
        Me.Frame4.Controls.Add(Me.Listino)
        Me.Frame4.Controls.Add(Me.DescrMag)
        Me.Frame4.Controls.Add(Me.Agente)
        Me.Frame4.Controls.Add(Me.RaggruppoRigheDdt)
        Me.Frame4.Controls.Add(Me.DtLintento)
        Me.Frame4.Controls.Add(Me.Pagamento)
        Me.Frame4.Controls.Add(Me.IbanDaPagamento)
        Me.Frame4.Controls.Add(Me.Bic)
        Me.Frame4.Controls.Add(Me.McHelp3)
        Me.Frame4.Controls.Add(Me.Frame9)
        Me.Frame4.Controls.Add(Me.Banca)
        Me.Frame4.Controls.Add(Me.RitenutaBFatture)
        Me.Frame4.Controls.Add(Me.RitenutaAFatture)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(3, 2)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(924, 511)
        Me.Frame4.TabIndex = 54
        '
        'Frame4
        '
        Me.Frame4.zCaption = "dati per registrazione ed emissione fatture"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.Frame4.zTred = False
        '
        'Moroso
        '
        Me.Moroso.BackColor = System.Drawing.Color.Transparent
        Me.Moroso.Location = New System.Drawing.Point(538, 191)
        Me.Moroso.Name = "Moroso"
        Me.Moroso.Size = New System.Drawing.Size(379, 52)
        Me.Moroso.TabIndex = 754
        Me.Moroso.Value = ""
        Me.Moroso.zAllineaDx = True
        Me.Moroso.zCaption = "Alert morosità ed altre info sul soggetto"
        Me.Moroso.zColoreBlu = False
        Me.Moroso.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.Moroso.zLunLabel = 100
        Me.Moroso.zMaiuscolo = False
        Me.Moroso.zMaxDecimali = -1
        Me.Moroso.zMaxLength = 32767
        Me.Moroso.zMultiLine = True
        Me.Moroso.zNomeCampoField = Nothing
        Me.Moroso.zNumDecimali = 2
        Me.Moroso.zPriorita = 0
        Me.Moroso.zRsData = "TaInte"
        Me.Moroso.zTipo = GetType(String)
        Me.Moroso.zToolTipDescrizione = Nothing
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.CodAttivita)
        Me.Panel1.Controls.Add(Me.ADG_RiferimentoTesto)
        Me.Panel1.Controls.Add(Me.ADG_TipoDato)
        Me.Panel1.Location = New System.Drawing.Point(701, 323)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 98)
        Me.Panel1.TabIndex = 753
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 216
        Me.Label12.Text = "dati personalizzati"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'CodAttivita
        '
        Me.CodAttivita.BackColor = System.Drawing.Color.Transparent
        Me.CodAttivita.Location = New System.Drawing.Point(6, 67)
        Me.CodAttivita.Name = "CodAttivita"
        Me.CodAttivita.Size = New System.Drawing.Size(188, 23)
        Me.CodAttivita.TabIndex = 750
        Me.CodAttivita.Value = ""
        Me.CodAttivita.Visible = False
        Me.CodAttivita.zAllineaDx = False
        Me.CodAttivita.zCaption = "Codice Attività"
        Me.CodAttivita.zColoreBlu = False
        Me.CodAttivita.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodAttivita.zLunLabel = 95
        Me.CodAttivita.zMaiuscolo = False
        Me.CodAttivita.zMaxDecimali = -1
        Me.CodAttivita.zMaxLength = 32767
        Me.CodAttivita.zMultiLine = False
        Me.CodAttivita.zNomeCampoField = ""
        Me.CodAttivita.zNumDecimali = 0
        Me.CodAttivita.zPriorita = 0
        Me.CodAttivita.zRsData = "TaInte"
        Me.CodAttivita.zTipo = GetType(String)
        Me.CodAttivita.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoTesto
        '
        Me.ADG_RiferimentoTesto.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoTesto.Location = New System.Drawing.Point(6, 38)
        Me.ADG_RiferimentoTesto.Name = "ADG_RiferimentoTesto"
        Me.ADG_RiferimentoTesto.Size = New System.Drawing.Size(188, 23)
        Me.ADG_RiferimentoTesto.TabIndex = 752
        Me.ADG_RiferimentoTesto.Value = ""
        Me.ADG_RiferimentoTesto.Visible = False
        Me.ADG_RiferimentoTesto.zAllineaDx = False
        Me.ADG_RiferimentoTesto.zCaption = "RiferimentoTesto"
        Me.ADG_RiferimentoTesto.zColoreBlu = False
        Me.ADG_RiferimentoTesto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ADG_RiferimentoTesto.zLunLabel = 85
        Me.ADG_RiferimentoTesto.zMaiuscolo = False
        Me.ADG_RiferimentoTesto.zMaxDecimali = -1
        Me.ADG_RiferimentoTesto.zMaxLength = 32767
        Me.ADG_RiferimentoTesto.zMultiLine = False
        Me.ADG_RiferimentoTesto.zNomeCampoField = ""
        Me.ADG_RiferimentoTesto.zNumDecimali = 0
        Me.ADG_RiferimentoTesto.zPriorita = 0
        Me.ADG_RiferimentoTesto.zRsData = "TaInte"
        Me.ADG_RiferimentoTesto.zTipo = GetType(String)
        Me.ADG_RiferimentoTesto.zToolTipDescrizione = Nothing
        '
        'ADG_TipoDato
        '
        Me.ADG_TipoDato.BackColor = System.Drawing.Color.Transparent
        Me.ADG_TipoDato.Location = New System.Drawing.Point(6, 15)
        Me.ADG_TipoDato.Name = "ADG_TipoDato"
        Me.ADG_TipoDato.Size = New System.Drawing.Size(188, 23)
        Me.ADG_TipoDato.TabIndex = 751
        Me.ADG_TipoDato.Value = ""
        Me.ADG_TipoDato.Visible = False
        Me.ADG_TipoDato.zAllineaDx = False
        Me.ADG_TipoDato.zCaption = "TipoDato"
        Me.ADG_TipoDato.zColoreBlu = False
        Me.ADG_TipoDato.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ADG_TipoDato.zLunLabel = 85
        Me.ADG_TipoDato.zMaiuscolo = False
        Me.ADG_TipoDato.zMaxDecimali = -1
        Me.ADG_TipoDato.zMaxLength = 32767
        Me.ADG_TipoDato.zMultiLine = False
        Me.ADG_TipoDato.zNomeCampoField = ""
        Me.ADG_TipoDato.zNumDecimali = 0
        Me.ADG_TipoDato.zPriorita = 0
        Me.ADG_TipoDato.zRsData = "TaInte"
        Me.ADG_TipoDato.zTipo = GetType(String)
        Me.ADG_TipoDato.zToolTipDescrizione = Nothing
        '
        'Sc3
        '
        Me.Sc3.BackColor = System.Drawing.Color.Transparent
        Me.Sc3.Location = New System.Drawing.Point(258, 198)
        Me.Sc3.Name = "Sc3"
        Me.Sc3.Size = New System.Drawing.Size(31, 23)
        Me.Sc3.TabIndex = 749
        Me.Sc3.Value = ""
        Me.Sc3.zAllineaDx = False
        Me.Sc3.zCaption = "Sc3"
        Me.Sc3.zColoreBlu = False
        Me.Sc3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc3.zLunLabel = 0
        Me.Sc3.zMaiuscolo = False
        Me.Sc3.zMaxDecimali = 0
        Me.Sc3.zMaxLength = 32767
        Me.Sc3.zMultiLine = False
        Me.Sc3.zNomeCampoField = ""
        Me.Sc3.zNumDecimali = 0
        Me.Sc3.zPriorita = 0
        Me.Sc3.zRsData = "TaInte"
        Me.Sc3.zTipo = GetType(String)
        Me.Sc3.zToolTipDescrizione = Nothing
        '
        'Sc2
        '
        Me.Sc2.BackColor = System.Drawing.Color.Transparent
        Me.Sc2.Location = New System.Drawing.Point(225, 198)
        Me.Sc2.Name = "Sc2"
        Me.Sc2.Size = New System.Drawing.Size(31, 23)
        Me.Sc2.TabIndex = 748
        Me.Sc2.Value = ""
        Me.Sc2.zAllineaDx = False
        Me.Sc2.zCaption = "Sc2"
        Me.Sc2.zColoreBlu = False
        Me.Sc2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc2.zLunLabel = 0
        Me.Sc2.zMaiuscolo = False
        Me.Sc2.zMaxDecimali = 0
        Me.Sc2.zMaxLength = 32767
        Me.Sc2.zMultiLine = False
        Me.Sc2.zNomeCampoField = ""
        Me.Sc2.zNumDecimali = 0
        Me.Sc2.zPriorita = 0
        Me.Sc2.zRsData = "TaInte"
        Me.Sc2.zTipo = GetType(String)
        Me.Sc2.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(295, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 45)
        Me.Label8.TabIndex = 716
        Me.Label8.Text = "Lo sconto viene applicato sul prezzo dell'anagrafica prodotti o, sul listino"
        '
        'Iban
        '
        Me.Iban.BackColor = System.Drawing.Color.Transparent
        Me.Iban.Location = New System.Drawing.Point(15, 114)
        Me.Iban.Name = "Iban"
        Me.Iban.Size = New System.Drawing.Size(423, 24)
        Me.Iban.TabIndex = 201
        Me.Iban.Value = ""
        Me.Iban.zAllineaDx = False
        Me.Iban.zCaption = "Codice Iban"
        Me.Iban.zColoreBlu = False
        Me.Iban.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Iban.zLunLabel = 170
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
        'Lintento
        '
        Me.Lintento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lintento.Location = New System.Drawing.Point(13, 362)
        Me.Lintento.Name = "Lintento"
        Me.Lintento.Size = New System.Drawing.Size(425, 33)
        Me.Lintento.TabIndex = 714
        Me.Lintento.Value = ""
        Me.Lintento.zAllineaDx = False
        Me.Lintento.zCaption = "Lettera di intento (protocollo-progressivo)"
        Me.Lintento.zColoreBlu = False
        Me.Lintento.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.Lintento.zLunLabel = 170
        Me.Lintento.zMaiuscolo = False
        Me.Lintento.zMaxDecimali = -1
        Me.Lintento.zMaxLength = 32767
        Me.Lintento.zMultiLine = False
        Me.Lintento.zNomeCampoField = ""
        Me.Lintento.zNumDecimali = 0
        Me.Lintento.zPriorita = 0
        Me.Lintento.zRsData = "TaInte"
        Me.Lintento.zTipo = GetType(String)
        Me.Lintento.zToolTipDescrizione = Nothing
        '
        'TdPredefAutofatt
        '
        Me.TdPredefAutofatt.BackColor = System.Drawing.Color.Transparent
        Me.TdPredefAutofatt.Location = New System.Drawing.Point(15, 227)
        Me.TdPredefAutofatt.Name = "TdPredefAutofatt"
        Me.TdPredefAutofatt.Size = New System.Drawing.Size(483, 52)
        Me.TdPredefAutofatt.TabIndex = 730
        Me.TdPredefAutofatt.Value = ""
        Me.TdPredefAutofatt.zAllineaDx = False
        Me.TdPredefAutofatt.zCaption = "Tipo documento predefinito per fatture integrazione acquisti"
        Me.TdPredefAutofatt.zColoreBlu = False
        Me.TdPredefAutofatt.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.TdPredefAutofatt.zEsceAncheSeNonEsiste = False
        Me.TdPredefAutofatt.zEventoBinocolo = False
        Me.TdPredefAutofatt.zINIfile = ""
        Me.TdPredefAutofatt.zLunCod = 30
        Me.TdPredefAutofatt.zLunLabel = 170
        Me.TdPredefAutofatt.zMaiuscolo = True
        Me.TdPredefAutofatt.zMaxLength = 32767
        Me.TdPredefAutofatt.zNomeCampoDescr = "Descrizione"
        Me.TdPredefAutofatt.zNomeCampoDescr1 = ""
        Me.TdPredefAutofatt.zNomeCampoField = ""
        Me.TdPredefAutofatt.zNomeCampoIngresso = "cod"
        Me.TdPredefAutofatt.zObbligatorio = False
        Me.TdPredefAutofatt.zOrderBy = "cod"
        Me.TdPredefAutofatt.zOrdineDescrescente = False
        Me.TdPredefAutofatt.zPriorita = 0
        Me.TdPredefAutofatt.zRecordSource = "Select * from zQuadri  where anno>=2020"
        Me.TdPredefAutofatt.zRsData = "TaInte"
        Me.TdPredefAutofatt.zSt = Nothing
        Me.TdPredefAutofatt.zTipo = GetType(String)
        Me.TdPredefAutofatt.zTitolo = "Ricerca"
        Me.TdPredefAutofatt.zToolTipDescrizione = Nothing
        Me.TdPredefAutofatt.zTrePt = False
        '
        'NoImportiSuOrdini
        '
        Me.NoImportiSuOrdini.BackColor = System.Drawing.Color.Transparent
        Me.NoImportiSuOrdini.Location = New System.Drawing.Point(15, 483)
        Me.NoImportiSuOrdini.Name = "NoImportiSuOrdini"
        Me.NoImportiSuOrdini.Size = New System.Drawing.Size(245, 21)
        Me.NoImportiSuOrdini.TabIndex = 729
        Me.NoImportiSuOrdini.Value = ""
        Me.NoImportiSuOrdini.zAllineaDx = False
        Me.NoImportiSuOrdini.zCaption = "Non stampo importi su offerte ed ordini"
        Me.NoImportiSuOrdini.zColoreBlu = False
        Me.NoImportiSuOrdini.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.NoImportiSuOrdini.zLunLabel = 100
        Me.NoImportiSuOrdini.zMaiuscolo = False
        Me.NoImportiSuOrdini.zMaxDecimali = -1
        Me.NoImportiSuOrdini.zMaxLength = 32767
        Me.NoImportiSuOrdini.zMultiLine = False
        Me.NoImportiSuOrdini.zNomeCampoField = Nothing
        Me.NoImportiSuOrdini.zNumDecimali = 2
        Me.NoImportiSuOrdini.zPriorita = 0
        Me.NoImportiSuOrdini.zRsData = "TaInte"
        Me.NoImportiSuOrdini.zTipo = GetType(Boolean)
        Me.NoImportiSuOrdini.zToolTipDescrizione = Nothing
        '
        'StPrezziCli
        '
        Me.StPrezziCli.BackColor = System.Drawing.Color.Transparent
        Me.StPrezziCli.Location = New System.Drawing.Point(15, 460)
        Me.StPrezziCli.Name = "StPrezziCli"
        Me.StPrezziCli.Size = New System.Drawing.Size(554, 21)
        Me.StPrezziCli.TabIndex = 728
        Me.StPrezziCli.Value = ""
        Me.StPrezziCli.zAllineaDx = False
        Me.StPrezziCli.zCaption = "Stampo i prezzi su ddt (occorre un tipo stampa che preveda le colonne prezzi, sco" & _
    "nti, importo)"
        Me.StPrezziCli.zColoreBlu = False
        Me.StPrezziCli.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.StPrezziCli.zLunLabel = 100
        Me.StPrezziCli.zMaiuscolo = False
        Me.StPrezziCli.zMaxDecimali = -1
        Me.StPrezziCli.zMaxLength = 32767
        Me.StPrezziCli.zMultiLine = False
        Me.StPrezziCli.zNomeCampoField = Nothing
        Me.StPrezziCli.zNumDecimali = 2
        Me.StPrezziCli.zPriorita = 0
        Me.StPrezziCli.zRsData = "TaInte"
        Me.StPrezziCli.zTipo = GetType(Boolean)
        Me.StPrezziCli.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(517, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 48)
        Me.Label1.TabIndex = 726
        Me.Label1.Text = "La lettera d’intento viene inserita in fattura elettronica se il codice iva ha NAT" & _
    "URA=N3.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'CodForn
        '
        Me.CodForn.BackColor = System.Drawing.Color.Transparent
        Me.CodForn.Location = New System.Drawing.Point(13, 323)
        Me.CodForn.Name = "CodForn"
        Me.CodForn.Size = New System.Drawing.Size(291, 36)
        Me.CodForn.TabIndex = 725
        Me.CodForn.Value = ""
        Me.CodForn.zAllineaDx = False
        Me.CodForn.zCaption = "Riferim.amministrativo (zenvobex, cod. forn, ecc)"
        Me.CodForn.zColoreBlu = False
        Me.CodForn.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodForn.zLunLabel = 170
        Me.CodForn.zMaiuscolo = False
        Me.CodForn.zMaxDecimali = -1
        Me.CodForn.zMaxLength = 32767
        Me.CodForn.zMultiLine = False
        Me.CodForn.zNomeCampoField = ""
        Me.CodForn.zNumDecimali = 0
        Me.CodForn.zPriorita = 0
        Me.CodForn.zRsData = "TaInte"
        Me.CodForn.zTipo = GetType(String)
        Me.CodForn.zToolTipDescrizione = Nothing
        '
        'SpRiba
        '
        Me.SpRiba.BackColor = System.Drawing.Color.Transparent
        Me.SpRiba.Location = New System.Drawing.Point(13, 398)
        Me.SpRiba.Name = "SpRiba"
        Me.SpRiba.Size = New System.Drawing.Size(598, 38)
        Me.SpRiba.TabIndex = 719
        Me.SpRiba.Value = ""
        Me.SpRiba.zAllineaDx = False
        Me.SpRiba.zCaption = "Spese incasso/riba da addebitare in fattura: (utilizzare un codice prodotto)"
        Me.SpRiba.zColoreBlu = False
        Me.SpRiba.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.SpRiba.zEsceAncheSeNonEsiste = False
        Me.SpRiba.zEventoBinocolo = False
        Me.SpRiba.zINIfile = ""
        Me.SpRiba.zLunCod = 80
        Me.SpRiba.zLunLabel = 170
        Me.SpRiba.zMaiuscolo = True
        Me.SpRiba.zMaxLength = 32767
        Me.SpRiba.zNomeCampoDescr = "Descrizione"
        Me.SpRiba.zNomeCampoDescr1 = ""
        Me.SpRiba.zNomeCampoField = ""
        Me.SpRiba.zNomeCampoIngresso = "Cod"
        Me.SpRiba.zObbligatorio = False
        Me.SpRiba.zOrderBy = ""
        Me.SpRiba.zOrdineDescrescente = False
        Me.SpRiba.zPriorita = 0
        Me.SpRiba.zRecordSource = "Select * from zCodiciRiga"
        Me.SpRiba.zRsData = "TaInte"
        Me.SpRiba.zSt = Nothing
        Me.SpRiba.zTipo = GetType(String)
        Me.SpRiba.zTitolo = "Anagrafica prodotti"
        Me.SpRiba.zToolTipDescrizione = Nothing
        Me.SpRiba.zTrePt = False
        '
        'Sc1
        '
        Me.Sc1.BackColor = System.Drawing.Color.Transparent
        Me.Sc1.Location = New System.Drawing.Point(15, 198)
        Me.Sc1.Name = "Sc1"
        Me.Sc1.Size = New System.Drawing.Size(208, 23)
        Me.Sc1.TabIndex = 715
        Me.Sc1.Value = ""
        Me.Sc1.zAllineaDx = False
        Me.Sc1.zCaption = "Sconto %"
        Me.Sc1.zColoreBlu = False
        Me.Sc1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc1.zLunLabel = 170
        Me.Sc1.zMaiuscolo = True
        Me.Sc1.zMaxDecimali = -1
        Me.Sc1.zMaxLength = 32767
        Me.Sc1.zMultiLine = False
        Me.Sc1.zNomeCampoField = ""
        Me.Sc1.zNumDecimali = 0
        Me.Sc1.zPriorita = 0
        Me.Sc1.zRsData = "TaInte"
        Me.Sc1.zTipo = GetType(String)
        Me.Sc1.zToolTipDescrizione = Nothing
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 282)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(211, 16)
        Me.Label23.TabIndex = 713
        Me.Label23.Text = "Dati riservati all'anagrafica cliente:"
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(738, 435)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(21, 20)
        Me.McHelp4.TabIndex = 711
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = ""
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp4.zFileDaAprire = "RegFatture-McHelp10.aspx"
        '
        'Listino
        '
        Me.Listino.BackColor = System.Drawing.Color.Transparent
        Me.Listino.Location = New System.Drawing.Point(15, 172)
        Me.Listino.Name = "Listino"
        Me.Listino.Size = New System.Drawing.Size(488, 23)
        Me.Listino.TabIndex = 711
        Me.Listino.Value = ""
        Me.Listino.zAllineaDx = False
        Me.Listino.zCaption = "Listino"
        Me.Listino.zColoreBlu = False
        Me.Listino.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Listino.zEsceAncheSeNonEsiste = False
        Me.Listino.zEventoBinocolo = False
        Me.Listino.zINIfile = ""
        Me.Listino.zLunCod = 80
        Me.Listino.zLunLabel = 170
        Me.Listino.zMaiuscolo = True
        Me.Listino.zMaxLength = 32767
        Me.Listino.zNomeCampoDescr = "Descrizione"
        Me.Listino.zNomeCampoDescr1 = ""
        Me.Listino.zNomeCampoField = ""
        Me.Listino.zNomeCampoIngresso = "Cod"
        Me.Listino.zObbligatorio = False
        Me.Listino.zOrderBy = "cod"
        Me.Listino.zOrdineDescrescente = False
        Me.Listino.zPriorita = 0
        Me.Listino.zRecordSource = "Select * from Listini"
        Me.Listino.zRsData = "TaInte"
        Me.Listino.zSt = Nothing
        Me.Listino.zTipo = GetType(String)
        Me.Listino.zTitolo = "Listini"
        Me.Listino.zToolTipDescrizione = Nothing
        Me.Listino.zTrePt = True
        '
        'DescrMag
        '
        Me.DescrMag.BackColor = System.Drawing.Color.Transparent
        Me.DescrMag.Location = New System.Drawing.Point(701, 62)
        Me.DescrMag.Name = "DescrMag"
        Me.DescrMag.Size = New System.Drawing.Size(148, 20)
        Me.DescrMag.TabIndex = 710
        Me.DescrMag.Value = ""
        Me.DescrMag.Visible = False
        Me.DescrMag.zAllineaDx = False
        Me.DescrMag.zCaption = "DescrMag"
        Me.DescrMag.zColoreBlu = False
        Me.DescrMag.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DescrMag.zLunLabel = 130
        Me.DescrMag.zMaiuscolo = True
        Me.DescrMag.zMaxDecimali = -1
        Me.DescrMag.zMaxLength = 32767
        Me.DescrMag.zMultiLine = False
        Me.DescrMag.zNomeCampoField = ""
        Me.DescrMag.zNumDecimali = 0
        Me.DescrMag.zPriorita = 0
        Me.DescrMag.zRsData = "TaInte"
        Me.DescrMag.zTipo = GetType(String)
        Me.DescrMag.zToolTipDescrizione = Nothing
        '
        'Agente
        '
        Me.Agente.BackColor = System.Drawing.Color.Transparent
        Me.Agente.Location = New System.Drawing.Point(14, 300)
        Me.Agente.Name = "Agente"
        Me.Agente.Size = New System.Drawing.Size(555, 23)
        Me.Agente.TabIndex = 708
        Me.Agente.Value = ""
        Me.Agente.zAllineaDx = False
        Me.Agente.zCaption = "Agente"
        Me.Agente.zColoreBlu = False
        Me.Agente.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Agente.zEsceAncheSeNonEsiste = False
        Me.Agente.zEventoBinocolo = False
        Me.Agente.zINIfile = ""
        Me.Agente.zLunCod = 50
        Me.Agente.zLunLabel = 170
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
        Me.Agente.zRsData = "TaInte"
        Me.Agente.zSt = Nothing
        Me.Agente.zTipo = GetType(String)
        Me.Agente.zTitolo = "agenti"
        Me.Agente.zToolTipDescrizione = Nothing
        Me.Agente.zTrePt = True
        '
        'RaggruppoRigheDdt
        '
        Me.RaggruppoRigheDdt.BackColor = System.Drawing.Color.Transparent
        Me.RaggruppoRigheDdt.Location = New System.Drawing.Point(14, 438)
        Me.RaggruppoRigheDdt.Name = "RaggruppoRigheDdt"
        Me.RaggruppoRigheDdt.Size = New System.Drawing.Size(738, 21)
        Me.RaggruppoRigheDdt.TabIndex = 616
        Me.RaggruppoRigheDdt.Value = ""
        Me.RaggruppoRigheDdt.zAllineaDx = False
        Me.RaggruppoRigheDdt.zCaption = "Fatturazione automatica ddt emessi: raggruppo righe con medesimo codice, descrizi" & _
    "one, prezzi, sconti, contropartita, codice iva, ..."
        Me.RaggruppoRigheDdt.zColoreBlu = False
        Me.RaggruppoRigheDdt.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.RaggruppoRigheDdt.zLunLabel = 100
        Me.RaggruppoRigheDdt.zMaiuscolo = False
        Me.RaggruppoRigheDdt.zMaxDecimali = -1
        Me.RaggruppoRigheDdt.zMaxLength = 32767
        Me.RaggruppoRigheDdt.zMultiLine = False
        Me.RaggruppoRigheDdt.zNomeCampoField = Nothing
        Me.RaggruppoRigheDdt.zNumDecimali = 2
        Me.RaggruppoRigheDdt.zPriorita = 0
        Me.RaggruppoRigheDdt.zRsData = "TaInte"
        Me.RaggruppoRigheDdt.zTipo = GetType(Boolean)
        Me.RaggruppoRigheDdt.zToolTipDescrizione = Nothing
        '
        'DtLintento
        '
        Me.DtLintento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DtLintento.Location = New System.Drawing.Point(433, 362)
        Me.DtLintento.Name = "DtLintento"
        Me.DtLintento.Size = New System.Drawing.Size(78, 25)
        Me.DtLintento.TabIndex = 709
        Me.DtLintento.Value = ""
        Me.DtLintento.zAllineaDx = True
        Me.DtLintento.zCaption = "del"
        Me.DtLintento.zColoreBlu = False
        Me.DtLintento.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.DtLintento.zLunLabel = 25
        Me.DtLintento.zMaiuscolo = True
        Me.DtLintento.zMaxDecimali = -1
        Me.DtLintento.zMaxLength = 32767
        Me.DtLintento.zMultiLine = False
        Me.DtLintento.zNomeCampoField = ""
        Me.DtLintento.zNumDecimali = 0
        Me.DtLintento.zPriorita = 0
        Me.DtLintento.zRsData = "TaInte"
        Me.DtLintento.zTipo = GetType(Date)
        Me.DtLintento.zToolTipDescrizione = Nothing
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(18, 70)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(551, 23)
        Me.Pagamento.TabIndex = 200
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "Codice pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Pagamento.zEsceAncheSeNonEsiste = False
        Me.Pagamento.zEventoBinocolo = False
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 40
        Me.Pagamento.zLunLabel = 170
        Me.Pagamento.zMaiuscolo = True
        Me.Pagamento.zMaxLength = 32767
        Me.Pagamento.zNomeCampoDescr = "Descrizione"
        Me.Pagamento.zNomeCampoDescr1 = ""
        Me.Pagamento.zNomeCampoField = ""
        Me.Pagamento.zNomeCampoIngresso = "Cod"
        Me.Pagamento.zObbligatorio = False
        Me.Pagamento.zOrderBy = "Cod"
        Me.Pagamento.zOrdineDescrescente = False
        Me.Pagamento.zPriorita = 0
        Me.Pagamento.zRecordSource = "select * from zpagamento"
        Me.Pagamento.zRsData = "TaInte"
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = "Ricerca codici pagamento"
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = True
        '
        'IbanDaPagamento
        '
        Me.IbanDaPagamento.BackColor = System.Drawing.Color.Transparent
        Me.IbanDaPagamento.Location = New System.Drawing.Point(18, 94)
        Me.IbanDaPagamento.Name = "IbanDaPagamento"
        Me.IbanDaPagamento.Size = New System.Drawing.Size(456, 20)
        Me.IbanDaPagamento.TabIndex = 211
        Me.IbanDaPagamento.Value = ""
        Me.IbanDaPagamento.zAllineaDx = False
        Me.IbanDaPagamento.zCaption = "in emissione fatture prendo iban e banca da codice di pagamento anzichè quelli in" & _
    "dicati sotto"
        Me.IbanDaPagamento.zColoreBlu = False
        Me.IbanDaPagamento.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.IbanDaPagamento.zLunLabel = 100
        Me.IbanDaPagamento.zMaiuscolo = False
        Me.IbanDaPagamento.zMaxDecimali = -1
        Me.IbanDaPagamento.zMaxLength = 32767
        Me.IbanDaPagamento.zMultiLine = False
        Me.IbanDaPagamento.zNomeCampoField = Nothing
        Me.IbanDaPagamento.zNumDecimali = 2
        Me.IbanDaPagamento.zPriorita = 0
        Me.IbanDaPagamento.zRsData = "TaInte"
        Me.IbanDaPagamento.zTipo = GetType(Boolean)
        Me.IbanDaPagamento.zToolTipDescrizione = Nothing
        '
        'Bic
        '
        Me.Bic.BackColor = System.Drawing.Color.Transparent
        Me.Bic.Location = New System.Drawing.Point(438, 114)
        Me.Bic.Name = "Bic"
        Me.Bic.Size = New System.Drawing.Size(123, 24)
        Me.Bic.TabIndex = 210
        Me.Bic.Value = ""
        Me.Bic.zAllineaDx = False
        Me.Bic.zCaption = "bic"
        Me.Bic.zColoreBlu = False
        Me.Bic.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(15, 24)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(245, 40)
        Me.McHelp3.TabIndex = 123
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp3.zFileDaAprire = "zzAnagrafiche-McHelp.html#DatiFatture"
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.Label15)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.Location = New System.Drawing.Point(572, 62)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(348, 122)
        Me.Frame9.TabIndex = 119
        '
        'Frame9
        '
        Me.Frame9.zCaption = "descrizione estesa del codice pagamento"
        Me.Frame9.zColore = System.Drawing.Color.Transparent
        Me.Frame9.zColoreLabel = System.Drawing.Color.Black
        Me.Frame9.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.zSpessoreBordo = 0
        Me.Frame9.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame9.zTred = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(342, 106)
        Me.Label15.TabIndex = 89
        Me.Label15.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Label15.zText = "Label1"
        Me.Label15.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(15, 139)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(457, 24)
        Me.Banca.TabIndex = 202
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "Banca in chiaro"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Banca.zLunLabel = 170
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
        'RitenutaBFatture
        '
        Me.RitenutaBFatture.BackColor = System.Drawing.Color.Transparent
        Me.RitenutaBFatture.Location = New System.Drawing.Point(701, 44)
        Me.RitenutaBFatture.Name = "RitenutaBFatture"
        Me.RitenutaBFatture.Size = New System.Drawing.Size(529, 20)
        Me.RitenutaBFatture.TabIndex = 209
        Me.RitenutaBFatture.Value = ""
        Me.RitenutaBFatture.Visible = False
        Me.RitenutaBFatture.zAllineaDx = False
        Me.RitenutaBFatture.zCaption = "Codice ritenuta B per fatture"
        Me.RitenutaBFatture.zColoreBlu = False
        Me.RitenutaBFatture.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RitenutaBFatture.zEsceAncheSeNonEsiste = False
        Me.RitenutaBFatture.zEventoBinocolo = False
        Me.RitenutaBFatture.zINIfile = ""
        Me.RitenutaBFatture.zLunCod = 35
        Me.RitenutaBFatture.zLunLabel = 150
        Me.RitenutaBFatture.zMaiuscolo = True
        Me.RitenutaBFatture.zMaxLength = 32767
        Me.RitenutaBFatture.zNomeCampoDescr = "Descrizione"
        Me.RitenutaBFatture.zNomeCampoDescr1 = ""
        Me.RitenutaBFatture.zNomeCampoField = ""
        Me.RitenutaBFatture.zNomeCampoIngresso = "Cod"
        Me.RitenutaBFatture.zObbligatorio = False
        Me.RitenutaBFatture.zOrderBy = "Cod"
        Me.RitenutaBFatture.zOrdineDescrescente = False
        Me.RitenutaBFatture.zPriorita = 0
        Me.RitenutaBFatture.zRecordSource = "select * from zritenute"
        Me.RitenutaBFatture.zRsData = "TaInte"
        Me.RitenutaBFatture.zSt = Nothing
        Me.RitenutaBFatture.zTipo = GetType(String)
        Me.RitenutaBFatture.zTitolo = "Ricerca Ritenute"
        Me.RitenutaBFatture.zToolTipDescrizione = Nothing
        Me.RitenutaBFatture.zTrePt = False
        '
        'RitenutaAFatture
        '
        Me.RitenutaAFatture.BackColor = System.Drawing.Color.Transparent
        Me.RitenutaAFatture.Location = New System.Drawing.Point(701, 24)
        Me.RitenutaAFatture.Name = "RitenutaAFatture"
        Me.RitenutaAFatture.Size = New System.Drawing.Size(529, 20)
        Me.RitenutaAFatture.TabIndex = 208
        Me.RitenutaAFatture.Value = ""
        Me.RitenutaAFatture.Visible = False
        Me.RitenutaAFatture.zAllineaDx = False
        Me.RitenutaAFatture.zCaption = "Codice ritenuta A per fatture"
        Me.RitenutaAFatture.zColoreBlu = False
        Me.RitenutaAFatture.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RitenutaAFatture.zEsceAncheSeNonEsiste = False
        Me.RitenutaAFatture.zEventoBinocolo = False
        Me.RitenutaAFatture.zINIfile = ""
        Me.RitenutaAFatture.zLunCod = 35
        Me.RitenutaAFatture.zLunLabel = 150
        Me.RitenutaAFatture.zMaiuscolo = True
        Me.RitenutaAFatture.zMaxLength = 32767
        Me.RitenutaAFatture.zNomeCampoDescr = "Descrizione"
        Me.RitenutaAFatture.zNomeCampoDescr1 = ""
        Me.RitenutaAFatture.zNomeCampoField = ""
        Me.RitenutaAFatture.zNomeCampoIngresso = "Cod"
        Me.RitenutaAFatture.zObbligatorio = False
        Me.RitenutaAFatture.zOrderBy = "Cod"
        Me.RitenutaAFatture.zOrdineDescrescente = False
        Me.RitenutaAFatture.zPriorita = 0
        Me.RitenutaAFatture.zRecordSource = "select * from zritenute"
        Me.RitenutaAFatture.zRsData = "TaInte"
        Me.RitenutaAFatture.zSt = Nothing
        Me.RitenutaAFatture.zTipo = GetType(String)
        Me.RitenutaAFatture.zTitolo = "Ricerca Ritenute"
        Me.RitenutaAFatture.zToolTipDescrizione = Nothing
        Me.RitenutaAFatture.zTrePt = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.Label5)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.CFPX)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.FrameImpostazioniAnagrafica)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(938, 566)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Cornsilk
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(907, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 23)
        Me.Label5.TabIndex = 60
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 18)
        Me.McHelp1.Name = "McHelp1"
    End Sub

End Class
