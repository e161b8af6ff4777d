Partial Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart3()
        ' 
        ' DataPagamento
        ' 
        Me.DataPagamento.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DataPagamento.zLunLabel = 90
        Me.DataPagamento.zMaiuscolo = False
        Me.DataPagamento.zMaxDecimali = -1
        Me.DataPagamento.zMaxLength = 32767
        Me.DataPagamento.zMultiLine = False
        Me.DataPagamento.zNomeCampoField = Nothing
        Me.DataPagamento.zNumDecimali = 0
        Me.DataPagamento.zPriorita = 0
        Me.DataPagamento.zRsData = ""
        Me.DataPagamento.zTipo = GetType(Date)
        ' 
        ' DescrizionePagamento
        ' 
        Me.DescrizionePagamento.BackColor = System.Drawing.Color.Transparent
        Me.DescrizionePagamento.Location = New System.Drawing.Point(590, 38)
        Me.DescrizionePagamento.Name = "DescrizionePagamento"
        Me.DescrizionePagamento.Size = New System.Drawing.Size(264, 42)
        Me.DescrizionePagamento.TabIndex = 607
        Me.DescrizionePagamento.Value = ""
        Me.DescrizionePagamento.zAllineaDx = True
        Me.DescrizionePagamento.zCaption = "Descrizione"
        Me.DescrizionePagamento.zColoreBlu = False
        Me.DescrizionePagamento.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        ' 
        ' NProtPagamento
        ' 
        Me.NProtPagamento.BackColor = System.Drawing.Color.Transparent
        Me.NProtPagamento.Enabled = False
        Me.NProtPagamento.Location = New System.Drawing.Point(699, 3)
        Me.NProtPagamento.Name = "NProtPagamento"
        Me.NProtPagamento.Size = New System.Drawing.Size(86, 20)
        Me.NProtPagamento.TabIndex = 16
        Me.NProtPagamento.Value = ""
        Me.NProtPagamento.zAllineaDx = True
        Me.NProtPagamento.zCaption = "N.Prot."
        Me.NProtPagamento.zColoreBlu = False
        Me.NProtPagamento.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        ' 
        ' ContoPagamento
        ' 
        Me.ContoPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ContoPagamento.Location = New System.Drawing.Point(6, 33)
        Me.ContoPagamento.Name = "ContoPagamento"
        Me.ContoPagamento.Size = New System.Drawing.Size(549, 23)
        Me.ContoPagamento.TabIndex = 604
        Me.ContoPagamento.Value = ""
        Me.ContoPagamento.zAllineaDx = False
        Me.ContoPagamento.zCaption = "Conto (dddaaaa)"
        Me.ContoPagamento.zColoreBlu = False
        Me.ContoPagamento.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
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
        Me.ContoPagamento.zTrePt = True
        ' 
        ' ImpPagamento
        ' 
        Me.ImpPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ImpPagamento.Location = New System.Drawing.Point(6, 57)
        Me.ImpPagamento.Name = "ImpPagamento"
        Me.ImpPagamento.Size = New System.Drawing.Size(219, 24)
        Me.ImpPagamento.TabIndex = 605
        Me.ImpPagamento.Value = ""
        Me.ImpPagamento.zAllineaDx = False
        Me.ImpPagamento.zCaption = "Importo"
        Me.ImpPagamento.zColoreBlu = False
        Me.ImpPagamento.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.ImpPagamento.zLunLabel = 130
        Me.ImpPagamento.zMaiuscolo = False
        Me.ImpPagamento.zMaxDecimali = -1
        Me.ImpPagamento.zMaxLength = 32767
        Me.ImpPagamento.zMultiLine = False
        Me.ImpPagamento.zNomeCampoField = Nothing
        Me.ImpPagamento.zNumDecimali = 2
        Me.ImpPagamento.zPriorita = 0
        Me.ImpPagamento.zRsData = ""
        Me.ImpPagamento.zTipo = GetType(Decimal)
        ' 
        ' ArticoloPagamento
        ' 
        Me.ArticoloPagamento.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloPagamento.Enabled = False
        Me.ArticoloPagamento.Location = New System.Drawing.Point(789, 3)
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
        ' 
        ' CausalePagamento
        ' 
        Me.CausalePagamento.BackColor = System.Drawing.Color.Transparent
        Me.CausalePagamento.Location = New System.Drawing.Point(6, 8)
        Me.CausalePagamento.Name = "CausalePagamento"
        Me.CausalePagamento.Size = New System.Drawing.Size(549, 23)
        Me.CausalePagamento.TabIndex = 603
        Me.CausalePagamento.Value = ""
        Me.CausalePagamento.zAllineaDx = False
        Me.CausalePagamento.zCaption = "Causale contabile"
        Me.CausalePagamento.zColoreBlu = False
        Me.CausalePagamento.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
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
        Me.CausalePagamento.zTrePt = True
        ' 
        ' PNuovaRigaScad
        ' 
        Me.PNuovaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0F, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaScad.Location = New System.Drawing.Point(18, 396)
        Me.PNuovaRigaScad.Name = "PNuovaRigaScad"
        Me.PNuovaRigaScad.Size = New System.Drawing.Size(177, 49)
        Me.PNuovaRigaScad.TabIndex = 609
        Me.PNuovaRigaScad.Text = "Inserimento manuale scadenza"
        Me.PNuovaRigaScad.UseVisualStyleBackColor = True
        Me.PNuovaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.RiportaGiu
        Me.PNuovaRigaScad.zTred = False
        ' 
        ' TotScad
        ' 
        Me.TotScad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotScad.Location = New System.Drawing.Point(719, 387)
        Me.TotScad.Name = "TotScad"
        Me.TotScad.Size = New System.Drawing.Size(155, 16)
        Me.TotScad.TabIndex = 43
        Me.TotScad.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotScad.zCaption = "totale scadenze"
        Me.TotScad.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotScad.ZLarghezza = 0
        Me.TotScad.zMaschera = "#,###,##0.00"
        ' 
        ' TabDati4
        ' 
        Me.TabDati4.Controls.Add(Me.Frame7)
        Me.TabDati4.Location = New System.Drawing.Point(2, 2)
        Me.TabDati4.Name = "TabDati4"
        Me.TabDati4.Size = New System.Drawing.Size(905, 511)
        Me.TabDati4.TabIndex = 3
        Me.TabDati4.zEnabled = True
        Me.TabDati4.zText = "reverse charge"
        Me.TabDati4.zVisible = True
        ' 
        ' Frame7
        ' 
        Me.Frame7.Controls.Add(Me.McHelp4)
        Me.Frame7.Controls.Add(Me.IvaRevCh)
        Me.Frame7.Controls.Add(Me.TotRevCh)
        Me.Frame7.Controls.Add(Me.CKRevChargeCosto)
        Me.Frame7.Controls.Add(Me.CKRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeAutofattura)
        Me.Frame7.Controls.Add(Me.FrameRevChargeCosto)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.Frame7.Location = New System.Drawing.Point(8, 4)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(820, 503)
        Me.Frame7.TabIndex = 60
        Me.Frame7.zCaption = "Fattura soggetta a reverse charge"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.Frame7.zSpessoreBordo = 0
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        ' 
        ' McHelp4
        ' 
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(42, 35)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(273, 40)
        Me.McHelp4.TabIndex = 71
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "Clicca quì per istruzioni sulle fatture 'reverse charge'"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.McHelp4.zFileDaAprire = "RegistrazioneCorrispettivi-McHelp.html#DatiReverseCharge"
        ' 
        ' IvaRevCh
        ' 
        Me.IvaRevCh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IvaRevCh.Location = New System.Drawing.Point(289, 124)
        Me.IvaRevCh.Name = "IvaRevCh"
        Me.IvaRevCh.Size = New System.Drawing.Size(216, 20)
        Me.IvaRevCh.TabIndex = 70
        Me.IvaRevCh.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.IvaRevCh.zCaption = "iva reverse charge"
        Me.IvaRevCh.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.IvaRevCh.ZLarghezza = 0
        Me.IvaRevCh.zMaschera = "#,###,##0.00"
        ' 
        ' TotRevCh
        ' 
        Me.TotRevCh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRevCh.Location = New System.Drawing.Point(244, 98)
        Me.TotRevCh.Name = "TotRevCh"
        Me.TotRevCh.Size = New System.Drawing.Size(261, 20)
        Me.TotRevCh.TabIndex = 69
        Me.TotRevCh.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRevCh.zCaption = "imponibile reverse charge"
        Me.TotRevCh.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.TotRevCh.ZLarghezza = 0
        Me.TotRevCh.zMaschera = "#,###,##0.00"
        ' 
        ' CKRevChargeCosto
        ' 
        Me.CKRevChargeCosto.AutoSize = True
        Me.CKRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.CKRevChargeCosto.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeCosto.Location = New System.Drawing.Point(68, 290)
        Me.CKRevChargeCosto.Name = "CKRevChargeCosto"
        Me.CKRevChargeCosto.Size = New System.Drawing.Size(247, 20)
        Me.CKRevChargeCosto.TabIndex = 504
        Me.CKRevChargeCosto.Text = "Registrazione 'costo a fornitore'"
        Me.CKRevChargeCosto.UseVisualStyleBackColor = True
        ' 
        ' CKRevChargeAutofattura
        ' 
        Me.CKRevChargeAutofattura.AutoSize = True
        Me.CKRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.CKRevChargeAutofattura.ForeColor = System.Drawing.Color.Blue
        Me.CKRevChargeAutofattura.Location = New System.Drawing.Point(70, 150)
        Me.CKRevChargeAutofattura.Name = "CKRevChargeAutofattura"
        Me.CKRevChargeAutofattura.Size = New System.Drawing.Size(201, 20)
        Me.CKRevChargeAutofattura.TabIndex = 500
        Me.CKRevChargeAutofattura.Text = "Registrazione Autofattura"
        Me.CKRevChargeAutofattura.UseVisualStyleBackColor = True
        ' 
        ' FrameRevChargeAutofattura
        ' 
        Me.FrameRevChargeAutofattura.Controls.Add(Me.NprotRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.CausaleRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.EstRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.ArticoloRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.DataRevChargeAutofattura)
        Me.FrameRevChargeAutofattura.Controls.Add(Me.RivaRevCharge)
        Me.FrameRevChargeAutofattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameRevChargeAutofattura.Location = New System.Drawing.Point(54, 161)
        Me.FrameRevChargeAutofattura.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeAutofattura.Name = "FrameRevChargeAutofattura"
        Me.FrameRevChargeAutofattura.Size = New System.Drawing.Size(700, 119)
        Me.FrameRevChargeAutofattura.TabIndex = 501
        Me.FrameRevChargeAutofattura.zCaption = ""
        Me.FrameRevChargeAutofattura.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeAutofattura.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeAutofattura.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75F)
        Me.FrameRevChargeAutofattura.zSpessoreBordo = 1
        Me.FrameRevChargeAutofattura.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeAutofattura.zTred = False
        ' 
        ' NprotRevChargeAutofattura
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
        Me.NprotRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        ' 
        ' CausaleRevChargeAutofattura
        ' 
        Me.CausaleRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.CausaleRevChargeAutofattura.Location = New System.Drawing.Point(14, 81)
        Me.CausaleRevChargeAutofattura.Name = "CausaleRevChargeAutofattura"
        Me.CausaleRevChargeAutofattura.Size = New System.Drawing.Size(616, 24)
        Me.CausaleRevChargeAutofattura.TabIndex = 503
        Me.CausaleRevChargeAutofattura.Value = ""
        Me.CausaleRevChargeAutofattura.zAllineaDx = False
        Me.CausaleRevChargeAutofattura.zCaption = "Causale contabile"
        Me.CausaleRevChargeAutofattura.zColoreBlu = False
        Me.CausaleRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        Me.CausaleRevChargeAutofattura.zTrePt = True
        ' 
        ' EstRevChargeAutofattura
        ' 
        Me.EstRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.EstRevChargeAutofattura.Enabled = False
        Me.EstRevChargeAutofattura.Location = New System.Drawing.Point(512, 3)
        Me.EstRevChargeAutofattura.Name = "EstRevChargeAutofattura"
        Me.EstRevChargeAutofattura.Size = New System.Drawing.Size(35, 24)
        Me.EstRevChargeAutofattura.TabIndex = 41
        Me.EstRevChargeAutofattura.Value = ""
        Me.EstRevChargeAutofattura.zAllineaDx = False
        Me.EstRevChargeAutofattura.zCaption = "\"
        Me.EstRevChargeAutofattura.zColoreBlu = False
        Me.EstRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        ' 
        ' ArticoloRevChargeAutofattura
        ' 
        Me.ArticoloRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloRevChargeAutofattura.Enabled = False
        Me.ArticoloRevChargeAutofattura.Location = New System.Drawing.Point(624, 3)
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
        ' 
        ' DataRevChargeAutofattura
        ' 
        Me.DataRevChargeAutofattura.BackColor = System.Drawing.Color.Transparent
        Me.DataRevChargeAutofattura.Location = New System.Drawing.Point(16, 12)
        Me.DataRevChargeAutofattura.Name = "DataRevChargeAutofattura"
        Me.DataRevChargeAutofattura.Size = New System.Drawing.Size(217, 24)
        Me.DataRevChargeAutofattura.TabIndex = 501
        Me.DataRevChargeAutofattura.Value = ""
        Me.DataRevChargeAutofattura.zAllineaDx = False
        Me.DataRevChargeAutofattura.zCaption = "Data registrazione"
        Me.DataRevChargeAutofattura.zColoreBlu = False
        Me.DataRevChargeAutofattura.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        ' 
        ' RivaRevCharge
        ' 
        Me.RivaRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.RivaRevCharge.Location = New System.Drawing.Point(14, 38)
        Me.RivaRevCharge.Name = "RivaRevCharge"
        Me.RivaRevCharge.Size = New System.Drawing.Size(609, 37)
        Me.RivaRevCharge.TabIndex = 502
        Me.RivaRevCharge.Value = ""
        Me.RivaRevCharge.zAllineaDx = False
        Me.RivaRevCharge.zCaption = "Registro iva autofatture"
        Me.RivaRevCharge.zColoreBlu = False
        Me.RivaRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        Me.RivaRevCharge.zTrePt = False
        ' 
        ' FrameRevChargeCosto
        ' 
        Me.FrameRevChargeCosto.Controls.Add(Me.NProtRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DataRevChargeCosto)
        Me.FrameRevChargeCosto.Controls.Add(Me.DescrizioneRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.CausaleArtRevCharge)
        Me.FrameRevChargeCosto.Controls.Add(Me.ArticoloRevChargeCosto)
        Me.FrameRevChargeCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameRevChargeCosto.Location = New System.Drawing.Point(52, 300)
        Me.FrameRevChargeCosto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRevChargeCosto.Name = "FrameRevChargeCosto"
        Me.FrameRevChargeCosto.Size = New System.Drawing.Size(700, 116)
        Me.FrameRevChargeCosto.TabIndex = 505
        Me.FrameRevChargeCosto.zCaption = ""
        Me.FrameRevChargeCosto.zColore = System.Drawing.Color.Transparent
        Me.FrameRevChargeCosto.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRevChargeCosto.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75F)
        Me.FrameRevChargeCosto.zSpessoreBordo = 1
        Me.FrameRevChargeCosto.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRevChargeCosto.zTred = False
        ' 
        ' NProtRevChargeCosto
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
        Me.NProtRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        ' 
        ' DataRevChargeCosto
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
        Me.DataRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        ' 
        ' DescrizioneRevCharge
        ' 
        Me.DescrizioneRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneRevCharge.Location = New System.Drawing.Point(16, 74)
        Me.DescrizioneRevCharge.Name = "DescrizioneRevCharge"
        Me.DescrizioneRevCharge.Size = New System.Drawing.Size(381, 35)
        Me.DescrizioneRevCharge.TabIndex = 507
        Me.DescrizioneRevCharge.Value = ""
        Me.DescrizioneRevCharge.zAllineaDx = False
        Me.DescrizioneRevCharge.zCaption = "Descrizione"
        Me.DescrizioneRevCharge.zColoreBlu = False
        Me.DescrizioneRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        ' 
        ' CausaleArtRevCharge
        ' 
        Me.CausaleArtRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtRevCharge.Location = New System.Drawing.Point(16, 44)
        Me.CausaleArtRevCharge.Name = "CausaleArtRevCharge"
        Me.CausaleArtRevCharge.Size = New System.Drawing.Size(616, 24)
        Me.CausaleArtRevCharge.TabIndex = 506
        Me.CausaleArtRevCharge.Value = ""
        Me.CausaleArtRevCharge.zAllineaDx = False
        Me.CausaleArtRevCharge.zCaption = "Causale contabile"
        Me.CausaleArtRevCharge.zColoreBlu = False
        Me.CausaleArtRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        Me.CausaleArtRevCharge.zTrePt = True
        ' 
        ' ArticoloRevChargeCosto
        ' 
        Me.ArticoloRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloRevChargeCosto.Enabled = False
        Me.ArticoloRevChargeCosto.Location = New System.Drawing.Point(626, 0)
        Me.ArticoloRevChargeCosto.Name = "ArticoloRevChargeCosto"
        Me.ArticoloRevChargeCosto.Size = New System.Drawing.Size(66, 20)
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
        ' 
        ' TabDati3
        ' 
        Me.TabDati3.Location = New System.Drawing.Point(2, 2)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(905, 511)
        Me.TabDati3.TabIndex = 2
        Me.TabDati3.zEnabled = True
        Me.TabDati3.zText = ""
        Me.TabDati3.zVisible = True
        ' 
        ' TabDati2
        ' 
        Me.TabDati2.Controls.Add(Me.Frame4)
        Me.TabDati2.Controls.Add(Me.TotIvaInd)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(905, 511)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "Righe con incassi giornalieri"
        Me.TabDati2.zVisible = True
        ' 
        ' Frame4
        ' 
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.McHelp3)
        Me.Frame4.Controls.Add(Me.FrameRigaIva)
        Me.Frame4.Controls.Add(Me.TotFat)
        Me.Frame4.Controls.Add(Me.CfpA)
        Me.Frame4.Controls.Add(Me.CfpD)
        Me.Frame4.Controls.Add(Me.TotIva)
        Me.Frame4.Controls.Add(Me.ContoD)
        Me.Frame4.Controls.Add(Me.TotImponibile)
        Me.Frame4.Controls.Add(Me.ContoA)
        Me.Frame4.Controls.Add(Me.PNuovaRiga)
        Me.Frame4.Controls.Add(Me.GrigliaRigheIva)
        Me.Frame4.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.Frame4.Location = New System.Drawing.Point(4, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(897, 503)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "eeererererer"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        ' 
        ' McHelp3
        ' 
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(16, 22)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(330, 40)
        Me.McHelp3.TabIndex = 526
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni sull'inserimento di imponibile, iva e contropartite"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.McHelp3.zFileDaAprire = "RegistrazioneCorrispettivi-McHelp.html#DatiImponibileIvaContropartite"
        ' 
        ' FrameRigaIva
        ' 
        Me.FrameRigaIva.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaIva.Controls.Add(Me.PConfermaRiga)
        Me.FrameRigaIva.Controls.Add(Me.RevCh)
        Me.FrameRigaIva.Controls.Add(Me.nl)
        Me.FrameRigaIva.Controls.Add(Me.Posi)
        Me.FrameRigaIva.Controls.Add(Me.FrameImponibile)
        Me.FrameRigaIva.Controls.Add(Me.FrameContropartite)
        Me.FrameRigaIva.Controls.Add(Me.pEliminaRiga)
        Me.FrameRigaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameRigaIva.Location = New System.Drawing.Point(12, 291)
        Me.FrameRigaIva.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaIva.Name = "FrameRigaIva"
        Me.FrameRigaIva.Size = New System.Drawing.Size(787, 208)
        Me.FrameRigaIva.TabIndex = 525
        Me.FrameRigaIva.Tag = ""
        Me.FrameRigaIva.zCaption = "Dati riga"
        Me.FrameRigaIva.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaIva.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75F)
        Me.FrameRigaIva.zSpessoreBordo = 1
        Me.FrameRigaIva.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaIva.zTred = False
        ' 
        ' DescrizioneMov
        ' 
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(497, 119)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(274, 35)
        Me.DescrizioneMov.TabIndex = 323
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DescrizioneMov.zLunLabel = 60
        Me.DescrizioneMov.zMaiuscolo = False
        Me.DescrizioneMov.zMaxDecimali = -1
        Me.DescrizioneMov.zMaxLength = 32767
        Me.DescrizioneMov.zMultiLine = True
        Me.DescrizioneMov.zNomeCampoField = "Descrizione"
        Me.DescrizioneMov.zNumDecimali = 0
        Me.DescrizioneMov.zPriorita = 0
        Me.DescrizioneMov.zRsData = "TaRigheIva"
        Me.DescrizioneMov.zTipo = GetType(String)
        ' 
        ' PConfermaRiga
        ' 
        Me.PConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0F, System.Drawing.FontStyle.Bold)
        Me.PConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiga.Location = New System.Drawing.Point(497, 171)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(126, 28)
        Me.PConfermaRiga.TabIndex = 325
        Me.PConfermaRiga.Text = "Conferma riga"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        Me.PConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.IngressoCorrispettivi
        Me.PConfermaRiga.zTred = False
        ' 
        ' RevCh
        ' 
        Me.RevCh.BackColor = System.Drawing.Color.Transparent
        Me.RevCh.Location = New System.Drawing.Point(590, 78)
        Me.RevCh.Name = "RevCh"
        Me.RevCh.Size = New System.Drawing.Size(184, 19)
        Me.RevCh.TabIndex = 324
        Me.RevCh.Value = ""
        Me.RevCh.zAllineaDx = False
        Me.RevCh.zCaption = "operazione soggetta al reverse charge"
        Me.RevCh.zColoreBlu = False
        Me.RevCh.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.RevCh.zLunLabel = 0
        Me.RevCh.zMaiuscolo = False
        Me.RevCh.zMaxDecimali = -1
        Me.RevCh.zMaxLength = 32767
        Me.RevCh.zMultiLine = False
        Me.RevCh.zNomeCampoField = Nothing
        Me.RevCh.zNumDecimali = 0
        Me.RevCh.zPriorita = 0
        Me.RevCh.zRsData = "TaRigheIva"
        Me.RevCh.zTipo = GetType(Boolean)
        ' 
        ' nl
        ' 
        Me.nl.BackColor = System.Drawing.Color.Transparent
        Me.nl.Enabled = False
        Me.nl.Location = New System.Drawing.Point(737, 164)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(37, 18)
        Me.nl.TabIndex = 46
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.nl.zLunLabel = 0
        Me.nl.zMaiuscolo = False
        Me.nl.zMaxDecimali = -1
        Me.nl.zMaxLength = 32767
        Me.nl.zMultiLine = False
        Me.nl.zNomeCampoField = Nothing
        Me.nl.zNumDecimali = 0
        Me.nl.zPriorita = 0
        Me.nl.zRsData = "TaRigheIva"
        Me.nl.zTipo = GetType(String)
        ' 
        ' Posi
        ' 
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(737, 181)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(37, 18)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 0
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheIva"
        Me.Posi.zTipo = GetType(String)
        ' 
        ' FrameImponibile
        ' 
        Me.FrameImponibile.Controls.Add(Me.CodRipAcq)
        Me.FrameImponibile.Controls.Add(Me.PanelIvaInd)
        Me.FrameImponibile.Controls.Add(Me.Label9)
        Me.FrameImponibile.Controls.Add(Me.DtCorrisp)
        Me.FrameImponibile.Controls.Add(Me.PanelTotLordo)
        Me.FrameImponibile.Controls.Add(Me.PanelImponibileIva)
        Me.FrameImponibile.Controls.Add(Me.CodIva)
        Me.FrameImponibile.Controls.Add(Me.Label4)
        Me.FrameImponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameImponibile.Location = New System.Drawing.Point(7, 18)
        Me.FrameImponibile.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImponibile.Name = "FrameImponibile"
        Me.FrameImponibile.Size = New System.Drawing.Size(767, 54)
        Me.FrameImponibile.TabIndex = 45
        Me.FrameImponibile.zCaption = ""
        Me.FrameImponibile.zColore = System.Drawing.Color.Transparent
        Me.FrameImponibile.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameImponibile.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameImponibile.zSpessoreBordo = 0
        Me.FrameImponibile.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImponibile.zTred = False
        ' 
        ' PanelIvaInd
        ' 
        Me.PanelIvaInd.Controls.Add(Me.Label8)
        Me.PanelIvaInd.Controls.Add(Me.IvaInd)
        Me.PanelIvaInd.Location = New System.Drawing.Point(783, 7)
        Me.PanelIvaInd.Name = "PanelIvaInd"
        Me.PanelIvaInd.Size = New System.Drawing.Size(91, 43)
        Me.PanelIvaInd.TabIndex = 306
        ' 
        ' Label8
        ' 
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0F)
        Me.Label8.Location = New System.Drawing.Point(2, -6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 17)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Iva non det."
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        ' 
        ' IvaInd
        ' 
        Me.IvaInd.BackColor = System.Drawing.Color.Transparent
        Me.IvaInd.Location = New System.Drawing.Point(7, 12)
        Me.IvaInd.Name = "IvaInd"
        Me.IvaInd.Size = New System.Drawing.Size(84, 23)
        Me.IvaInd.TabIndex = 306
        Me.IvaInd.Value = ""
        Me.IvaInd.zAllineaDx = False
        Me.IvaInd.zCaption = "Iva non deducib."
        Me.IvaInd.zColoreBlu = False
        Me.IvaInd.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.IvaInd.zLunLabel = 0
        Me.IvaInd.zMaiuscolo = False
        Me.IvaInd.zMaxDecimali = -1
        Me.IvaInd.zMaxLength = 32767
        Me.IvaInd.zMultiLine = False
        Me.IvaInd.zNomeCampoField = Nothing
        Me.IvaInd.zNumDecimali = 0
        Me.IvaInd.zPriorita = 0
        Me.IvaInd.zRsData = "TaRigheIva"
        Me.IvaInd.zTipo = GetType(String)
        ' 
        ' Label9
        ' 
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0F, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 18)
        Me.Label9.TabIndex = 308
        Me.Label9.Text = "data"
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.ExtraGrande
        ' 
        ' DtCorrisp
        ' 
        Me.DtCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.DtCorrisp.Location = New System.Drawing.Point(7, 18)
        Me.DtCorrisp.Name = "DtCorrisp"
        Me.DtCorrisp.Size = New System.Drawing.Size(75, 24)
        Me.DtCorrisp.TabIndex = 307
        Me.DtCorrisp.Value = ""
        Me.DtCorrisp.zAllineaDx = False
        Me.DtCorrisp.zCaption = "Data Registrazione"
        Me.DtCorrisp.zColoreBlu = False
        Me.DtCorrisp.zDimensione = BrariZa.Varie.Dimensioni.ExtraGrande
        Me.DtCorrisp.zLunLabel = 0
        Me.DtCorrisp.zMaiuscolo = False
        Me.DtCorrisp.zMaxDecimali = -1
        Me.DtCorrisp.zMaxLength = 32767
        Me.DtCorrisp.zMultiLine = False
        Me.DtCorrisp.zNomeCampoField = ""
        Me.DtCorrisp.zNumDecimali = 0
        Me.DtCorrisp.zPriorita = 0
        Me.DtCorrisp.zRsData = "TaRigheIva"
        Me.DtCorrisp.zTipo = GetType(Date)
        ' 
        ' PanelTotLordo
        ' 
        Me.PanelTotLordo.Controls.Add(Me.TotLordo)
        Me.PanelTotLordo.Controls.Add(Me.LabTotLordo)
        Me.PanelTotLordo.Location = New System.Drawing.Point(291, 8)
        Me.PanelTotLordo.Name = "PanelTotLordo"
        Me.PanelTotLordo.Size = New System.Drawing.Size(91, 42)
        Me.PanelTotLordo.TabIndex = 301
        ' 
        ' TotLordo
        ' 
        Me.TotLordo.BackColor = System.Drawing.Color.Transparent
        Me.TotLordo.Location = New System.Drawing.Point(3, 13)
        Me.TotLordo.Name = "TotLordo"
        Me.TotLordo.Size = New System.Drawing.Size(84, 23)
        Me.TotLordo.TabIndex = 301
        Me.TotLordo.Value = ""
        Me.TotLordo.zAllineaDx = True
        Me.TotLordo.zCaption = "totale lordo"
        Me.TotLordo.zColoreBlu = False
        Me.TotLordo.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.TotLordo.zLunLabel = 0
        Me.TotLordo.zMaiuscolo = False
        Me.TotLordo.zMaxDecimali = -1
        Me.TotLordo.zMaxLength = 32767
        Me.TotLordo.zMultiLine = False
        Me.TotLordo.zNomeCampoField = Nothing
        Me.TotLordo.zNumDecimali = 0
        Me.TotLordo.zPriorita = 0
        Me.TotLordo.zRsData = "TaRigheIva"
        Me.TotLordo.zTipo = GetType(Decimal)
        ' 
        ' LabTotLordo
        ' 
        Me.LabTotLordo.AutoSize = True
        Me.LabTotLordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0F)
        Me.LabTotLordo.Location = New System.Drawing.Point(3, -4)
        Me.LabTotLordo.Name = "LabTotLordo"
        Me.LabTotLordo.Size = New System.Drawing.Size(79, 17)
        Me.LabTotLordo.TabIndex = 47
        Me.LabTotLordo.Text = "totale lordo"
        Me.LabTotLordo.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        ' 
        ' PanelImponibileIva
        ' 
        Me.PanelImponibileIva.Controls.Add(Me.PScorpora)
        Me.PanelImponibileIva.Controls.Add(Me.Imponibile)
        Me.PanelImponibileIva.Controls.Add(Me.pCalcolaIva)
        Me.PanelImponibileIva.Controls.Add(Me.Iva)
        Me.PanelImponibileIva.Controls.Add(Me.Label5)
        Me.PanelImponibileIva.Controls.Add(Me.Label7)
        Me.PanelImponibileIva.Location = New System.Drawing.Point(384, 8)
        Me.PanelImponibileIva.Name = "PanelImponibileIva"
        Me.PanelImponibileIva.Size = New System.Drawing.Size(314, 42)
        Me.PanelImponibileIva.TabIndex = 302
        ' 
        ' PScorpora
        ' 
        Me.PScorpora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.PScorpora.ForeColor = System.Drawing.Color.Black
        Me.PScorpora.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PScorpora.Location = New System.Drawing.Point(0, 12)
        Me.PScorpora.Name = "PScorpora"
        Me.PScorpora.Size = New System.Drawing.Size(61, 26)
        Me.PScorpora.TabIndex = 302
        Me.PScorpora.Text = "scorpora"
        Me.PScorpora.UseVisualStyleBackColor = True
        Me.PScorpora.zTipo = BrariZa.Bottone.TipiBottone.scorporaIva
        Me.PScorpora.zTred = False
        ' 
        ' Imponibile
        ' 
        Me.Imponibile.BackColor = System.Drawing.Color.Transparent
        Me.Imponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0F)
        Me.Imponibile.Location = New System.Drawing.Point(65, 14)
        Me.Imponibile.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(84, 24)
        Me.Imponibile.TabIndex = 303
        Me.Imponibile.Value = ""
        Me.Imponibile.zAllineaDx = False
        Me.Imponibile.zCaption = "Imponibile"
        Me.Imponibile.zColoreBlu = False
        Me.Imponibile.zDimensione = BrariZa.Varie.Dimensioni.MediaGrande
        Me.Imponibile.zLunLabel = 0
        Me.Imponibile.zMaiuscolo = False
        Me.Imponibile.zMaxDecimali = -1
        Me.Imponibile.zMaxLength = 32767
        Me.Imponibile.zMultiLine = False
        Me.Imponibile.zNomeCampoField = Nothing
    End Sub
End Class
