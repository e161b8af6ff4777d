Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponentPart5()
        '
        'DescrizioneRevCharge
        '
        Me.DescrizioneRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneRevCharge.Location = New System.Drawing.Point(14, 67)
        Me.DescrizioneRevCharge.Name = "DescrizioneRevCharge"
        Me.DescrizioneRevCharge.Size = New System.Drawing.Size(381, 35)
        Me.DescrizioneRevCharge.TabIndex = 507
        Me.DescrizioneRevCharge.Value = ""
        Me.DescrizioneRevCharge.zAllineaDx = False
        Me.DescrizioneRevCharge.zCaption = "Descrizione"
        Me.DescrizioneRevCharge.zColoreBlu = False
        Me.DescrizioneRevCharge.zDimensione = BrariZa.Varie.Dimensioni.media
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
        'ArticoloRevChargeCosto
        '
        Me.ArticoloRevChargeCosto.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloRevChargeCosto.Enabled = False
        Me.ArticoloRevChargeCosto.Location = New System.Drawing.Point(658, 3)
        Me.ArticoloRevChargeCosto.Name = "ArticoloRevChargeCosto"
        Me.ArticoloRevChargeCosto.Size = New System.Drawing.Size(66, 20)
        Me.ArticoloRevChargeCosto.TabIndex = 31
        Me.ArticoloRevChargeCosto.Value = ""
        Me.ArticoloRevChargeCosto.zAllineaDx = True
        Me.ArticoloRevChargeCosto.zCaption = "n.reg."
        Me.ArticoloRevChargeCosto.zColoreBlu = False
        Me.ArticoloRevChargeCosto.zDimensione = BrariZa.Varie.Dimensioni.piccola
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
        'TabDati3
        '
        Me.TabDati3.Location = New System.Drawing.Point(2, 2)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(912, 511)
        Me.TabDati3.TabIndex = 2
        Me.TabDati3.zEnabled = True
        Me.TabDati3.zText = ""
        Me.TabDati3.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.Frame4)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(912, 511)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "imponibile, iva e contropartite"
        Me.TabDati2.zVisible = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.PanelMsgImport)
        Me.Frame4.Controls.Add(Me.TotDovuto)
        Me.Frame4.Controls.Add(Me.McHelp3)
        Me.Frame4.Controls.Add(Me.TotRitenuta)
        Me.Frame4.Controls.Add(Me.FrameRigaIva)
        Me.Frame4.Controls.Add(Me.TotFat)
        Me.Frame4.Controls.Add(Me.CfpA)
        Me.Frame4.Controls.Add(Me.TotIvaInd)
        Me.Frame4.Controls.Add(Me.CfpD)
        Me.Frame4.Controls.Add(Me.TotIva)
        Me.Frame4.Controls.Add(Me.ContoD)
        Me.Frame4.Controls.Add(Me.TotImponibile)
        Me.Frame4.Controls.Add(Me.ContoA)
        Me.Frame4.Controls.Add(Me.PNuovaRiga)
        Me.Frame4.Controls.Add(Me.GrigliaRigheIva)
        Me.Frame4.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(4, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(900, 503)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "righe con imponibile, iva e contropartite e ritenute"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'PanelMsgImport
        '
        Me.PanelMsgImport.AutoScroll = True
        Me.PanelMsgImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelMsgImport.Controls.Add(Me.RiduciEspandiLicenza)
        Me.PanelMsgImport.Controls.Add(Me.LabelMsgImportXml)
        Me.PanelMsgImport.Location = New System.Drawing.Point(386, -3)
        Me.PanelMsgImport.Name = "PanelMsgImport"
        Me.PanelMsgImport.Size = New System.Drawing.Size(504, 69)
        Me.PanelMsgImport.TabIndex = 528
        '
        'RiduciEspandiLicenza
        '
        Me.RiduciEspandiLicenza.AutoSize = True
        Me.RiduciEspandiLicenza.BackColor = System.Drawing.Color.Transparent
        Me.RiduciEspandiLicenza.Font = New System.Drawing.Font("Wingdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RiduciEspandiLicenza.Location = New System.Drawing.Point(460, 0)
        Me.RiduciEspandiLicenza.Name = "RiduciEspandiLicenza"
        Me.RiduciEspandiLicenza.Size = New System.Drawing.Size(27, 21)
        Me.RiduciEspandiLicenza.TabIndex = 94
        Me.RiduciEspandiLicenza.Text = "Ú"
        '
        'LabelMsgImportXml
        '
        Me.LabelMsgImportXml.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMsgImportXml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMsgImportXml.Location = New System.Drawing.Point(4, 8)
        Me.LabelMsgImportXml.Name = "LabelMsgImportXml"
        Me.LabelMsgImportXml.Size = New System.Drawing.Size(468, 465)
        Me.LabelMsgImportXml.TabIndex = 0
        Me.LabelMsgImportXml.Text = "LabelMsgImportXml"
        '
        'TotDovuto
        '
        Me.TotDovuto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDovuto.Location = New System.Drawing.Point(728, 215)
        Me.TotDovuto.Name = "TotDovuto"
        Me.TotDovuto.Size = New System.Drawing.Size(166, 20)
        Me.TotDovuto.TabIndex = 527
        Me.TotDovuto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDovuto.zCaption = "Tot.dovuto"
        Me.TotDovuto.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.TotDovuto.ZLarghezza = 0
        Me.TotDovuto.zMaschera = "#,###,##0.00"
        Me.TotDovuto.zNoBordo = False
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(16, 22)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(333, 40)
        Me.McHelp3.TabIndex = 526
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni sull'inserimento di imponibile, iva e contropartite"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.McHelp3.zFileDaAprire = "RegistrazioniIva-McHelp.html#DatiImponibileIvaContropartite"
        '
        'TotRitenuta
        '
        Me.TotRitenuta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenuta.Location = New System.Drawing.Point(580, 215)
        Me.TotRitenuta.Name = "TotRitenuta"
        Me.TotRitenuta.Size = New System.Drawing.Size(146, 20)
        Me.TotRitenuta.TabIndex = 45
        Me.TotRitenuta.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRitenuta.zCaption = "ritenuta"
        Me.TotRitenuta.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.TotRitenuta.ZLarghezza = 0
        Me.TotRitenuta.zMaschera = "#,###,##0.00"
        Me.TotRitenuta.zNoBordo = False
        '
        'FrameRigaIva
        '
        Me.FrameRigaIva.Controls.Add(Me.pChiudiRiga)
        Me.FrameRigaIva.Controls.Add(Me.Natura)
        Me.FrameRigaIva.Controls.Add(Me.RevCh)
        Me.FrameRigaIva.Controls.Add(Me.nl)
        Me.FrameRigaIva.Controls.Add(Me.Aliquota)
        Me.FrameRigaIva.Controls.Add(Me.Posi)
        Me.FrameRigaIva.Controls.Add(Me.FrameImponibile)
        Me.FrameRigaIva.Controls.Add(Me.FrameContropartite)
        Me.FrameRigaIva.Controls.Add(Me.pEliminaRiga)
        Me.FrameRigaIva.Controls.Add(Me.PConfermaRiga)
        Me.FrameRigaIva.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaIva.Location = New System.Drawing.Point(16, 241)
        Me.FrameRigaIva.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaIva.Name = "FrameRigaIva"
        Me.FrameRigaIva.Size = New System.Drawing.Size(874, 258)
        Me.FrameRigaIva.TabIndex = 525
        Me.FrameRigaIva.Tag = ""
        Me.FrameRigaIva.zCaption = "Dati riga"
        Me.FrameRigaIva.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaIva.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaIva.zSpessoreBordo = 1
        Me.FrameRigaIva.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaIva.zTred = False
        '
        'pChiudiRiga
        '
        Me.pChiudiRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiRiga.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRiga.Location = New System.Drawing.Point(850, 7)
        Me.pChiudiRiga.Name = "pChiudiRiga"
        Me.pChiudiRiga.Size = New System.Drawing.Size(21, 21)
        Me.pChiudiRiga.TabIndex = 328
        Me.pChiudiRiga.Text = "X"
        Me.pChiudiRiga.UseVisualStyleBackColor = True
        '
        'Natura
        '
        Me.Natura.BackColor = System.Drawing.Color.Transparent
        Me.Natura.Enabled = False
        Me.Natura.Location = New System.Drawing.Point(102, 0)
        Me.Natura.Name = "Natura"
        Me.Natura.Size = New System.Drawing.Size(23, 18)
        Me.Natura.TabIndex = 327
        Me.Natura.Value = ""
        Me.Natura.zAllineaDx = False
        Me.Natura.zCaption = "Natura"
        Me.Natura.zColoreBlu = False
        Me.Natura.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.Natura.zLunLabel = 0
        Me.Natura.zMaiuscolo = False
        Me.Natura.zMaxDecimali = -1
        Me.Natura.zMaxLength = 32767
        Me.Natura.zMultiLine = False
        Me.Natura.zNomeCampoField = ""
        Me.Natura.zNumDecimali = 2
        Me.Natura.zPriorita = 0
        Me.Natura.zRsData = "TaRigheIva"
        Me.Natura.zTipo = GetType(String)
        Me.Natura.zToolTipDescrizione = Nothing
        '
        'RevCh
        '
        Me.RevCh.BackColor = System.Drawing.Color.Transparent
        Me.RevCh.Location = New System.Drawing.Point(387, 210)
        Me.RevCh.Name = "RevCh"
        Me.RevCh.Size = New System.Drawing.Size(148, 38)
        Me.RevCh.TabIndex = 324
        Me.RevCh.Value = ""
        Me.RevCh.zAllineaDx = False
        Me.RevCh.zCaption = "operazione soggetta al reverse charge"
        Me.RevCh.zColoreBlu = False
        Me.RevCh.zDimensione = BrariZa.Varie.Dimensioni.media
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
        Me.RevCh.zToolTipDescrizione = Nothing
        '
        'nl
        '
        Me.nl.BackColor = System.Drawing.Color.Transparent
        Me.nl.Enabled = False
        Me.nl.Location = New System.Drawing.Point(828, 217)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(37, 18)
        Me.nl.TabIndex = 46
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.piccola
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
        Me.nl.zToolTipDescrizione = Nothing
        '
        'Aliquota
        '
        Me.Aliquota.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota.Enabled = False
        Me.Aliquota.Location = New System.Drawing.Point(73, 0)
        Me.Aliquota.Name = "Aliquota"
        Me.Aliquota.Size = New System.Drawing.Size(32, 18)
        Me.Aliquota.TabIndex = 319
        Me.Aliquota.Value = ""
        Me.Aliquota.zAllineaDx = False
        Me.Aliquota.zCaption = "Aliquota"
        Me.Aliquota.zColoreBlu = False
        Me.Aliquota.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.Aliquota.zLunLabel = 0
        Me.Aliquota.zMaiuscolo = False
        Me.Aliquota.zMaxDecimali = -1
        Me.Aliquota.zMaxLength = 32767
        Me.Aliquota.zMultiLine = False
        Me.Aliquota.zNomeCampoField = ""
        Me.Aliquota.zNumDecimali = 2
        Me.Aliquota.zPriorita = 0
        Me.Aliquota.zRsData = "TaRigheIva"
        Me.Aliquota.zTipo = GetType(String)
        Me.Aliquota.zToolTipDescrizione = Nothing
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(828, 232)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(37, 18)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.piccola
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
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'FrameImponibile
        '
        Me.FrameImponibile.Controls.Add(Me.TbDescrCodIva)
        Me.FrameImponibile.Controls.Add(Me.LabelRighi)
        Me.FrameImponibile.Controls.Add(Me.PanelRipAcq)
        Me.FrameImponibile.Controls.Add(Me.PanelTotLordo)
        Me.FrameImponibile.Controls.Add(Me.PanelImponibileIva)
        Me.FrameImponibile.Controls.Add(Me.PanelIvaInd)
        Me.FrameImponibile.Controls.Add(Me.CodIva)
        Me.FrameImponibile.Controls.Add(Me.Label4)
        Me.FrameImponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImponibile.Location = New System.Drawing.Point(7, 18)
        Me.FrameImponibile.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImponibile.Name = "FrameImponibile"
        Me.FrameImponibile.Size = New System.Drawing.Size(861, 63)
        Me.FrameImponibile.TabIndex = 45
        Me.FrameImponibile.zCaption = ""
        Me.FrameImponibile.zColore = System.Drawing.Color.Transparent
        Me.FrameImponibile.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameImponibile.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImponibile.zSpessoreBordo = 1
        Me.FrameImponibile.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImponibile.zTred = False
        '
        'TbDescrCodIva
        '
        Me.TbDescrCodIva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TbDescrCodIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbDescrCodIva.ForeColor = System.Drawing.Color.Black
        Me.TbDescrCodIva.Location = New System.Drawing.Point(104, 4)
        Me.TbDescrCodIva.Multiline = True
        Me.TbDescrCodIva.Name = "TbDescrCodIva"
        Me.TbDescrCodIva.ReadOnly = True
        Me.TbDescrCodIva.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbDescrCodIva.Size = New System.Drawing.Size(228, 58)
        Me.TbDescrCodIva.TabIndex = 727
        Me.TbDescrCodIva.Text = "TbDescrCodIva"
        '
        'LabelRighi
        '
        Me.LabelRighi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRighi.Location = New System.Drawing.Point(5, 51)
        Me.LabelRighi.Name = "LabelRighi"
        Me.LabelRighi.Size = New System.Drawing.Size(330, 11)
        Me.LabelRighi.TabIndex = 310
        Me.LabelRighi.Text = "LabelRighi"
        '
        'PanelRipAcq
        '
        Me.PanelRipAcq.Controls.Add(Me.CodRipAcq)
        Me.PanelRipAcq.Controls.Add(Me.NoCU)
        Me.PanelRipAcq.Controls.Add(Me.Label9)
        Me.PanelRipAcq.Location = New System.Drawing.Point(794, 9)
        Me.PanelRipAcq.Name = "PanelRipAcq"
        Me.PanelRipAcq.Size = New System.Drawing.Size(64, 51)
        Me.PanelRipAcq.TabIndex = 308
        '
        'CodRipAcq
        '
        Me.CodRipAcq.BackColor = System.Drawing.Color.Transparent
        Me.CodRipAcq.Location = New System.Drawing.Point(3, 15)
        Me.CodRipAcq.Name = "CodRipAcq"
        Me.CodRipAcq.Size = New System.Drawing.Size(58, 20)
        Me.CodRipAcq.TabIndex = 307
        Me.CodRipAcq.Value = ""
        Me.CodRipAcq.zAllineaDx = False
        Me.CodRipAcq.zCaption = "CodRipAcq"
        Me.CodRipAcq.zColoreBlu = False
        Me.CodRipAcq.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CodRipAcq.zEsceAncheSeNonEsiste = False
        Me.CodRipAcq.zEventoBinocolo = False
        Me.CodRipAcq.zINIfile = ""
        Me.CodRipAcq.zLunCod = 35
        Me.CodRipAcq.zLunLabel = 0
        Me.CodRipAcq.zMaiuscolo = True
        Me.CodRipAcq.zMaxLength = 32767
        Me.CodRipAcq.zNomeCampoDescr = "descrizione"
        Me.CodRipAcq.zNomeCampoDescr1 = ""
        Me.CodRipAcq.zNomeCampoField = ""
        Me.CodRipAcq.zNomeCampoIngresso = "cod"
        Me.CodRipAcq.zObbligatorio = False
        Me.CodRipAcq.zOrderBy = "cod"
        Me.CodRipAcq.zOrdineDescrescente = False
        Me.CodRipAcq.zPriorita = 0
        Me.CodRipAcq.zRecordSource = "Select * from CodiciRipAcq"
        Me.CodRipAcq.zRsData = "TaRigheIva"
        Me.CodRipAcq.zSt = Nothing
        Me.CodRipAcq.zTipo = GetType(String)
        Me.CodRipAcq.zTitolo = "Ricerca codici ripartizione acquisti"
        Me.CodRipAcq.zToolTipDescrizione = Nothing
        Me.CodRipAcq.zTrePt = False
        '
        'NoCU
        '
        Me.NoCU.BackColor = System.Drawing.Color.Transparent
        Me.NoCU.Location = New System.Drawing.Point(5, 34)
        Me.NoCU.Name = "NoCU"
        Me.NoCU.Size = New System.Drawing.Size(51, 20)
        Me.NoCU.TabIndex = 309
        Me.NoCU.Value = ""
        Me.NoCU.zAllineaDx = False
        Me.NoCU.zCaption = "NoCU"
        Me.NoCU.zColoreBlu = False
        Me.NoCU.zDimensione = BrariZa.Varie.Dimensioni.minima
        Me.NoCU.zLunLabel = 0
        Me.NoCU.zMaiuscolo = False
        Me.NoCU.zMaxDecimali = -1
        Me.NoCU.zMaxLength = 32767
        Me.NoCU.zMultiLine = False
        Me.NoCU.zNomeCampoField = Nothing
        Me.NoCU.zNumDecimali = 0
        Me.NoCU.zPriorita = 0
        Me.NoCU.zRsData = "TaRigheIva"
        Me.NoCU.zTipo = GetType(Boolean)
        Me.NoCU.zToolTipDescrizione = Nothing
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label9.Location = New System.Drawing.Point(2, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 308
        Me.Label9.Text = "rip.acq."
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.piccola
        '
        'PanelTotLordo
        '
        Me.PanelTotLordo.Controls.Add(Me.TotLordo)
        Me.PanelTotLordo.Controls.Add(Me.LabTotLordo)
        Me.PanelTotLordo.Location = New System.Drawing.Point(335, 7)
        Me.PanelTotLordo.Name = "PanelTotLordo"
        Me.PanelTotLordo.Size = New System.Drawing.Size(91, 51)
        Me.PanelTotLordo.TabIndex = 301
        '
        'TotLordo
        '
        Me.TotLordo.BackColor = System.Drawing.Color.Transparent
        Me.TotLordo.Location = New System.Drawing.Point(3, 21)
        Me.TotLordo.Name = "TotLordo"
        Me.TotLordo.Size = New System.Drawing.Size(84, 23)
        Me.TotLordo.TabIndex = 301
        Me.TotLordo.Value = ""
        Me.TotLordo.zAllineaDx = True
        Me.TotLordo.zCaption = "totale lordo"
        Me.TotLordo.zColoreBlu = False
        Me.TotLordo.zDimensione = BrariZa.Varie.Dimensioni.media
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
        Me.TotLordo.zToolTipDescrizione = Nothing
        '
        'LabTotLordo
        '
        Me.LabTotLordo.AutoSize = True
        Me.LabTotLordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabTotLordo.Location = New System.Drawing.Point(3, 1)
        Me.LabTotLordo.Name = "LabTotLordo"
        Me.LabTotLordo.Size = New System.Drawing.Size(79, 17)
        Me.LabTotLordo.TabIndex = 47
        Me.LabTotLordo.Text = "totale lordo"
        Me.LabTotLordo.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'PanelImponibileIva
        '
        Me.PanelImponibileIva.Controls.Add(Me.PScorpora)
        Me.PanelImponibileIva.Controls.Add(Me.Imponibile)
        Me.PanelImponibileIva.Controls.Add(Me.pCalcolaIva)
        Me.PanelImponibileIva.Controls.Add(Me.Iva)
        Me.PanelImponibileIva.Controls.Add(Me.Label5)
        Me.PanelImponibileIva.Controls.Add(Me.Label7)
        Me.PanelImponibileIva.Location = New System.Drawing.Point(429, 7)
        Me.PanelImponibileIva.Name = "PanelImponibileIva"
        Me.PanelImponibileIva.Size = New System.Drawing.Size(277, 51)
        Me.PanelImponibileIva.TabIndex = 302
        '
        'PScorpora
        '
        Me.PScorpora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PScorpora.ForeColor = System.Drawing.Color.Black
        Me.PScorpora.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PScorpora.Location = New System.Drawing.Point(0, 14)
        Me.PScorpora.Name = "PScorpora"
        Me.PScorpora.Size = New System.Drawing.Size(50, 35)
        Me.PScorpora.TabIndex = 302
        Me.PScorpora.Text = "scor- pora"
        Me.PScorpora.UseVisualStyleBackColor = True
        Me.PScorpora.zTipo = BrariZa.Bottone.TipiBottone.colonna
        Me.PScorpora.zTred = False
        '
        'Imponibile
        '
        Me.Imponibile.BackColor = System.Drawing.Color.Transparent
        Me.Imponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Imponibile.Location = New System.Drawing.Point(54, 21)
        Me.Imponibile.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(84, 24)
        Me.Imponibile.TabIndex = 303
        Me.Imponibile.Value = ""
        Me.Imponibile.zAllineaDx = False
        Me.Imponibile.zCaption = "Imponibile"
        Me.Imponibile.zColoreBlu = False
        Me.Imponibile.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.Imponibile.zLunLabel = 0
        Me.Imponibile.zMaiuscolo = False
        Me.Imponibile.zMaxDecimali = -1
        Me.Imponibile.zMaxLength = 32767
        Me.Imponibile.zMultiLine = False
        Me.Imponibile.zNomeCampoField = Nothing
        Me.Imponibile.zNumDecimali = 0
        Me.Imponibile.zPriorita = 0
        Me.Imponibile.zRsData = "TaRigheIva"
        Me.Imponibile.zTipo = GetType(String)
        Me.Imponibile.zToolTipDescrizione = Nothing
        '
        'pCalcolaIva
        '
        Me.pCalcolaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pCalcolaIva.ForeColor = System.Drawing.Color.Black
        Me.pCalcolaIva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pCalcolaIva.Location = New System.Drawing.Point(140, 15)
        Me.pCalcolaIva.Name = "pCalcolaIva"
        Me.pCalcolaIva.Size = New System.Drawing.Size(50, 34)
        Me.pCalcolaIva.TabIndex = 304
        Me.pCalcolaIva.Text = "calcola iva"
        Me.pCalcolaIva.UseVisualStyleBackColor = True
        Me.pCalcolaIva.zTipo = BrariZa.Bottone.TipiBottone.colonna
        Me.pCalcolaIva.zTred = False
        '
        'Iva
        '
        Me.Iva.BackColor = System.Drawing.Color.Transparent
        Me.Iva.Location = New System.Drawing.Point(196, 21)
        Me.Iva.Name = "Iva"
        Me.Iva.Size = New System.Drawing.Size(77, 24)
        Me.Iva.TabIndex = 305
        Me.Iva.Value = ""
        Me.Iva.zAllineaDx = False
        Me.Iva.zCaption = "Iva"
        Me.Iva.zColoreBlu = False
        Me.Iva.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.Iva.zLunLabel = 0
        Me.Iva.zMaiuscolo = False
        Me.Iva.zMaxDecimali = -1
        Me.Iva.zMaxLength = 32767
        Me.Iva.zMultiLine = False
        Me.Iva.zNomeCampoField = Nothing
        Me.Iva.zNumDecimali = 0
        Me.Iva.zPriorita = 0
        Me.Iva.zRsData = "TaRigheIva"
        Me.Iva.zTipo = GetType(String)
        Me.Iva.zToolTipDescrizione = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(55, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 17)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Imponibile"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(196, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 17)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Iva"
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'PanelIvaInd
        '
        Me.PanelIvaInd.Controls.Add(Me.Label8)
        Me.PanelIvaInd.Controls.Add(Me.IvaInd)
        Me.PanelIvaInd.Location = New System.Drawing.Point(705, 7)
        Me.PanelIvaInd.Name = "PanelIvaInd"
        Me.PanelIvaInd.Size = New System.Drawing.Size(83, 51)
        Me.PanelIvaInd.TabIndex = 306
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(-1, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 17)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Iva non det."
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'IvaInd
        '
        Me.IvaInd.BackColor = System.Drawing.Color.Transparent
        Me.IvaInd.Location = New System.Drawing.Point(3, 21)
        Me.IvaInd.Name = "IvaInd"
        Me.IvaInd.Size = New System.Drawing.Size(68, 23)
        Me.IvaInd.TabIndex = 306
        Me.IvaInd.Value = ""
        Me.IvaInd.zAllineaDx = False
        Me.IvaInd.zCaption = "Iva non deducib."
        Me.IvaInd.zColoreBlu = False
        Me.IvaInd.zDimensione = BrariZa.Varie.Dimensioni.media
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
        Me.IvaInd.zToolTipDescrizione = Nothing
        '
        'CodIva
        '
        Me.CodIva.BackColor = System.Drawing.Color.Transparent
        Me.CodIva.Location = New System.Drawing.Point(3, 28)
        Me.CodIva.Name = "CodIva"
        Me.CodIva.Size = New System.Drawing.Size(102, 23)
        Me.CodIva.TabIndex = 300
        Me.CodIva.Value = ""
        Me.CodIva.zAllineaDx = False
        Me.CodIva.zCaption = "codice iva"
        Me.CodIva.zColoreBlu = False
        Me.CodIva.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.CodIva.zEsceAncheSeNonEsiste = False
        Me.CodIva.zEventoBinocolo = False
        Me.CodIva.zINIfile = ""
        Me.CodIva.zLunCod = 60
        Me.CodIva.zLunLabel = 0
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
        Me.CodIva.zRsData = "TaRigheIva"
        Me.CodIva.zSt = Nothing
        Me.CodIva.zTipo = GetType(String)
        Me.CodIva.zTitolo = "Ricerca codici iva"
        Me.CodIva.zToolTipDescrizione = Nothing
        Me.CodIva.zTrePt = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(5, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "codice iva"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'FrameContropartite
        '
        Me.FrameContropartite.Controls.Add(Me.CheckRit)
        Me.FrameContropartite.Controls.Add(Me.PanelControp)
        Me.FrameContropartite.Controls.Add(Me.PanelRit)
        Me.FrameContropartite.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContropartite.Location = New System.Drawing.Point(8, 82)
        Me.FrameContropartite.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameContropartite.Name = "FrameContropartite"
        Me.FrameContropartite.Size = New System.Drawing.Size(860, 128)
        Me.FrameContropartite.TabIndex = 307
        Me.FrameContropartite.zCaption = ""
        Me.FrameContropartite.zColore = System.Drawing.Color.Transparent
        Me.FrameContropartite.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameContropartite.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContropartite.zSpessoreBordo = 1
        Me.FrameContropartite.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameContropartite.zTred = False
        '
        'CheckRit
        '
        Me.CheckRit.AutoSize = True
        Me.CheckRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRit.Location = New System.Drawing.Point(768, 1)
        Me.CheckRit.Name = "CheckRit"
        Me.CheckRit.Size = New System.Drawing.Size(70, 20)
        Me.CheckRit.TabIndex = 316
        Me.CheckRit.Text = "ritenuta"
        Me.CheckRit.UseVisualStyleBackColor = True
        '
        'PanelControp
        '
        Me.PanelControp.Controls.Add(Me.CdCR1)
        Me.PanelControp.Controls.Add(Me.ImportoR1)
        Me.PanelControp.Controls.Add(Me.Label12)
        Me.PanelControp.Controls.Add(Me.Label18)
        Me.PanelControp.Controls.Add(Me.CassaPrevR1)
        Me.PanelControp.Controls.Add(Me.Label6)
        Me.PanelControp.Controls.Add(Me.PRisconti)
        Me.PanelControp.Controls.Add(Me.PCostoDed)
        Me.PanelControp.Controls.Add(Me.CkAltreContropartite)
        Me.PanelControp.Controls.Add(Me.PanelControp2e3)
        Me.PanelControp.Controls.Add(Me.pAiCheckConto)
        Me.PanelControp.Controls.Add(Me.Label110)
        Me.PanelControp.Controls.Add(Me.cfpR1)
        Me.PanelControp.Controls.Add(Me.Label11)
        Me.PanelControp.Controls.Add(Me.ContoR1)
        Me.PanelControp.Location = New System.Drawing.Point(3, 4)
        Me.PanelControp.Name = "PanelControp"
        Me.PanelControp.Size = New System.Drawing.Size(750, 121)
        Me.PanelControp.TabIndex = 307
        '
        'CdCR1
        '
        Me.CdCR1.BackColor = System.Drawing.Color.Transparent
        Me.CdCR1.Location = New System.Drawing.Point(519, 19)
        Me.CdCR1.Name = "CdCR1"
        Me.CdCR1.Size = New System.Drawing.Size(74, 23)
        Me.CdCR1.TabIndex = 721
        Me.CdCR1.Value = ""
        Me.CdCR1.zAllineaDx = False
        Me.CdCR1.zCaption = "CdCR1"
        Me.CdCR1.zColoreBlu = False
        Me.CdCR1.zDimensione = BrariZa.Varie.Dimensioni.minima
        Me.CdCR1.zEsceAncheSeNonEsiste = False
        Me.CdCR1.zEventoBinocolo = False
        Me.CdCR1.zINIfile = ""
        Me.CdCR1.zLunCod = 50
        Me.CdCR1.zLunLabel = 0
        Me.CdCR1.zMaiuscolo = True
        Me.CdCR1.zMaxLength = 32767
        Me.CdCR1.zNomeCampoDescr = "descrizione"
        Me.CdCR1.zNomeCampoDescr1 = ""
        Me.CdCR1.zNomeCampoField = "CdC"
        Me.CdCR1.zNomeCampoIngresso = "cod"
        Me.CdCR1.zObbligatorio = False
        Me.CdCR1.zOrderBy = "cod"
        Me.CdCR1.zOrdineDescrescente = False
        Me.CdCR1.zPriorita = 0
        Me.CdCR1.zRecordSource = "Select * from zCdC"
        Me.CdCR1.zRsData = ""
        Me.CdCR1.zSt = Nothing
        Me.CdCR1.zTipo = GetType(String)
        Me.CdCR1.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
        Me.CdCR1.zToolTipDescrizione = Nothing
        Me.CdCR1.zTrePt = False
        '
        'ImportoR1
        '
        Me.ImportoR1.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR1.Location = New System.Drawing.Point(417, 19)
        Me.ImportoR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR1.Name = "ImportoR1"
        Me.ImportoR1.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR1.TabIndex = 309
        Me.ImportoR1.Value = ""
        Me.ImportoR1.zAllineaDx = False
        Me.ImportoR1.zCaption = "importo 1"
        Me.ImportoR1.zColoreBlu = False
        Me.ImportoR1.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.ImportoR1.zLunLabel = 0
        Me.ImportoR1.zMaiuscolo = False
        Me.ImportoR1.zMaxDecimali = -1
        Me.ImportoR1.zMaxLength = 32767
        Me.ImportoR1.zMultiLine = False
        Me.ImportoR1.zNomeCampoField = Nothing
        Me.ImportoR1.zNumDecimali = 2
        Me.ImportoR1.zPriorita = 0
        Me.ImportoR1.zRsData = ""
        Me.ImportoR1.zTipo = GetType(Decimal)
        Me.ImportoR1.zToolTipDescrizione = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label12.Location = New System.Drawing.Point(518, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 722
        Me.Label12.Text = "CdC"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.minima
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label18.Location = New System.Drawing.Point(483, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 18)
        Me.Label18.TabIndex = 724
        Me.Label18.Text = "cassa"
        Me.Label18.zDimensione = BrariZa.Varie.Dimensioni.piccola
        '
        'CassaPrevR1
        '
        Me.CassaPrevR1.BackColor = System.Drawing.Color.Transparent
        Me.CassaPrevR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.CassaPrevR1.Location = New System.Drawing.Point(496, 19)
        Me.CassaPrevR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.CassaPrevR1.Name = "CassaPrevR1"
        Me.CassaPrevR1.Size = New System.Drawing.Size(10, 18)
        Me.CassaPrevR1.TabIndex = 723
        Me.CassaPrevR1.Value = ""
        Me.CassaPrevR1.zAllineaDx = False
        Me.CassaPrevR1.zCaption = "CassaPrevR1"
        Me.CassaPrevR1.zColoreBlu = False
        Me.CassaPrevR1.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CassaPrevR1.zLunLabel = 0
        Me.CassaPrevR1.zMaiuscolo = False
        Me.CassaPrevR1.zMaxDecimali = -1
        Me.CassaPrevR1.zMaxLength = 32767
        Me.CassaPrevR1.zMultiLine = False
        Me.CassaPrevR1.zNomeCampoField = Nothing
        Me.CassaPrevR1.zNumDecimali = 2
        Me.CassaPrevR1.zPriorita = 0
        Me.CassaPrevR1.zRsData = ""
        Me.CassaPrevR1.zTipo = GetType(Boolean)
        Me.CassaPrevR1.zToolTipDescrizione = Nothing
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(26, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 17)
        Me.Label6.TabIndex = 326
        Me.Label6.Text = "contropartita"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.media
        '
        'PRisconti
        '
        Me.PRisconti.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.PRisconti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRisconti.Location = New System.Drawing.Point(606, 44)
        Me.PRisconti.Name = "PRisconti"
        Me.PRisconti.Size = New System.Drawing.Size(142, 21)
        Me.PRisconti.TabIndex = 325
        Me.PRisconti.Text = "calcola risconti att/pass"
        Me.PRisconti.UseVisualStyleBackColor = True
        '
        'PCostoDed
        '
        Me.PCostoDed.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.PCostoDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCostoDed.Location = New System.Drawing.Point(606, 21)
        Me.PCostoDed.Name = "PCostoDed"
        Me.PCostoDed.Size = New System.Drawing.Size(142, 21)
        Me.PCostoDed.TabIndex = 324
        Me.PCostoDed.Text = "calcola % costo non deducibile"
        Me.PCostoDed.UseVisualStyleBackColor = True
        '
        'CkAltreContropartite
        '
        Me.CkAltreContropartite.AutoSize = True
        Me.CkAltreContropartite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAltreContropartite.Location = New System.Drawing.Point(9, 44)
        Me.CkAltreContropartite.Name = "CkAltreContropartite"
        Me.CkAltreContropartite.Size = New System.Drawing.Size(123, 19)
        Me.CkAltreContropartite.TabIndex = 323
        Me.CkAltreContropartite.Text = "Altre Contropartite"
        Me.CkAltreContropartite.UseVisualStyleBackColor = True
        '
        'PanelControp2e3
        '
        Me.PanelControp2e3.Controls.Add(Me.CassaPrevR3)
        Me.PanelControp2e3.Controls.Add(Me.CassaPrevR2)
        Me.PanelControp2e3.Controls.Add(Me.CdCR2)
        Me.PanelControp2e3.Controls.Add(Me.CdCR3)
        Me.PanelControp2e3.Controls.Add(Me.ImportoR2)
        Me.PanelControp2e3.Controls.Add(Me.ContoR2)
        Me.PanelControp2e3.Controls.Add(Me.ImportoR3)
        Me.PanelControp2e3.Controls.Add(Me.cfpR2)
        Me.PanelControp2e3.Controls.Add(Me.ContoR3)
        Me.PanelControp2e3.Controls.Add(Me.cfpR3)
        Me.PanelControp2e3.Location = New System.Drawing.Point(0, 63)
        Me.PanelControp2e3.Name = "PanelControp2e3"
        Me.PanelControp2e3.Size = New System.Drawing.Size(607, 57)
        Me.PanelControp2e3.TabIndex = 322
        '
        'CassaPrevR3
        '
        Me.CassaPrevR3.BackColor = System.Drawing.Color.Transparent
        Me.CassaPrevR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.CassaPrevR3.Location = New System.Drawing.Point(496, 32)
        Me.CassaPrevR3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.CassaPrevR3.Name = "CassaPrevR3"
        Me.CassaPrevR3.Size = New System.Drawing.Size(10, 18)
        Me.CassaPrevR3.TabIndex = 725
        Me.CassaPrevR3.Value = ""
        Me.CassaPrevR3.zAllineaDx = False
        Me.CassaPrevR3.zCaption = "CassaPrevR3"
        Me.CassaPrevR3.zColoreBlu = False
        Me.CassaPrevR3.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CassaPrevR3.zLunLabel = 0
        Me.CassaPrevR3.zMaiuscolo = False
        Me.CassaPrevR3.zMaxDecimali = -1
        Me.CassaPrevR3.zMaxLength = 32767
        Me.CassaPrevR3.zMultiLine = False
        Me.CassaPrevR3.zNomeCampoField = Nothing
        Me.CassaPrevR3.zNumDecimali = 2
        Me.CassaPrevR3.zPriorita = 0
        Me.CassaPrevR3.zRsData = ""
        Me.CassaPrevR3.zTipo = GetType(Boolean)
        Me.CassaPrevR3.zToolTipDescrizione = Nothing
        '
        'CassaPrevR2
        '
        Me.CassaPrevR2.BackColor = System.Drawing.Color.Transparent
        Me.CassaPrevR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.CassaPrevR2.Location = New System.Drawing.Point(496, 5)
        Me.CassaPrevR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.CassaPrevR2.Name = "CassaPrevR2"
        Me.CassaPrevR2.Size = New System.Drawing.Size(10, 18)
        Me.CassaPrevR2.TabIndex = 724
        Me.CassaPrevR2.Value = ""
        Me.CassaPrevR2.zAllineaDx = False
        Me.CassaPrevR2.zCaption = "CassaPrevR2"
        Me.CassaPrevR2.zColoreBlu = False
        Me.CassaPrevR2.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.CassaPrevR2.zLunLabel = 0
        Me.CassaPrevR2.zMaiuscolo = False
        Me.CassaPrevR2.zMaxDecimali = -1
        Me.CassaPrevR2.zMaxLength = 32767
        Me.CassaPrevR2.zMultiLine = False
        Me.CassaPrevR2.zNomeCampoField = Nothing
        Me.CassaPrevR2.zNumDecimali = 2
        Me.CassaPrevR2.zPriorita = 0
        Me.CassaPrevR2.zRsData = ""
        Me.CassaPrevR2.zTipo = GetType(Boolean)
        Me.CassaPrevR2.zToolTipDescrizione = Nothing
        '
        'CdCR2
        '
        Me.CdCR2.BackColor = System.Drawing.Color.Transparent
        Me.CdCR2.Location = New System.Drawing.Point(517, 5)
        Me.CdCR2.Name = "CdCR2"
        Me.CdCR2.Size = New System.Drawing.Size(74, 23)
        Me.CdCR2.TabIndex = 722
        Me.CdCR2.Value = ""
        Me.CdCR2.zAllineaDx = False
        Me.CdCR2.zCaption = "CdCR2"
        Me.CdCR2.zColoreBlu = False
        Me.CdCR2.zDimensione = BrariZa.Varie.Dimensioni.minima
        Me.CdCR2.zEsceAncheSeNonEsiste = False
        Me.CdCR2.zEventoBinocolo = False
        Me.CdCR2.zINIfile = ""
        Me.CdCR2.zLunCod = 50
        Me.CdCR2.zLunLabel = 0
        Me.CdCR2.zMaiuscolo = True
        Me.CdCR2.zMaxLength = 32767
        Me.CdCR2.zNomeCampoDescr = "descrizione"
        Me.CdCR2.zNomeCampoDescr1 = ""
        Me.CdCR2.zNomeCampoField = "CdC"
        Me.CdCR2.zNomeCampoIngresso = "cod"
        Me.CdCR2.zObbligatorio = False
        Me.CdCR2.zOrderBy = "cod"
        Me.CdCR2.zOrdineDescrescente = False
        Me.CdCR2.zPriorita = 0
        Me.CdCR2.zRecordSource = "Select * from zCdC"
        Me.CdCR2.zRsData = ""
        Me.CdCR2.zSt = Nothing
        Me.CdCR2.zTipo = GetType(String)
        Me.CdCR2.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
        Me.CdCR2.zToolTipDescrizione = Nothing
        Me.CdCR2.zTrePt = False
        '
        'CdCR3
        '
        Me.CdCR3.BackColor = System.Drawing.Color.Transparent
        Me.CdCR3.Location = New System.Drawing.Point(517, 33)
        Me.CdCR3.Name = "CdCR3"
        Me.CdCR3.Size = New System.Drawing.Size(74, 20)
        Me.CdCR3.TabIndex = 722
        Me.CdCR3.Value = ""
        Me.CdCR3.zAllineaDx = False
        Me.CdCR3.zCaption = "CdCR3"
        Me.CdCR3.zColoreBlu = False
        Me.CdCR3.zDimensione = BrariZa.Varie.Dimensioni.minima
        Me.CdCR3.zEsceAncheSeNonEsiste = False
        Me.CdCR3.zEventoBinocolo = False
        Me.CdCR3.zINIfile = ""
        Me.CdCR3.zLunCod = 50
        Me.CdCR3.zLunLabel = 0
        Me.CdCR3.zMaiuscolo = True
        Me.CdCR3.zMaxLength = 32767
        Me.CdCR3.zNomeCampoDescr = "descrizione"
        Me.CdCR3.zNomeCampoDescr1 = ""
        Me.CdCR3.zNomeCampoField = "CdC"
        Me.CdCR3.zNomeCampoIngresso = "cod"
        Me.CdCR3.zObbligatorio = False
        Me.CdCR3.zOrderBy = "cod"
        Me.CdCR3.zOrdineDescrescente = False
        Me.CdCR3.zPriorita = 0
        Me.CdCR3.zRecordSource = "Select * from zCdC"
        Me.CdCR3.zRsData = ""
        Me.CdCR3.zSt = Nothing
        Me.CdCR3.zTipo = GetType(String)
        Me.CdCR3.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
        Me.CdCR3.zToolTipDescrizione = Nothing
        Me.CdCR3.zTrePt = False
        '
        'ImportoR2
        '
        Me.ImportoR2.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR2.Location = New System.Drawing.Point(417, 4)
        Me.ImportoR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR2.Name = "ImportoR2"
        Me.ImportoR2.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR2.TabIndex = 312
        Me.ImportoR2.Value = ""
        Me.ImportoR2.zAllineaDx = False
        Me.ImportoR2.zCaption = "importo 2"
        Me.ImportoR2.zColoreBlu = False
        Me.ImportoR2.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.ImportoR2.zLunLabel = 0
        Me.ImportoR2.zMaiuscolo = False
        Me.ImportoR2.zMaxDecimali = -1
        Me.ImportoR2.zMaxLength = 32767
        Me.ImportoR2.zMultiLine = False
        Me.ImportoR2.zNomeCampoField = Nothing
        Me.ImportoR2.zNumDecimali = 2
        Me.ImportoR2.zPriorita = 0
        Me.ImportoR2.zRsData = ""
        Me.ImportoR2.zTipo = GetType(Decimal)
        Me.ImportoR2.zToolTipDescrizione = Nothing
        '
        'ContoR2
        '
        Me.ContoR2.BackColor = System.Drawing.Color.Transparent
        Me.ContoR2.Location = New System.Drawing.Point(29, 4)
        Me.ContoR2.Name = "ContoR2"
        Me.ContoR2.Size = New System.Drawing.Size(390, 23)
        Me.ContoR2.TabIndex = 311
        Me.ContoR2.Value = ""
        Me.ContoR2.zAllineaDx = False
        Me.ContoR2.zCaption = "Contropartita 2"
        Me.ContoR2.zColoreBlu = False
        Me.ContoR2.zDimensione = BrariZa.Varie.Dimensioni.media
        Me.ContoR2.zEsceAncheSeNonEsiste = False
        Me.ContoR2.zEventoBinocolo = False
        Me.ContoR2.zINIfile = ""
        Me.ContoR2.zLunCod = 80
        Me.ContoR2.zLunLabel = 0
        Me.ContoR2.zMaiuscolo = True
        Me.ContoR2.zMaxLength = 32767
        Me.ContoR2.zNomeCampoDescr = "Descrizione1"
        Me.ContoR2.zNomeCampoDescr1 = ""
        Me.ContoR2.zNomeCampoField = "conto"
        Me.ContoR2.zNomeCampoIngresso = "cod"
        Me.ContoR2.zObbligatorio = False
        Me.ContoR2.zOrderBy = "cod"
        Me.ContoR2.zOrdineDescrescente = False
        Me.ContoR2.zPriorita = 0
        Me.ContoR2.zRecordSource = ""
        Me.ContoR2.zRsData = ""
        Me.ContoR2.zSt = Nothing
        Me.ContoR2.zTipo = GetType(String)
        Me.ContoR2.zTitolo = "Inrerrogazione conti"
        Me.ContoR2.zToolTipDescrizione = Nothing
        Me.ContoR2.zTrePt = True
    End Sub

End Class
