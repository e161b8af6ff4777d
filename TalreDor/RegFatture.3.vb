Imports System.Math
Imports BrariZa.Bottone
Imports BrariZa.Campo
Imports BrariZa.Label
Imports BrariZa.Tab
Imports BrariZa.Varie
Imports Extensions.ClassExtensions
Imports System.Xml.XPath
Imports System.Web
Imports WincogeXml
Imports Selnora
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart6()
        '
        'TotDaPagare
        '
        Me.TotDaPagare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDaPagare.ForeColor = System.Drawing.Color.Green
        Me.TotDaPagare.Location = New System.Drawing.Point(651, 380)
        Me.TotDaPagare.Name = "TotDaPagare"
        Me.TotDaPagare.Size = New System.Drawing.Size(230, 20)
        Me.TotDaPagare.TabIndex = 619
        Me.TotDaPagare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDaPagare.zCaption = "totale da pagare       "
        Me.TotDaPagare.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TotDaPagare.ZLarghezza = 0
        Me.TotDaPagare.zMaschera = "#,###,##0.00"
        Me.TotDaPagare.zNoBordo = False
        '
        'LabelPagamenti
        '
        Me.LabelPagamenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPagamenti.Location = New System.Drawing.Point(566, 24)
        Me.LabelPagamenti.Name = "LabelPagamenti"
        Me.LabelPagamenti.Size = New System.Drawing.Size(324, 59)
        Me.LabelPagamenti.TabIndex = 621
        Me.LabelPagamenti.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPagamenti.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.LabelPagamenti.zText = "LabelPagamenti"
        Me.LabelPagamenti.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(391, 89)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(337, 54)
        Me.Label16.TabIndex = 620
        Me.Label16.zBackColor = System.Drawing.SystemColors.Control
        Me.Label16.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Label16.zText = "Label16"
        Me.Label16.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TotAnticipi
        '
        Me.TotAnticipi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotAnticipi.ForeColor = System.Drawing.Color.Green
        Me.TotAnticipi.Location = New System.Drawing.Point(652, 404)
        Me.TotAnticipi.Name = "TotAnticipi"
        Me.TotAnticipi.Size = New System.Drawing.Size(229, 20)
        Me.TotAnticipi.TabIndex = 618
        Me.TotAnticipi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotAnticipi.zCaption = "anticipi selezionati    "
        Me.TotAnticipi.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TotAnticipi.ZLarghezza = 0
        Me.TotAnticipi.zMaschera = "#,###,##0.00"
        Me.TotAnticipi.zNoBordo = False
        '
        'LabelScadenzeCreate
        '
        Me.LabelScadenzeCreate.AutoSize = True
        Me.LabelScadenzeCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelScadenzeCreate.Location = New System.Drawing.Point(782, 70)
        Me.LabelScadenzeCreate.Name = "LabelScadenzeCreate"
        Me.LabelScadenzeCreate.Size = New System.Drawing.Size(111, 13)
        Me.LabelScadenzeCreate.TabIndex = 617
        Me.LabelScadenzeCreate.Text = "LabelScadenzeCreate"
        Me.LabelScadenzeCreate.Visible = False
        Me.LabelScadenzeCreate.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(10, 265)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(804, 91)
        Me.GrigliaRigheScad.TabIndex = 626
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
        Me.GrigliaAnticipi.Location = New System.Drawing.Point(8, 394)
        Me.GrigliaAnticipi.Name = "GrigliaAnticipi"
        Me.GrigliaAnticipi.Size = New System.Drawing.Size(339, 88)
        Me.GrigliaAnticipi.TabIndex = 622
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
        Me.pImpostaPagamento_e_scadenze.Location = New System.Drawing.Point(12, 88)
        Me.pImpostaPagamento_e_scadenze.Name = "pImpostaPagamento_e_scadenze"
        Me.pImpostaPagamento_e_scadenze.Size = New System.Drawing.Size(371, 43)
        Me.pImpostaPagamento_e_scadenze.TabIndex = 623
        Me.pImpostaPagamento_e_scadenze.Text = "Compila automaticamente registrazione pagamento e scadenze in base al codice paga" & _
    "mento"
        Me.pImpostaPagamento_e_scadenze.UseVisualStyleBackColor = True
        Me.pImpostaPagamento_e_scadenze.zTipo = BrariZa.Bottone.TipiBottone.Pulsante
        Me.pImpostaPagamento_e_scadenze.zTred = False
        '
        'CKPagamento
        '
        Me.CKPagamento.AutoSize = True
        Me.CKPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKPagamento.ForeColor = System.Drawing.Color.Green
        Me.CKPagamento.Location = New System.Drawing.Point(22, 140)
        Me.CKPagamento.Name = "CKPagamento"
        Me.CKPagamento.Size = New System.Drawing.Size(231, 20)
        Me.CKPagamento.TabIndex = 624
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
        Me.FramePagamento.Location = New System.Drawing.Point(11, 153)
        Me.FramePagamento.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePagamento.Name = "FramePagamento"
        Me.FramePagamento.Size = New System.Drawing.Size(803, 89)
        Me.FramePagamento.TabIndex = 625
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
        Me.DataPagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DescrizionePagamento.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        Me.NProtPagamento.zDimensione = BrariZa.Varie.Dimensioni.Mini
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
        Me.ContoPagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.ImpPagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.ArticoloPagamento.zDimensione = BrariZa.Varie.Dimensioni.Mini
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
        Me.CausalePagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.PNuovaRigaScad.Location = New System.Drawing.Point(19, 358)
        Me.PNuovaRigaScad.Name = "PNuovaRigaScad"
        Me.PNuovaRigaScad.Size = New System.Drawing.Size(177, 24)
        Me.PNuovaRigaScad.TabIndex = 627
        Me.PNuovaRigaScad.Text = "Inserimento manuale scadenza"
        Me.PNuovaRigaScad.UseVisualStyleBackColor = True
        Me.PNuovaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Immagine
        Me.PNuovaRigaScad.zTred = False
        '
        'TotScad
        '
        Me.TotScad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotScad.ForeColor = System.Drawing.Color.Green
        Me.TotScad.Location = New System.Drawing.Point(650, 450)
        Me.TotScad.Name = "TotScad"
        Me.TotScad.Size = New System.Drawing.Size(231, 20)
        Me.TotScad.TabIndex = 616
        Me.TotScad.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotScad.zCaption = "scadenze                  "
        Me.TotScad.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TotScad.ZLarghezza = 0
        Me.TotScad.zMaschera = "#,###,##0.00"
        Me.TotScad.zNoBordo = False
        '
        'McHelp7
        '
        Me.McHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp7.Location = New System.Drawing.Point(19, 21)
        Me.McHelp7.Name = "McHelp7"
        Me.McHelp7.Size = New System.Drawing.Size(429, 40)
        Me.McHelp7.TabIndex = 95
        Me.McHelp7.TabStop = False
        Me.McHelp7.zCaption = "Clicca quì per istruzioni sulla registrazione del pagamento contesutuale alla fat" & _
    "tura"
        Me.McHelp7.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp7.zFileDaAprire = "RegFatture-McHelp.html#DatiPagamentoScadenze"
        '
        'TabDati6
        '
        Me.TabDati6.Controls.Add(Me.Frame7)
        Me.TabDati6.Location = New System.Drawing.Point(2, 2)
        Me.TabDati6.Name = "TabDati6"
        Me.TabDati6.Size = New System.Drawing.Size(915, 527)
        Me.TabDati6.TabIndex = 5
        Me.TabDati6.zEnabled = True
        Me.TabDati6.zText = "rev.char."
        Me.TabDati6.zVisible = True
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.McHelp6)
        Me.Frame7.Controls.Add(Me.CKRevChargeCosto)
        Me.Frame7.Controls.Add(Me.CKRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeCosto)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(29, 4)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(820, 503)
        Me.Frame7.TabIndex = 60
        Me.Frame7.zCaption = "Fattura soggetta a reverse charge"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 0
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'McHelp6
        '
        Me.McHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp6.Location = New System.Drawing.Point(52, 35)
        Me.McHelp6.Name = "McHelp6"
        Me.McHelp6.Size = New System.Drawing.Size(245, 40)
        Me.McHelp6.TabIndex = 60
        Me.McHelp6.TabStop = False
        Me.McHelp6.zCaption = "Clicca quì per istruzioni"
        Me.McHelp6.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp6.zFileDaAprire = ""
        '
        'CKRevChargeCosto
        '
        Me.CKRevChargeCosto.AutoSize = True
        Me.CKRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKRevChargeCosto.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeCosto.Location = New System.Drawing.Point(70, 273)
        Me.CKRevChargeCosto.Name = "CKRevChargeCosto"
        Me.CKRevChargeCosto.Size = New System.Drawing.Size(247, 20)
        Me.CKRevChargeCosto.TabIndex = 404
        Me.CKRevChargeCosto.Text = "Registrazione 'costo a fornitore'"
        Me.CKRevChargeCosto.UseVisualStyleBackColor = True
        '
        'CKRevChargeAutofattura
        '
        Me.CKRevChargeAutofattura.AutoSize = True
        Me.CKRevChargeAutofattura.Enabled = False
        Me.CKRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CKRevChargeAutofattura.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeAutofattura.Location = New System.Drawing.Point(68, 120)
        Me.CKRevChargeAutofattura.Name = "CKRevChargeAutofattura"
        Me.CKRevChargeAutofattura.Size = New System.Drawing.Size(201, 20)
        Me.CKRevChargeAutofattura.TabIndex = 400
        Me.CKRevChargeAutofattura.Text = "Registrazione Autofattura"
        Me.CKRevChargeAutofattura.UseVisualStyleBackColor = True
        '
        'FrameRevChargeAutofattura
        '
        Me.FrameRevChargeAutofattura.Controls.Add(Me.NprotRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.CausaleRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.EstRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.ArticoloRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.DataRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.RivaRevCharge)
        Me.FrameRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRevChargeAutofattura.Location = New System.Drawing.Point(52, 131)
        Me.FrameRevChargeAutofattura.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeAutofattura.Name = "FrameRevChargeAutofattura"
        Me.FrameRevChargeAutofattura.Size = New System.Drawing.Size(700, 122)
        Me.FrameRevChargeAutofattura.TabIndex = 401
        Me.FrameRevChargeAutofattura.zCaption = ""
        Me.FrameRevChargeAutofattura.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeAutofattura.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeAutofattura.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRevChargeAutofattura.zSpessoreBordo = 1
        Me.FrameRevChargeAutofattura.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeAutofattura.zTred = False
        '
        'NprotRevChargeAutofattura
        '
        Me.NprotRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.NprotRevChargeAutofattura.Enabled = False
        Me.NprotRevChargeAutofattura.Location = New System.Drawing.Point(357, 3)
        Me.NprotRevChargeAutofattura.Name = "NprotRevChargeAutofattura"
        Me.NprotRevChargeAutofattura.Size = New System.Drawing.Size(155, 24)
        Me.NprotRevChargeAutofattura.TabIndex = 40
        Me.NprotRevChargeAutofattura.Value = ""
        Me.NprotRevChargeAutofattura.zAllineaDx = False
        Me.NprotRevChargeAutofattura.zCaption = "N. Protocollo"
        Me.NprotRevChargeAutofattura.zColoreBlu = False
        Me.NprotRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.CausaleRevChargeAutofattura.Location = New System.Drawing.Point(14, 81)
        Me.CausaleRevChargeAutofattura.Name = "CausaleRevChargeAutofattura"
        Me.CausaleRevChargeAutofattura.Size = New System.Drawing.Size(616, 24)
        Me.CausaleRevChargeAutofattura.TabIndex = 403
        Me.CausaleRevChargeAutofattura.Value = ""
        Me.CausaleRevChargeAutofattura.zAllineaDx = False
        Me.CausaleRevChargeAutofattura.zCaption = "Causale contabile"
        Me.CausaleRevChargeAutofattura.zColoreBlu = False
        Me.CausaleRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.EstRevChargeAutofattura.Enabled = False
        Me.EstRevChargeAutofattura.Location = New System.Drawing.Point(501, 3)
        Me.EstRevChargeAutofattura.Name = "EstRevChargeAutofattura"
        Me.EstRevChargeAutofattura.Size = New System.Drawing.Size(35, 24)
        Me.EstRevChargeAutofattura.TabIndex = 41
        Me.EstRevChargeAutofattura.Value = ""
        Me.EstRevChargeAutofattura.zAllineaDx = False
        Me.EstRevChargeAutofattura.zCaption = "\"
        Me.EstRevChargeAutofattura.zColoreBlu = False
        Me.EstRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.ArticoloRevChargeAutofattura.Location = New System.Drawing.Point(627, 3)
        Me.ArticoloRevChargeAutofattura.Name = "ArticoloRevChargeAutofattura"
        Me.ArticoloRevChargeAutofattura.Size = New System.Drawing.Size(70, 20)
        Me.ArticoloRevChargeAutofattura.TabIndex = 39
        Me.ArticoloRevChargeAutofattura.Value = ""
        Me.ArticoloRevChargeAutofattura.zAllineaDx = True
        Me.ArticoloRevChargeAutofattura.zCaption = "n.reg."
        Me.ArticoloRevChargeAutofattura.zColoreBlu = False
        Me.ArticoloRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Mini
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
        Me.DataRevChargeAutofattura.Location = New System.Drawing.Point(16, 12)
        Me.DataRevChargeAutofattura.Name = "DataRevChargeAutofattura"
        Me.DataRevChargeAutofattura.Size = New System.Drawing.Size(217, 24)
        Me.DataRevChargeAutofattura.TabIndex = 401
        Me.DataRevChargeAutofattura.Value = ""
        Me.DataRevChargeAutofattura.zAllineaDx = False
        Me.DataRevChargeAutofattura.zCaption = "Data registrazione"
        Me.DataRevChargeAutofattura.zColoreBlu = False
        Me.DataRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.RivaRevCharge.Location = New System.Drawing.Point(14, 38)
        Me.RivaRevCharge.Name = "RivaRevCharge"
        Me.RivaRevCharge.Size = New System.Drawing.Size(609, 37)
        Me.RivaRevCharge.TabIndex = 402
        Me.RivaRevCharge.Value = ""
        Me.RivaRevCharge.zAllineaDx = False
        Me.RivaRevCharge.zCaption = "Registro iva autofatture"
        Me.RivaRevCharge.zColoreBlu = False
        Me.RivaRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.FrameRevChargeCosto.Controls.Add(Me.NProtRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DataRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DescrizioneRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.CausaleArtRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.ContoRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.ImpRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.ArticoloRevChargeCosto)
        Me.FrameRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRevChargeCosto.Location = New System.Drawing.Point(54, 283)
        Me.FrameRevChargeCosto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeCosto.Name = "FrameRevChargeCosto"
        Me.FrameRevChargeCosto.Size = New System.Drawing.Size(700, 172)
        Me.FrameRevChargeCosto.TabIndex = 405
        Me.FrameRevChargeCosto.zCaption = ""
        Me.FrameRevChargeCosto.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeCosto.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeCosto.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRevChargeCosto.zSpessoreBordo = 1
        Me.FrameRevChargeCosto.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeCosto.zTred = False
        '
        'NProtRevChargeCosto
        '
        Me.NProtRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.NProtRevChargeCosto.Enabled = False
        Me.NProtRevChargeCosto.Location = New System.Drawing.Point(463, 3)
        Me.NProtRevChargeCosto.Name = "NProtRevChargeCosto"
        Me.NProtRevChargeCosto.Size = New System.Drawing.Size(80, 20)
        Me.NProtRevChargeCosto.TabIndex = 43
        Me.NProtRevChargeCosto.Value = ""
        Me.NProtRevChargeCosto.zAllineaDx = True
        Me.NProtRevChargeCosto.zCaption = "N.prot,"
        Me.NProtRevChargeCosto.zColoreBlu = False
        Me.NProtRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        Me.DataRevChargeCosto.TabIndex = 405
        Me.DataRevChargeCosto.Value = ""
        Me.DataRevChargeCosto.zAllineaDx = False
        Me.DataRevChargeCosto.zCaption = "Data registrazione"
        Me.DataRevChargeCosto.zColoreBlu = False
        Me.DataRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        '
        'DescrizioneRevCharge
        '
        Me.DescrizioneRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneRevCharge.Location = New System.Drawing.Point(14, 126)
        Me.DescrizioneRevCharge.Name = "DescrizioneRevCharge"
        Me.DescrizioneRevCharge.Size = New System.Drawing.Size(382, 35)
        Me.DescrizioneRevCharge.TabIndex = 409
        Me.DescrizioneRevCharge.Value = ""
        Me.DescrizioneRevCharge.zAllineaDx = False
        Me.DescrizioneRevCharge.zCaption = "Descrizione"
        Me.DescrizioneRevCharge.zColoreBlu = False
        Me.DescrizioneRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DescrizioneRevCharge.zLunLabel = 140
        Me.DescrizioneRevCharge.zMaiuscolo = False
        Me.DescrizioneRevCharge.zMaxDecimali = -1
        Me.DescrizioneRevCharge.zMaxLength = 32767
        Me.DescrizioneRevCharge.zMultiLine = True
        Me.DescrizioneRevCharge.zNomeCampoField = Nothing
        Me.DescrizioneRevCharge.zNumDecimali = 0
        Me.DescrizioneRevCharge.zPriorita = 0
        Me.DescrizioneRevCharge.zRsData = ""
        Me.DescrizioneRevCharge.zTipo = GetType(String)
        Me.DescrizioneRevCharge.zToolTipDescrizione = Nothing
        '
        'CausaleArtRevCharge
        '
        Me.CausaleArtRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtRevCharge.Location = New System.Drawing.Point(14, 72)
        Me.CausaleArtRevCharge.Name = "CausaleArtRevCharge"
        Me.CausaleArtRevCharge.Size = New System.Drawing.Size(616, 24)
        Me.CausaleArtRevCharge.TabIndex = 407
        Me.CausaleArtRevCharge.Value = ""
        Me.CausaleArtRevCharge.zAllineaDx = False
        Me.CausaleArtRevCharge.zCaption = "Causale contabile"
        Me.CausaleArtRevCharge.zColoreBlu = False
        Me.CausaleArtRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        'ContoRevCharge
        '
        Me.ContoRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.ContoRevCharge.Location = New System.Drawing.Point(14, 42)
        Me.ContoRevCharge.Name = "ContoRevCharge"
        Me.ContoRevCharge.Size = New System.Drawing.Size(616, 24)
        Me.ContoRevCharge.TabIndex = 406
        Me.ContoRevCharge.Value = ""
        Me.ContoRevCharge.zAllineaDx = False
        Me.ContoRevCharge.zCaption = "Contropartita"
        Me.ContoRevCharge.zColoreBlu = False
        Me.ContoRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoRevCharge.zEsceAncheSeNonEsiste = False
        Me.ContoRevCharge.zEventoBinocolo = True
        Me.ContoRevCharge.zINIfile = ""
        Me.ContoRevCharge.zLunCod = 90
        Me.ContoRevCharge.zLunLabel = 140
        Me.ContoRevCharge.zMaiuscolo = True
        Me.ContoRevCharge.zMaxLength = 32767
        Me.ContoRevCharge.zNomeCampoDescr = "Descrizione1"
        Me.ContoRevCharge.zNomeCampoDescr1 = ""
        Me.ContoRevCharge.zNomeCampoField = "conto"
        Me.ContoRevCharge.zNomeCampoIngresso = "cod"
        Me.ContoRevCharge.zObbligatorio = False
        Me.ContoRevCharge.zOrderBy = "cod"
        Me.ContoRevCharge.zOrdineDescrescente = False
        Me.ContoRevCharge.zPriorita = 0
        Me.ContoRevCharge.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRevCharge.zRsData = ""
        Me.ContoRevCharge.zSt = Nothing
        Me.ContoRevCharge.zTipo = GetType(String)
        Me.ContoRevCharge.zTitolo = "Ricerca piano dei conti"
        Me.ContoRevCharge.zToolTipDescrizione = Nothing
        Me.ContoRevCharge.zTrePt = True
        '
        'ImpRevCharge
        '
        Me.ImpRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.ImpRevCharge.Location = New System.Drawing.Point(14, 98)
        Me.ImpRevCharge.Name = "ImpRevCharge"
        Me.ImpRevCharge.Size = New System.Drawing.Size(231, 24)
        Me.ImpRevCharge.TabIndex = 408
        Me.ImpRevCharge.Value = ""
        Me.ImpRevCharge.zAllineaDx = False
        Me.ImpRevCharge.zCaption = "Importo"
        Me.ImpRevCharge.zColoreBlu = False
        Me.ImpRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ImpRevCharge.zLunLabel = 140
        Me.ImpRevCharge.zMaiuscolo = False
        Me.ImpRevCharge.zMaxDecimali = -1
        Me.ImpRevCharge.zMaxLength = 32767
        Me.ImpRevCharge.zMultiLine = False
        Me.ImpRevCharge.zNomeCampoField = Nothing
        Me.ImpRevCharge.zNumDecimali = 2
        Me.ImpRevCharge.zPriorita = 0
        Me.ImpRevCharge.zRsData = ""
        Me.ImpRevCharge.zTipo = GetType(Decimal)
        Me.ImpRevCharge.zToolTipDescrizione = Nothing
        '
        'ArticoloRevChargeCosto
        '
        Me.ArticoloRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloRevChargeCosto.Enabled = False
        Me.ArticoloRevChargeCosto.Location = New System.Drawing.Point(625, 3)
        Me.ArticoloRevChargeCosto.Name = "ArticoloRevChargeCosto"
        Me.ArticoloRevChargeCosto.Size = New System.Drawing.Size(70, 20)
        Me.ArticoloRevChargeCosto.TabIndex = 31
        Me.ArticoloRevChargeCosto.Value = ""
        Me.ArticoloRevChargeCosto.zAllineaDx = True
        Me.ArticoloRevChargeCosto.zCaption = "n.reg."
        Me.ArticoloRevChargeCosto.zColoreBlu = False
        Me.ArticoloRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ArticoloRevChargeCosto.zLunLabel = 30
        Me.ArticoloRevChargeCosto.zMaiuscolo = False
        Me.ArticoloRevChargeCosto.zMaxDecimali = -1
        Me.ArticoloRevChargeCosto.zMaxLength = 32767
        Me.ArticoloRevChargeCosto.zMultiLine = False
        Me.ArticoloRevChargeCosto.zNomeCampoField = Nothing
        Me.ArticoloRevChargeCosto.zNumDecimali = 0
        Me.ArticoloRevChargeCosto.zPriorita = 0
        Me.ArticoloRevChargeCosto.zRsData = ""
        Me.ArticoloRevChargeCosto.zTipo = GetType(Short)
        Me.ArticoloRevChargeCosto.zToolTipDescrizione = Nothing
        '
        'TabDati5
        '
        Me.TabDati5.Location = New System.Drawing.Point(2, 2)
        Me.TabDati5.Name = "TabDati5"
        Me.TabDati5.Size = New System.Drawing.Size(915, 527)
        Me.TabDati5.TabIndex = 4
        Me.TabDati5.zEnabled = True
        Me.TabDati5.zText = ""
        Me.TabDati5.zVisible = True
        '
        'TabDati4
        '
        Me.TabDati4.Controls.Add(Me.Frame4)
        Me.TabDati4.Location = New System.Drawing.Point(2, 2)
        Me.TabDati4.Name = "TabDati4"
        Me.TabDati4.Size = New System.Drawing.Size(915, 527)
        Me.TabDati4.TabIndex = 3
        Me.TabDati4.zEnabled = True
        Me.TabDati4.zText = "imponibile, iva e contropartite"
        Me.TabDati4.zVisible = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.McHelp5)
        Me.Frame4.Controls.Add(Me.FrameRigaIva)
        Me.Frame4.Controls.Add(Me.CfpA)
        Me.Frame4.Controls.Add(Me.CfpD)
        Me.Frame4.Controls.Add(Me.ContoD)
        Me.Frame4.Controls.Add(Me.ContoA)
        Me.Frame4.Controls.Add(Me.PNuovaRiga)
        Me.Frame4.Controls.Add(Me.GrigliaRigheIva)
        Me.Frame4.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(15, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(897, 503)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "righe con imponibile, iva e contropartite e ritenute"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'McHelp5
        '
        Me.McHelp5.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp5.Location = New System.Drawing.Point(16, 22)
        Me.McHelp5.Name = "McHelp5"
        Me.McHelp5.Size = New System.Drawing.Size(245, 40)
        Me.McHelp5.TabIndex = 69
        Me.McHelp5.TabStop = False
        Me.McHelp5.zCaption = "Clicca quì per istruzioni"
        Me.McHelp5.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp5.zFileDaAprire = "RegFatture-McHelp.html#ScritturaContabile"
        '
        'FrameRigaIva
        '
        Me.FrameRigaIva.Controls.Add(Me.nl)
        Me.FrameRigaIva.Controls.Add(Me.Posi)
        Me.FrameRigaIva.Controls.Add(Me.FrameImponibile)
        Me.FrameRigaIva.Controls.Add(Me.FrameContropartite)
        Me.FrameRigaIva.Controls.Add(Me.pEliminaRiga)
        Me.FrameRigaIva.Controls.Add(Me.PConfermaRiga)
        Me.FrameRigaIva.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaIva.Location = New System.Drawing.Point(148, 241)
        Me.FrameRigaIva.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaIva.Name = "FrameRigaIva"
        Me.FrameRigaIva.Size = New System.Drawing.Size(855, 258)
        Me.FrameRigaIva.TabIndex = 39
        Me.FrameRigaIva.zCaption = "Dati riga"
        Me.FrameRigaIva.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaIva.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaIva.zSpessoreBordo = 1
        Me.FrameRigaIva.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaIva.zTred = False
        '
        'nl
        '
        Me.nl.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class
