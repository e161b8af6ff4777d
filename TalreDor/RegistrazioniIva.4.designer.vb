Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart4()
        '
        'LabelScadenzeCreate
        '
        Me.LabelScadenzeCreate.Size = New System.Drawing.Size(111, 13)
        Me.LabelScadenzeCreate.TabIndex = 92
        Me.LabelScadenzeCreate.Text = "LabelScadenzeCreate"
        Me.LabelScadenzeCreate.Visible = False
        Me.LabelScadenzeCreate.zDimensione = BrariZa.Varie.Dimensioni.cinque
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(11, 260)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(804, 91)
        Me.GrigliaRigheScad.TabIndex = 608
        Me.GrigliaRigheScad.zAbilitaCerca = True
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = "Scadenze"
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Green
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSelezBluConAspRiga = True
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'GrigliaAnticipi
        '
        Me.GrigliaAnticipi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.Location = New System.Drawing.Point(9, 389)
        Me.GrigliaAnticipi.Name = "GrigliaAnticipi"
        Me.GrigliaAnticipi.Size = New System.Drawing.Size(339, 88)
        Me.GrigliaAnticipi.TabIndex = 600
        Me.GrigliaAnticipi.zAbilitaCerca = True
        Me.GrigliaAnticipi.zAbilitaFiltra = False
        Me.GrigliaAnticipi.zAdattaColonneAlTitolo = False
        Me.GrigliaAnticipi.zAlternateColor = False
        Me.GrigliaAnticipi.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaAnticipi.zCaption = "Selezione anticipi da attribuire alla fattura"
        Me.GrigliaAnticipi.zColoreLabel = System.Drawing.Color.Green
        Me.GrigliaAnticipi.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAnticipi.zNomeCampoIngresso = Nothing
        Me.GrigliaAnticipi.ZOrderBy = Nothing
        Me.GrigliaAnticipi.zOrdineDescrescente = False
        Me.GrigliaAnticipi.ZRecordSource = Nothing
        Me.GrigliaAnticipi.zSelezBluConAspRiga = True
        Me.GrigliaAnticipi.zSpessoreBordo = 1
        Me.GrigliaAnticipi.ZTabTemp = ""
        Me.GrigliaAnticipi.zTred = False
        Me.GrigliaAnticipi.zValoreIniziale = Nothing
        '
        'pImpostaPagamento_e_scadenze
        '
        Me.pImpostaPagamento_e_scadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImpostaPagamento_e_scadenze.ForeColor = System.Drawing.Color.Black
        Me.pImpostaPagamento_e_scadenze.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImpostaPagamento_e_scadenze.Location = New System.Drawing.Point(13, 83)
        Me.pImpostaPagamento_e_scadenze.Name = "pImpostaPagamento_e_scadenze"
        Me.pImpostaPagamento_e_scadenze.Size = New System.Drawing.Size(371, 43)
        Me.pImpostaPagamento_e_scadenze.TabIndex = 601
        Me.pImpostaPagamento_e_scadenze.Text = "Compila automaticamente registrazione pagamento e scadenze in base al codice paga" & _
    "mento"
        Me.pImpostaPagamento_e_scadenze.UseVisualStyleBackColor = True
        Me.pImpostaPagamento_e_scadenze.zTipo = BrariZa.Bottone.TipiBottone.inserisce
        Me.pImpostaPagamento_e_scadenze.zTred = False
        '
        'CKPagamento
        '
        Me.CKPagamento.AutoSize = True
        Me.CKPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKPagamento.ForeColor = System.Drawing.Color.Green
        Me.CKPagamento.Location = New System.Drawing.Point(23, 135)
        Me.CKPagamento.Name = "CKPagamento"
        Me.CKPagamento.Size = New System.Drawing.Size(231, 20)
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
        Me.FramePagamento.Location = New System.Drawing.Point(12, 148)
        Me.FramePagamento.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePagamento.Name = "FramePagamento"
        Me.FramePagamento.Size = New System.Drawing.Size(803, 89)
        Me.FramePagamento.TabIndex = 603
        Me.FramePagamento.zCaption = ""
        Me.FramePagamento.zColore = System.Drawing.Color.Transparent
        Me.FramePagamento.zColoreLabel = System.Drawing.Color.Green
        Me.FramePagamento.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FramePagamento.zSpessoreBordo = 1
        Me.FramePagamento.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FramePagamento.zTred = False
        '
        'DataPagamento
        '
        Me.DataPagamento.BackColor = System.Drawing.Color.Transparent
        Me.DataPagamento.Location = New System.Drawing.Point(6, 59)
        Me.DataPagamento.Name = "DataPagamento"
        Me.DataPagamento.Size = New System.Drawing.Size(198, 23)
        Me.DataPagamento.TabIndex = 606
        Me.DataPagamento.Value = ""
        Me.DataPagamento.zAllineaDx = False
        Me.DataPagamento.zCaption = "Data registrazione"
        Me.DataPagamento.zColoreBlu = False
        Me.DataPagamento.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.DataPagamento.zLunLabel = 130
        Me.DataPagamento.zMaiuscolo = False
        Me.DataPagamento.zMaxDecimali = -1
        Me.DataPagamento.zMaxLength = 32767
        Me.DataPagamento.zMultiLine = False
        Me.DataPagamento.zNomeCampoField = Nothing
        Me.DataPagamento.zNumDecimali = 0
        Me.DataPagamento.zPriorita = 0
        Me.DataPagamento.zRsData = ""
        Me.DataPagamento.zTipo = GetType(Date)
        Me.DataPagamento.zToolTipDescrizione = Nothing
        '
        'DescrizionePagamento
        '
        Me.DescrizionePagamento.BackColor = System.Drawing.Color.Transparent
        Me.DescrizionePagamento.Location = New System.Drawing.Point(514, 50)
        Me.DescrizionePagamento.Name = "DescrizionePagamento"
        Me.DescrizionePagamento.Size = New System.Drawing.Size(264, 32)
        Me.DescrizionePagamento.TabIndex = 607
        Me.DescrizionePagamento.Value = ""
        Me.DescrizionePagamento.zAllineaDx = True
        Me.DescrizionePagamento.zCaption = "Descrizione aggiuntiva"
        Me.DescrizionePagamento.zColoreBlu = False
        Me.DescrizionePagamento.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.DescrizionePagamento.zLunLabel = 60
        Me.DescrizionePagamento.zMaiuscolo = False
        Me.DescrizionePagamento.zMaxDecimali = -1
        Me.DescrizionePagamento.zMaxLength = 32767
        Me.DescrizionePagamento.zMultiLine = True
        Me.DescrizionePagamento.zNomeCampoField = Nothing
        Me.DescrizionePagamento.zNumDecimali = 0
        Me.DescrizionePagamento.zPriorita = 0
        Me.DescrizionePagamento.zRsData = ""
        Me.DescrizionePagamento.zTipo = GetType(String)
        Me.DescrizionePagamento.zToolTipDescrizione = Nothing
        '
        'NProtPagamento
        '
        Me.NProtPagamento.BackColor = System.Drawing.Color.Transparent
        Me.NProtPagamento.Enabled = False
        Me.NProtPagamento.Location = New System.Drawing.Point(616, 4)
        Me.NProtPagamento.Name = "NProtPagamento"
        Me.NProtPagamento.Size = New System.Drawing.Size(82, 20)
        Me.NProtPagamento.TabIndex = 16
        Me.NProtPagamento.Value = ""
        Me.NProtPagamento.zAllineaDx = True
        Me.NProtPagamento.zCaption = "N.Prot."
        Me.NProtPagamento.zColoreBlu = False
        Me.NProtPagamento.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.NProtPagamento.zLunLabel = 40
        Me.NProtPagamento.zMaiuscolo = False
        Me.NProtPagamento.zMaxDecimali = -1
        Me.NProtPagamento.zMaxLength = 32767
        Me.NProtPagamento.zMultiLine = False
        Me.NProtPagamento.zNomeCampoField = Nothing
        Me.NProtPagamento.zNumDecimali = 0
        Me.NProtPagamento.zPriorita = 0
        Me.NProtPagamento.zRsData = ""
        Me.NProtPagamento.zTipo = GetType(Short)
        Me.NProtPagamento.zToolTipDescrizione = Nothing
        '
        'ContoPagamento
        '
        Me.ContoPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ContoPagamento.Location = New System.Drawing.Point(6, 32)
        Me.ContoPagamento.Name = "ContoPagamento"
        Me.ContoPagamento.Size = New System.Drawing.Size(502, 23)
        Me.ContoPagamento.TabIndex = 604
        Me.ContoPagamento.Value = ""
        Me.ContoPagamento.zAllineaDx = False
        Me.ContoPagamento.zCaption = "Conto (dddaaaa)"
        Me.ContoPagamento.zColoreBlu = False
        Me.ContoPagamento.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.ContoPagamento.zEsceAncheSeNonEsiste = False
        Me.ContoPagamento.zEventoBinocolo = True
        Me.ContoPagamento.zINIfile = ""
        Me.ContoPagamento.zLunCod = 80
        Me.ContoPagamento.zLunLabel = 130
        Me.ContoPagamento.zMaiuscolo = True
        Me.ContoPagamento.zMaxLength = 32767
        Me.ContoPagamento.zNomeCampoDescr = "descrizione1"
        Me.ContoPagamento.zNomeCampoDescr1 = ""
        Me.ContoPagamento.zNomeCampoField = ""
        Me.ContoPagamento.zNomeCampoIngresso = "cod"
        Me.ContoPagamento.zObbligatorio = False
        Me.ContoPagamento.zOrderBy = "cod"
        Me.ContoPagamento.zOrdineDescrescente = False
        Me.ContoPagamento.zPriorita = 0
        Me.ContoPagamento.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoPagamento.zRsData = ""
        Me.ContoPagamento.zSt = Nothing
        Me.ContoPagamento.zTipo = GetType(String)
        Me.ContoPagamento.zTitolo = "Ricerca piano dei conti"
        Me.ContoPagamento.zToolTipDescrizione = Nothing
        Me.ContoPagamento.zTrePt = True
        '
        'ImpPagamento
        '
        Me.ImpPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ImpPagamento.Location = New System.Drawing.Point(213, 58)
        Me.ImpPagamento.Name = "ImpPagamento"
        Me.ImpPagamento.Size = New System.Drawing.Size(169, 24)
        Me.ImpPagamento.TabIndex = 605
        Me.ImpPagamento.Value = ""
        Me.ImpPagamento.zAllineaDx = False
        Me.ImpPagamento.zCaption = "Importo"
        Me.ImpPagamento.zColoreBlu = False
        Me.ImpPagamento.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.ImpPagamento.zLunLabel = 60
        Me.ImpPagamento.zMaiuscolo = False
        Me.ImpPagamento.zMaxDecimali = -1
        Me.ImpPagamento.zMaxLength = 32767
        Me.ImpPagamento.zMultiLine = False
        Me.ImpPagamento.zNomeCampoField = Nothing
        Me.ImpPagamento.zNumDecimali = 2
        Me.ImpPagamento.zPriorita = 0
        Me.ImpPagamento.zRsData = ""
        Me.ImpPagamento.zTipo = GetType(Decimal)
        Me.ImpPagamento.zToolTipDescrizione = Nothing
        '
        'ArticoloPagamento
        '
        Me.ArticoloPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloPagamento.Enabled = False
        Me.ArticoloPagamento.Location = New System.Drawing.Point(701, 4)
        Me.ArticoloPagamento.Name = "ArticoloPagamento"
        Me.ArticoloPagamento.Size = New System.Drawing.Size(69, 20)
        Me.ArticoloPagamento.TabIndex = 4
        Me.ArticoloPagamento.Value = ""
        Me.ArticoloPagamento.zAllineaDx = True
        Me.ArticoloPagamento.zCaption = "n.reg."
        Me.ArticoloPagamento.zColoreBlu = False
        Me.ArticoloPagamento.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.ArticoloPagamento.zLunLabel = 30
        Me.ArticoloPagamento.zMaiuscolo = False
        Me.ArticoloPagamento.zMaxDecimali = -1
        Me.ArticoloPagamento.zMaxLength = 32767
        Me.ArticoloPagamento.zMultiLine = False
        Me.ArticoloPagamento.zNomeCampoField = Nothing
        Me.ArticoloPagamento.zNumDecimali = 0
        Me.ArticoloPagamento.zPriorita = 0
        Me.ArticoloPagamento.zRsData = ""
        Me.ArticoloPagamento.zTipo = GetType(Short)
        Me.ArticoloPagamento.zToolTipDescrizione = Nothing
        '
        'CausalePagamento
        '
        Me.CausalePagamento.BackColor = System.Drawing.Color.Transparent
        Me.CausalePagamento.Location = New System.Drawing.Point(6, 8)
        Me.CausalePagamento.Name = "CausalePagamento"
        Me.CausalePagamento.Size = New System.Drawing.Size(502, 23)
        Me.CausalePagamento.TabIndex = 603
        Me.CausalePagamento.Value = ""
        Me.CausalePagamento.zAllineaDx = False
        Me.CausalePagamento.zCaption = "Causale contabile"
        Me.CausalePagamento.zColoreBlu = False
        Me.CausalePagamento.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.CausalePagamento.zEsceAncheSeNonEsiste = False
        Me.CausalePagamento.zEventoBinocolo = False
        Me.CausalePagamento.zINIfile = ""
        Me.CausalePagamento.zLunCod = 80
        Me.CausalePagamento.zLunLabel = 130
        Me.CausalePagamento.zMaiuscolo = True
        Me.CausalePagamento.zMaxLength = 32767
        Me.CausalePagamento.zNomeCampoDescr = "descrizione"
        Me.CausalePagamento.zNomeCampoDescr1 = ""
        Me.CausalePagamento.zNomeCampoField = ""
        Me.CausalePagamento.zNomeCampoIngresso = "cod"
        Me.CausalePagamento.zObbligatorio = False
        Me.CausalePagamento.zOrderBy = "cod"
        Me.CausalePagamento.zOrdineDescrescente = False
        Me.CausalePagamento.zPriorita = 0
        Me.CausalePagamento.zRecordSource = "Select * from zCausaliArt"
        Me.CausalePagamento.zRsData = ""
        Me.CausalePagamento.zSt = Nothing
        Me.CausalePagamento.zTipo = GetType(String)
        Me.CausalePagamento.zTitolo = "Ricerca causali contabili"
        Me.CausalePagamento.zToolTipDescrizione = Nothing
        Me.CausalePagamento.zTrePt = True
        '
        'PNuovaRigaScad
        '
        Me.PNuovaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PNuovaRigaScad.ForeColor = System.Drawing.Color.Black
        Me.PNuovaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaScad.Location = New System.Drawing.Point(20, 353)
        Me.PNuovaRigaScad.Name = "PNuovaRigaScad"
        Me.PNuovaRigaScad.Size = New System.Drawing.Size(177, 24)
        Me.PNuovaRigaScad.TabIndex = 609
        Me.PNuovaRigaScad.Text = "Inserimento manuale scadenza"
        Me.PNuovaRigaScad.UseVisualStyleBackColor = True
        Me.PNuovaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.nuovo
        Me.PNuovaRigaScad.zTred = False
        '
        'TotScad
        '
        Me.TotScad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotScad.ForeColor = System.Drawing.Color.Green
        Me.TotScad.Location = New System.Drawing.Point(651, 445)
        Me.TotScad.Name = "TotScad"
        Me.TotScad.Size = New System.Drawing.Size(231, 20)
        Me.TotScad.TabIndex = 43
        Me.TotScad.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotScad.zCaption = "scadenze                  "
        Me.TotScad.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.TotScad.ZLarghezza = 0
        Me.TotScad.zMaschera = "#,###,##0.00"
        Me.TotScad.zNoBordo = False
        '
        'TabDati4
        '
        Me.TabDati4.Controls.Add(Me.Frame7)
        Me.TabDati4.Location = New System.Drawing.Point(2, 2)
        Me.TabDati4.Name = "TabDati4"
        Me.TabDati4.Size = New System.Drawing.Size(912, 511)
        Me.TabDati4.TabIndex = 3
        Me.TabDati4.zEnabled = True
        Me.TabDati4.zText = "reverse charge"
        Me.TabDati4.zVisible = True
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.IvaRevCh)
        Me.Frame7.Controls.Add(Me.TotRevCh)
        Me.Frame7.Controls.Add(Me.PanelAutofatturaXml)
        Me.Frame7.Controls.Add(Me.McHelp4)
        Me.Frame7.Controls.Add(Me.CKRevChargeCosto)
        Me.Frame7.Controls.Add(Me.CKRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeCosto)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(8, 4)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(896, 503)
        Me.Frame7.TabIndex = 60
        Me.Frame7.zCaption = "Fattura soggetta a reverse charge"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 0
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'IvaRevCh
        '
        Me.IvaRevCh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IvaRevCh.Location = New System.Drawing.Point(401, 85)
        Me.IvaRevCh.Name = "IvaRevCh"
        Me.IvaRevCh.Size = New System.Drawing.Size(216, 20)
        Me.IvaRevCh.TabIndex = 70
        Me.IvaRevCh.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.IvaRevCh.zCaption = "iva reverse charge"
        Me.IvaRevCh.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.IvaRevCh.ZLarghezza = 0
        Me.IvaRevCh.zMaschera = "#,###,##0.00"
        Me.IvaRevCh.zNoBordo = False
        '
        'TotRevCh
        '
        Me.TotRevCh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRevCh.Location = New System.Drawing.Point(356, 59)
        Me.TotRevCh.Name = "TotRevCh"
        Me.TotRevCh.Size = New System.Drawing.Size(261, 20)
        Me.TotRevCh.TabIndex = 69
        Me.TotRevCh.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRevCh.zCaption = "imponibile reverse charge"
        Me.TotRevCh.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.TotRevCh.ZLarghezza = 0
        Me.TotRevCh.zMaschera = "#,###,##0.00"
        Me.TotRevCh.zNoBordo = False
        '
        'PanelAutofatturaXml
        '
        Me.PanelAutofatturaXml.Controls.Add(Me.Label13)
        Me.PanelAutofatturaXml.Controls.Add(Me.StatoXmlRevChargeAutofattura)
        Me.PanelAutofatturaXml.Location = New System.Drawing.Point(706, 25)
        Me.PanelAutofatturaXml.Name = "PanelAutofatturaXml"
        Me.PanelAutofatturaXml.Size = New System.Drawing.Size(173, 41)
        Me.PanelAutofatturaXml.TabIndex = 506
        Me.PanelAutofatturaXml.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 16)
        Me.Label13.TabIndex = 721
        Me.Label13.Text = "Non usato!!!!!"
        '
        'StatoXmlRevChargeAutofattura
        '
        Me.StatoXmlRevChargeAutofattura.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StatoXmlRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.StatoXmlRevChargeAutofattura.Location = New System.Drawing.Point(3, 20)
        Me.StatoXmlRevChargeAutofattura.Name = "StatoXmlRevChargeAutofattura"
        Me.StatoXmlRevChargeAutofattura.Size = New System.Drawing.Size(331, 21)
        Me.StatoXmlRevChargeAutofattura.TabIndex = 720
        Me.StatoXmlRevChargeAutofattura.Value = ""
        Me.StatoXmlRevChargeAutofattura.zAllineaDx = False
        Me.StatoXmlRevChargeAutofattura.zCaption = "Stato invio"
        Me.StatoXmlRevChargeAutofattura.zColoreBlu = False
        Me.StatoXmlRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.StatoXmlRevChargeAutofattura.zEsceAncheSeNonEsiste = False
        Me.StatoXmlRevChargeAutofattura.zEventoBinocolo = False
        Me.StatoXmlRevChargeAutofattura.zINIfile = ""
        Me.StatoXmlRevChargeAutofattura.zLunCod = 40
        Me.StatoXmlRevChargeAutofattura.zLunLabel = 80
        Me.StatoXmlRevChargeAutofattura.zMaiuscolo = True
        Me.StatoXmlRevChargeAutofattura.zMaxLength = 32767
        Me.StatoXmlRevChargeAutofattura.zNomeCampoDescr = "Descrizione"
        Me.StatoXmlRevChargeAutofattura.zNomeCampoDescr1 = ""
        Me.StatoXmlRevChargeAutofattura.zNomeCampoField = ""
        Me.StatoXmlRevChargeAutofattura.zNomeCampoIngresso = "Cod"
        Me.StatoXmlRevChargeAutofattura.zObbligatorio = False
        Me.StatoXmlRevChargeAutofattura.zOrderBy = "Cod"
        Me.StatoXmlRevChargeAutofattura.zOrdineDescrescente = False
        Me.StatoXmlRevChargeAutofattura.zPriorita = 0
        Me.StatoXmlRevChargeAutofattura.zRecordSource = "Select * from StatiXml"
        Me.StatoXmlRevChargeAutofattura.zRsData = ""
        Me.StatoXmlRevChargeAutofattura.zSt = Nothing
        Me.StatoXmlRevChargeAutofattura.zTipo = GetType(String)
        Me.StatoXmlRevChargeAutofattura.zTitolo = "Stato fattura elettronica"
        Me.StatoXmlRevChargeAutofattura.zToolTipDescrizione = Nothing
        Me.StatoXmlRevChargeAutofattura.zTrePt = False
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(42, 35)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(273, 40)
        Me.McHelp4.TabIndex = 71
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "Clicca quì per istruzioni sulle fatture 'reverse charge'"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.McHelp4.zFileDaAprire = "RegistrazioniIva-McHelp.html#DatiReverseCharge"
        '
        'CKRevChargeCosto
        '
        Me.CKRevChargeCosto.AutoSize = True
        Me.CKRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKRevChargeCosto.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeCosto.Location = New System.Drawing.Point(68, 359)
        Me.CKRevChargeCosto.Name = "CKRevChargeCosto"
        Me.CKRevChargeCosto.Size = New System.Drawing.Size(247, 20)
        Me.CKRevChargeCosto.TabIndex = 504
        Me.CKRevChargeCosto.Text = "Registrazione 'costo a fornitore'"
        Me.CKRevChargeCosto.UseVisualStyleBackColor = True
        '
        'CKRevChargeAutofattura
        '
        Me.CKRevChargeAutofattura.AutoSize = True
        Me.CKRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKRevChargeAutofattura.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeAutofattura.Location = New System.Drawing.Point(70, 117)
        Me.CKRevChargeAutofattura.Name = "CKRevChargeAutofattura"
        Me.CKRevChargeAutofattura.Size = New System.Drawing.Size(201, 20)
        Me.CKRevChargeAutofattura.TabIndex = 500
        Me.CKRevChargeAutofattura.Text = "Registrazione Autofattura"
        Me.CKRevChargeAutofattura.UseVisualStyleBackColor = True
        '
        'FrameRevChargeAutofattura
        '
        Me.FrameRevChargeAutofattura.Controls.Add(Me.Panel3)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.Label10)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.NprotRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.CausaleRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.EstRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.ArticoloRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.DataRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.RivaRevCharge)
        Me.FrameRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRevChargeAutofattura.Location = New System.Drawing.Point(54, 128)
        Me.FrameRevChargeAutofattura.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeAutofattura.Name = "FrameRevChargeAutofattura"
        Me.FrameRevChargeAutofattura.Size = New System.Drawing.Size(725, 228)
        Me.FrameRevChargeAutofattura.TabIndex = 501
        Me.FrameRevChargeAutofattura.zCaption = ""
        Me.FrameRevChargeAutofattura.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeAutofattura.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeAutofattura.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRevChargeAutofattura.zSpessoreBordo = 1
        Me.FrameRevChargeAutofattura.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeAutofattura.zTred = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.pCollegaTD16)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.McHelp10)
        Me.Panel3.Controls.Add(Me.NDocRevChargeAutofattura)
        Me.Panel3.Controls.Add(Me.DtDocRevChargeAutofattura)
        Me.Panel3.Controls.Add(Me.QuadroRevChargeAutofattura)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.pVisualizzaXmlRevChargeAutofattura)
        Me.Panel3.Controls.Add(Me.NomeFileXmlRevChargeAutofattura)
        Me.Panel3.Location = New System.Drawing.Point(12, 92)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(693, 128)
        Me.Panel3.TabIndex = 722
        '
        'pCollegaTD16
        '
        Me.pCollegaTD16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollegaTD16.Location = New System.Drawing.Point(448, 7)
        Me.pCollegaTD16.Name = "pCollegaTD16"
        Me.pCollegaTD16.Size = New System.Drawing.Size(74, 40)
        Me.pCollegaTD16.TabIndex = 721
        Me.pCollegaTD16.Text = "Collega autofattura"
        Me.pCollegaTD16.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(525, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(165, 57)
        Me.Label14.TabIndex = 724
        Me.Label14.Text = """Collega autofattura"" consente di associare alla registrazione contabile l'autofa" & _
    "ttura ricevuta dallo SDI"
        '
        'McHelp10
        '
        Me.McHelp10.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp10.Location = New System.Drawing.Point(4, 2)
        Me.McHelp10.Name = "McHelp10"
        Me.McHelp10.Size = New System.Drawing.Size(22, 20)
        Me.McHelp10.TabIndex = 720
        Me.McHelp10.TabStop = False
        Me.McHelp10.zCaption = "vedi istruzioni per autofatture e fatture integrazione"
        Me.McHelp10.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.McHelp10.zFileDaAprire = "ApprofondimentiAutofatture.aspx"
        '
        'NDocRevChargeAutofattura
        '
        Me.NDocRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.NDocRevChargeAutofattura.Location = New System.Drawing.Point(3, 23)
        Me.NDocRevChargeAutofattura.Name = "NDocRevChargeAutofattura"
        Me.NDocRevChargeAutofattura.Size = New System.Drawing.Size(245, 24)
        Me.NDocRevChargeAutofattura.TabIndex = 714
        Me.NDocRevChargeAutofattura.Value = ""
        Me.NDocRevChargeAutofattura.zAllineaDx = False
        Me.NDocRevChargeAutofattura.zCaption = "N. e data"
        Me.NDocRevChargeAutofattura.zColoreBlu = False
        Me.NDocRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.NDocRevChargeAutofattura.zLunLabel = 70
        Me.NDocRevChargeAutofattura.zMaiuscolo = False
        Me.NDocRevChargeAutofattura.zMaxDecimali = -1
        Me.NDocRevChargeAutofattura.zMaxLength = 16
        Me.NDocRevChargeAutofattura.zMultiLine = False
        Me.NDocRevChargeAutofattura.zNomeCampoField = ""
        Me.NDocRevChargeAutofattura.zNumDecimali = 0
        Me.NDocRevChargeAutofattura.zPriorita = 0
        Me.NDocRevChargeAutofattura.zRsData = ""
        Me.NDocRevChargeAutofattura.zTipo = GetType(String)
        Me.NDocRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'DtDocRevChargeAutofattura
        '
        Me.DtDocRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.DtDocRevChargeAutofattura.Location = New System.Drawing.Point(252, 23)
        Me.DtDocRevChargeAutofattura.Name = "DtDocRevChargeAutofattura"
        Me.DtDocRevChargeAutofattura.Size = New System.Drawing.Size(66, 24)
        Me.DtDocRevChargeAutofattura.TabIndex = 713
        Me.DtDocRevChargeAutofattura.Value = ""
        Me.DtDocRevChargeAutofattura.zAllineaDx = False
        Me.DtDocRevChargeAutofattura.zCaption = "Data fattura"
        Me.DtDocRevChargeAutofattura.zColoreBlu = False
        Me.DtDocRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.DtDocRevChargeAutofattura.zLunLabel = 0
        Me.DtDocRevChargeAutofattura.zMaiuscolo = False
        Me.DtDocRevChargeAutofattura.zMaxDecimali = -1
        Me.DtDocRevChargeAutofattura.zMaxLength = 32767
        Me.DtDocRevChargeAutofattura.zMultiLine = False
        Me.DtDocRevChargeAutofattura.zNomeCampoField = Nothing
        Me.DtDocRevChargeAutofattura.zNumDecimali = 0
        Me.DtDocRevChargeAutofattura.zPriorita = 0
        Me.DtDocRevChargeAutofattura.zRsData = ""
        Me.DtDocRevChargeAutofattura.zTipo = GetType(Date)
        Me.DtDocRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'QuadroRevChargeAutofattura
        '
        Me.QuadroRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.QuadroRevChargeAutofattura.Location = New System.Drawing.Point(2, 51)
        Me.QuadroRevChargeAutofattura.Name = "QuadroRevChargeAutofattura"
        Me.QuadroRevChargeAutofattura.Size = New System.Drawing.Size(477, 23)
        Me.QuadroRevChargeAutofattura.TabIndex = 718
        Me.QuadroRevChargeAutofattura.Value = ""
        Me.QuadroRevChargeAutofattura.zAllineaDx = False
        Me.QuadroRevChargeAutofattura.zCaption = "Tipo doc."
        Me.QuadroRevChargeAutofattura.zColoreBlu = False
        Me.QuadroRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.QuadroRevChargeAutofattura.zEsceAncheSeNonEsiste = False
        Me.QuadroRevChargeAutofattura.zEventoBinocolo = False
        Me.QuadroRevChargeAutofattura.zINIfile = ""
        Me.QuadroRevChargeAutofattura.zLunCod = 40
        Me.QuadroRevChargeAutofattura.zLunLabel = 70
        Me.QuadroRevChargeAutofattura.zMaiuscolo = True
        Me.QuadroRevChargeAutofattura.zMaxLength = 32767
        Me.QuadroRevChargeAutofattura.zNomeCampoDescr = "Descrizione"
        Me.QuadroRevChargeAutofattura.zNomeCampoDescr1 = ""
        Me.QuadroRevChargeAutofattura.zNomeCampoField = ""
        Me.QuadroRevChargeAutofattura.zNomeCampoIngresso = "cod"
        Me.QuadroRevChargeAutofattura.zObbligatorio = False
        Me.QuadroRevChargeAutofattura.zOrderBy = "o"
        Me.QuadroRevChargeAutofattura.zOrdineDescrescente = False
        Me.QuadroRevChargeAutofattura.zPriorita = 0
        Me.QuadroRevChargeAutofattura.zRecordSource = "Select * from Quadri"
        Me.QuadroRevChargeAutofattura.zRsData = ""
        Me.QuadroRevChargeAutofattura.zSt = Nothing
        Me.QuadroRevChargeAutofattura.zTipo = GetType(String)
        Me.QuadroRevChargeAutofattura.zTitolo = "Tipi operazione per spesometro"
        Me.QuadroRevChargeAutofattura.zToolTipDescrizione = Nothing
        Me.QuadroRevChargeAutofattura.zTrePt = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(27, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(400, 21)
        Me.Label17.TabIndex = 723
        Me.Label17.Text = "Estremi autofattura/fattura integrazione: (dal TD16 al TD21)"
        '
        'pVisualizzaXmlRevChargeAutofattura
        '
        Me.pVisualizzaXmlRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaXmlRevChargeAutofattura.Location = New System.Drawing.Point(243, 101)
        Me.pVisualizzaXmlRevChargeAutofattura.Name = "pVisualizzaXmlRevChargeAutofattura"
        Me.pVisualizzaXmlRevChargeAutofattura.Size = New System.Drawing.Size(113, 19)
        Me.pVisualizzaXmlRevChargeAutofattura.TabIndex = 722
        Me.pVisualizzaXmlRevChargeAutofattura.Text = "visualizza autofattura"
        Me.pVisualizzaXmlRevChargeAutofattura.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pVisualizzaXmlRevChargeAutofattura.UseVisualStyleBackColor = True
        '
        'NomeFileXmlRevChargeAutofattura
        '
        Me.NomeFileXmlRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.NomeFileXmlRevChargeAutofattura.Enabled = False
        Me.NomeFileXmlRevChargeAutofattura.Location = New System.Drawing.Point(4, 71)
        Me.NomeFileXmlRevChargeAutofattura.Name = "NomeFileXmlRevChargeAutofattura"
        Me.NomeFileXmlRevChargeAutofattura.Size = New System.Drawing.Size(352, 39)
        Me.NomeFileXmlRevChargeAutofattura.TabIndex = 719
        Me.NomeFileXmlRevChargeAutofattura.Value = ""
        Me.NomeFileXmlRevChargeAutofattura.zAllineaDx = False
        Me.NomeFileXmlRevChargeAutofattura.zCaption = "file autofattura elettronica"
        Me.NomeFileXmlRevChargeAutofattura.zColoreBlu = False
        Me.NomeFileXmlRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.NomeFileXmlRevChargeAutofattura.zLunLabel = 70
        Me.NomeFileXmlRevChargeAutofattura.zMaiuscolo = True
        Me.NomeFileXmlRevChargeAutofattura.zMaxDecimali = -1
        Me.NomeFileXmlRevChargeAutofattura.zMaxLength = 32767
        Me.NomeFileXmlRevChargeAutofattura.zMultiLine = False
        Me.NomeFileXmlRevChargeAutofattura.zNomeCampoField = ""
        Me.NomeFileXmlRevChargeAutofattura.zNumDecimali = 0
        Me.NomeFileXmlRevChargeAutofattura.zPriorita = 0
        Me.NomeFileXmlRevChargeAutofattura.zRsData = ""
        Me.NomeFileXmlRevChargeAutofattura.zTipo = GetType(String)
        Me.NomeFileXmlRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(509, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 41)
        Me.Label10.TabIndex = 712
        Me.Label10.Text = "il n.protocollo normalmente si lascia=0 e viene assegnato quando si preme salva"
        '
        'NprotRevChargeAutofattura
        '
        Me.NprotRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.NprotRevChargeAutofattura.Location = New System.Drawing.Point(316, 9)
        Me.NprotRevChargeAutofattura.Name = "NprotRevChargeAutofattura"
        Me.NprotRevChargeAutofattura.Size = New System.Drawing.Size(155, 24)
        Me.NprotRevChargeAutofattura.TabIndex = 40
        Me.NprotRevChargeAutofattura.Value = ""
        Me.NprotRevChargeAutofattura.zAllineaDx = False
        Me.NprotRevChargeAutofattura.zCaption = "N. Protocollo"
        Me.NprotRevChargeAutofattura.zColoreBlu = False
        Me.NprotRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.NprotRevChargeAutofattura.zLunLabel = 95
        Me.NprotRevChargeAutofattura.zMaiuscolo = False
        Me.NprotRevChargeAutofattura.zMaxDecimali = -1
        Me.NprotRevChargeAutofattura.zMaxLength = 32767
        Me.NprotRevChargeAutofattura.zMultiLine = False
        Me.NprotRevChargeAutofattura.zNomeCampoField = Nothing
        Me.NprotRevChargeAutofattura.zNumDecimali = 0
        Me.NprotRevChargeAutofattura.zPriorita = 0
        Me.NprotRevChargeAutofattura.zRsData = ""
        Me.NprotRevChargeAutofattura.zTipo = GetType(Short)
        Me.NprotRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'CausaleRevChargeAutofattura
        '
        Me.CausaleRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.CausaleRevChargeAutofattura.Location = New System.Drawing.Point(14, 65)
        Me.CausaleRevChargeAutofattura.Name = "CausaleRevChargeAutofattura"
        Me.CausaleRevChargeAutofattura.Size = New System.Drawing.Size(616, 23)
        Me.CausaleRevChargeAutofattura.TabIndex = 503
        Me.CausaleRevChargeAutofattura.Value = ""
        Me.CausaleRevChargeAutofattura.zAllineaDx = False
        Me.CausaleRevChargeAutofattura.zCaption = "Causale contabile"
        Me.CausaleRevChargeAutofattura.zColoreBlu = False
        Me.CausaleRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.CausaleRevChargeAutofattura.zEsceAncheSeNonEsiste = False
        Me.CausaleRevChargeAutofattura.zEventoBinocolo = False
        Me.CausaleRevChargeAutofattura.zINIfile = ""
        Me.CausaleRevChargeAutofattura.zLunCod = 60
        Me.CausaleRevChargeAutofattura.zLunLabel = 140
        Me.CausaleRevChargeAutofattura.zMaiuscolo = True
        Me.CausaleRevChargeAutofattura.zMaxLength = 32767
        Me.CausaleRevChargeAutofattura.zNomeCampoDescr = "Descrizione"
        Me.CausaleRevChargeAutofattura.zNomeCampoDescr1 = ""
        Me.CausaleRevChargeAutofattura.zNomeCampoField = ""
        Me.CausaleRevChargeAutofattura.zNomeCampoIngresso = "Cod"
        Me.CausaleRevChargeAutofattura.zObbligatorio = False
        Me.CausaleRevChargeAutofattura.zOrderBy = "cod"
        Me.CausaleRevChargeAutofattura.zOrdineDescrescente = False
        Me.CausaleRevChargeAutofattura.zPriorita = 0
        Me.CausaleRevChargeAutofattura.zRecordSource = "Select * from zCausaliArt"
        Me.CausaleRevChargeAutofattura.zRsData = ""
        Me.CausaleRevChargeAutofattura.zSt = Nothing
        Me.CausaleRevChargeAutofattura.zTipo = GetType(String)
        Me.CausaleRevChargeAutofattura.zTitolo = "Ricerca causali contabili"
        Me.CausaleRevChargeAutofattura.zToolTipDescrizione = Nothing
        Me.CausaleRevChargeAutofattura.zTrePt = True
        '
        'EstRevChargeAutofattura
        '
        Me.EstRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.EstRevChargeAutofattura.Location = New System.Drawing.Point(471, 9)
        Me.EstRevChargeAutofattura.Name = "EstRevChargeAutofattura"
        Me.EstRevChargeAutofattura.Size = New System.Drawing.Size(35, 24)
        Me.EstRevChargeAutofattura.TabIndex = 41
        Me.EstRevChargeAutofattura.Value = ""
        Me.EstRevChargeAutofattura.zAllineaDx = False
        Me.EstRevChargeAutofattura.zCaption = "/"
        Me.EstRevChargeAutofattura.zColoreBlu = False
        Me.EstRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.EstRevChargeAutofattura.zLunLabel = 10
        Me.EstRevChargeAutofattura.zMaiuscolo = True
        Me.EstRevChargeAutofattura.zMaxDecimali = -1
        Me.EstRevChargeAutofattura.zMaxLength = 32767
        Me.EstRevChargeAutofattura.zMultiLine = False
        Me.EstRevChargeAutofattura.zNomeCampoField = "Est"
        Me.EstRevChargeAutofattura.zNumDecimali = 0
        Me.EstRevChargeAutofattura.zPriorita = 0
        Me.EstRevChargeAutofattura.zRsData = ""
        Me.EstRevChargeAutofattura.zTipo = GetType(String)
        Me.EstRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'ArticoloRevChargeAutofattura
        '
        Me.ArticoloRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloRevChargeAutofattura.Enabled = False
        Me.ArticoloRevChargeAutofattura.Location = New System.Drawing.Point(652, 3)
        Me.ArticoloRevChargeAutofattura.Name = "ArticoloRevChargeAutofattura"
        Me.ArticoloRevChargeAutofattura.Size = New System.Drawing.Size(70, 20)
        Me.ArticoloRevChargeAutofattura.TabIndex = 39
        Me.ArticoloRevChargeAutofattura.Value = ""
        Me.ArticoloRevChargeAutofattura.zAllineaDx = True
        Me.ArticoloRevChargeAutofattura.zCaption = "n.reg."
        Me.ArticoloRevChargeAutofattura.zColoreBlu = False
        Me.ArticoloRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.cinque
        Me.ArticoloRevChargeAutofattura.zLunLabel = 30
        Me.ArticoloRevChargeAutofattura.zMaiuscolo = False
        Me.ArticoloRevChargeAutofattura.zMaxDecimali = -1
        Me.ArticoloRevChargeAutofattura.zMaxLength = 32767
        Me.ArticoloRevChargeAutofattura.zMultiLine = False
        Me.ArticoloRevChargeAutofattura.zNomeCampoField = Nothing
        Me.ArticoloRevChargeAutofattura.zNumDecimali = 0
        Me.ArticoloRevChargeAutofattura.zPriorita = 0
        Me.ArticoloRevChargeAutofattura.zRsData = ""
        Me.ArticoloRevChargeAutofattura.zTipo = GetType(Short)
        Me.ArticoloRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'DataRevChargeAutofattura
        '
        Me.DataRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.DataRevChargeAutofattura.Location = New System.Drawing.Point(13, 10)
        Me.DataRevChargeAutofattura.Name = "DataRevChargeAutofattura"
        Me.DataRevChargeAutofattura.Size = New System.Drawing.Size(217, 24)
        Me.DataRevChargeAutofattura.TabIndex = 501
        Me.DataRevChargeAutofattura.Value = ""
        Me.DataRevChargeAutofattura.zAllineaDx = False
        Me.DataRevChargeAutofattura.zCaption = "Data registrazione"
        Me.DataRevChargeAutofattura.zColoreBlu = False
        Me.DataRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.DataRevChargeAutofattura.zLunLabel = 140
        Me.DataRevChargeAutofattura.zMaiuscolo = False
        Me.DataRevChargeAutofattura.zMaxDecimali = -1
        Me.DataRevChargeAutofattura.zMaxLength = 32767
        Me.DataRevChargeAutofattura.zMultiLine = False
        Me.DataRevChargeAutofattura.zNomeCampoField = Nothing
        Me.DataRevChargeAutofattura.zNumDecimali = 0
        Me.DataRevChargeAutofattura.zPriorita = 0
        Me.DataRevChargeAutofattura.zRsData = ""
        Me.DataRevChargeAutofattura.zTipo = GetType(Date)
        Me.DataRevChargeAutofattura.zToolTipDescrizione = Nothing
        '
        'RivaRevCharge
        '
        Me.RivaRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.RivaRevCharge.Location = New System.Drawing.Point(14, 30)
        Me.RivaRevCharge.Name = "RivaRevCharge"
        Me.RivaRevCharge.Size = New System.Drawing.Size(609, 37)
        Me.RivaRevCharge.TabIndex = 502
        Me.RivaRevCharge.Value = ""
        Me.RivaRevCharge.zAllineaDx = False
        Me.RivaRevCharge.zCaption = "Registro iva autofatture"
        Me.RivaRevCharge.zColoreBlu = False
        Me.RivaRevCharge.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.RivaRevCharge.zEsceAncheSeNonEsiste = False
        Me.RivaRevCharge.zEventoBinocolo = False
        Me.RivaRevCharge.zINIfile = ""
        Me.RivaRevCharge.zLunCod = 60
        Me.RivaRevCharge.zLunLabel = 140
        Me.RivaRevCharge.zMaiuscolo = True
        Me.RivaRevCharge.zMaxLength = 32767
        Me.RivaRevCharge.zNomeCampoDescr = "Descrizione"
        Me.RivaRevCharge.zNomeCampoDescr1 = ""
        Me.RivaRevCharge.zNomeCampoField = ""
        Me.RivaRevCharge.zNomeCampoIngresso = "Cod"
        Me.RivaRevCharge.zObbligatorio = False
        Me.RivaRevCharge.zOrderBy = "cod"
        Me.RivaRevCharge.zOrdineDescrescente = False
        Me.RivaRevCharge.zPriorita = 0
        Me.RivaRevCharge.zRecordSource = "select * from zRegistriIva"
        Me.RivaRevCharge.zRsData = ""
        Me.RivaRevCharge.zSt = Nothing
        Me.RivaRevCharge.zTipo = GetType(String)
        Me.RivaRevCharge.zTitolo = "Ricerca registri iva"
        Me.RivaRevCharge.zToolTipDescrizione = Nothing
        Me.RivaRevCharge.zTrePt = False
        '
        'FrameRevChargeCosto
        '
        Me.FrameRevChargeCosto.Controls.Add(Me.CausaleArtRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.NProtRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DataRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DescrizioneRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.ArticoloRevChargeCosto)
        Me.FrameRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRevChargeCosto.Location = New System.Drawing.Point(52, 369)
        Me.FrameRevChargeCosto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeCosto.Name = "FrameRevChargeCosto"
        Me.FrameRevChargeCosto.Size = New System.Drawing.Size(727, 109)
        Me.FrameRevChargeCosto.TabIndex = 505
        Me.FrameRevChargeCosto.zCaption = ""
        Me.FrameRevChargeCosto.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeCosto.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeCosto.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRevChargeCosto.zSpessoreBordo = 1
        Me.FrameRevChargeCosto.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeCosto.zTred = False
        '
        'CausaleArtRevCharge
        '
        Me.CausaleArtRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtRevCharge.Location = New System.Drawing.Point(14, 40)
        Me.CausaleArtRevCharge.Name = "CausaleArtRevCharge"
        Me.CausaleArtRevCharge.Size = New System.Drawing.Size(616, 23)
        Me.CausaleArtRevCharge.TabIndex = 506
        Me.CausaleArtRevCharge.Value = ""
        Me.CausaleArtRevCharge.zAllineaDx = False
        Me.CausaleArtRevCharge.zCaption = "Causale contabile"
        Me.CausaleArtRevCharge.zColoreBlu = False
        Me.CausaleArtRevCharge.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.CausaleArtRevCharge.zEsceAncheSeNonEsiste = False
        Me.CausaleArtRevCharge.zEventoBinocolo = False
        Me.CausaleArtRevCharge.zINIfile = ""
        Me.CausaleArtRevCharge.zLunCod = 60
        Me.CausaleArtRevCharge.zLunLabel = 140
        Me.CausaleArtRevCharge.zMaiuscolo = True
        Me.CausaleArtRevCharge.zMaxLength = 32767
        Me.CausaleArtRevCharge.zNomeCampoDescr = "Descrizione"
        Me.CausaleArtRevCharge.zNomeCampoDescr1 = ""
        Me.CausaleArtRevCharge.zNomeCampoField = ""
        Me.CausaleArtRevCharge.zNomeCampoIngresso = "Cod"
        Me.CausaleArtRevCharge.zObbligatorio = False
        Me.CausaleArtRevCharge.zOrderBy = "cod"
        Me.CausaleArtRevCharge.zOrdineDescrescente = False
        Me.CausaleArtRevCharge.zPriorita = 0
        Me.CausaleArtRevCharge.zRecordSource = "Select * from zCausaliArt"
        Me.CausaleArtRevCharge.zRsData = ""
        Me.CausaleArtRevCharge.zSt = Nothing
        Me.CausaleArtRevCharge.zTipo = GetType(String)
        Me.CausaleArtRevCharge.zTitolo = "Ricerca causali contabili"
        Me.CausaleArtRevCharge.zToolTipDescrizione = Nothing
        Me.CausaleArtRevCharge.zTrePt = True
        '
        'NProtRevChargeCosto
        '
        Me.NProtRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.NProtRevChargeCosto.Enabled = False
        Me.NProtRevChargeCosto.Location = New System.Drawing.Point(582, 3)
        Me.NProtRevChargeCosto.Name = "NProtRevChargeCosto"
        Me.NProtRevChargeCosto.Size = New System.Drawing.Size(80, 20)
        Me.NProtRevChargeCosto.TabIndex = 43
        Me.NProtRevChargeCosto.Value = ""
        Me.NProtRevChargeCosto.zAllineaDx = True
        Me.NProtRevChargeCosto.zCaption = "N.prot,"
        Me.NProtRevChargeCosto.zColoreBlu = False
        Me.NProtRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.uno
        Me.NProtRevChargeCosto.zLunLabel = 35
        Me.NProtRevChargeCosto.zMaiuscolo = False
        Me.NProtRevChargeCosto.zMaxDecimali = -1
        Me.NProtRevChargeCosto.zMaxLength = 32767
        Me.NProtRevChargeCosto.zMultiLine = False
        Me.NProtRevChargeCosto.zNomeCampoField = Nothing
        Me.NProtRevChargeCosto.zNumDecimali = 0
        Me.NProtRevChargeCosto.zPriorita = 0
        Me.NProtRevChargeCosto.zRsData = ""
        Me.NProtRevChargeCosto.zTipo = GetType(Short)
        Me.NProtRevChargeCosto.zToolTipDescrizione = Nothing
        '
        'DataRevChargeCosto
        '
        Me.DataRevChargeCosto.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.DataRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.DataRevChargeCosto.Location = New System.Drawing.Point(14, 14)
        Me.DataRevChargeCosto.Name = "DataRevChargeCosto"
        Me.DataRevChargeCosto.Size = New System.Drawing.Size(213, 24)
        Me.DataRevChargeCosto.TabIndex = 505
        Me.DataRevChargeCosto.Value = ""
        Me.DataRevChargeCosto.zAllineaDx = False
        Me.DataRevChargeCosto.zCaption = "Data registrazione"
        Me.DataRevChargeCosto.zColoreBlu = False
        Me.DataRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.due
        Me.DataRevChargeCosto.zLunLabel = 140
        Me.DataRevChargeCosto.zMaiuscolo = False
        Me.DataRevChargeCosto.zMaxDecimali = -1
        Me.DataRevChargeCosto.zMaxLength = 32767
        Me.DataRevChargeCosto.zMultiLine = False
        Me.DataRevChargeCosto.zNomeCampoField = Nothing
        Me.DataRevChargeCosto.zNumDecimali = 0
        Me.DataRevChargeCosto.zPriorita = 0
        Me.DataRevChargeCosto.zRsData = ""
        Me.DataRevChargeCosto.zTipo = GetType(Date)
        Me.DataRevChargeCosto.zToolTipDescrizione = Nothing

    End Sub

End Class
