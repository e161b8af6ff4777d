Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioniIva))
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ArticoloX.zEsceAncheSeNonEsiste = False
        Me.ArticoloX.zEventoBinocolo = False
        Me.ArticoloX.zINIfile = ""
        Me.ArticoloX.zLunCod = 40
        Me.ArticoloX.zLunLabel = 80
        Me.ArticoloX.zMaiuscolo = True
        Me.ArticoloX.zMaxLength = 32767
        Me.ArticoloX.zNomeCampoDescr = "Nome"
        Me.ArticoloX.zNomeCampoDescr1 = ""
        Me.ArticoloX.zNomeCampoField = ""
        Me.ArticoloX.zNomeCampoIngresso = "nreg"
        Me.ArticoloX.zObbligatorio = False
        Me.ArticoloX.zOrderBy = "nreg"
        Me.ArticoloX.zOrdineDescrescente = True
        Me.ArticoloX.zPriorita = 0
        Me.ArticoloX.zRecordSource = ""
        Me.ArticoloX.zRsData = ""
        Me.ArticoloX.zSt = Nothing
        Me.ArticoloX.zTipo = GetType(Short)
        Me.ArticoloX.zTitolo = ""
        Me.ArticoloX.zToolTipDescrizione = Nothing
        Me.ArticoloX.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(55, 101)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(105, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 40
        Me.AnnoX.zMaiuscolo = True
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = True
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = False
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.AggiornoAutoApprFattXml)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Controls.Add(Me.TotDiControllo)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(923, 563)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = ""
        Me.TabInserimentoDati.zVisible = True
        '
        'AggiornoAutoApprFattXml
        '
        Me.AggiornoAutoApprFattXml.AutoSize = True
        Me.AggiornoAutoApprFattXml.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AggiornoAutoApprFattXml.Location = New System.Drawing.Point(232, 541)
        Me.AggiornoAutoApprFattXml.Name = "AggiornoAutoApprFattXml"
        Me.AggiornoAutoApprFattXml.Size = New System.Drawing.Size(279, 17)
        Me.AggiornoAutoApprFattXml.TabIndex = 802
        Me.AggiornoAutoApprFattXml.Text = "Aggiorno automatismi importazione fatture elettroniche"
        Me.AggiornoAutoApprFattXml.UseVisualStyleBackColor = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(817, 525)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 801
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Annulla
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
        Me.PConferma.Location = New System.Drawing.Point(720, 526)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 800
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati6)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati5)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati4)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(1, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(916, 534)
        Me.TabControlInserimentoDati.TabIndex = 112
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 45
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3, Me.TabDati4, Me.TabDati5, Me.TabDati6})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(912, 511)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati intestazione"
        Me.TabDati1.zVisible = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.xDtRic)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.LabelMultiLine2)
        Me.Frame5.Controls.Add(Me.LabelMultiLine3)
        Me.Frame5.Controls.Add(Me.ep)
        Me.Frame5.Controls.Add(Me.CausaleArt)
        Me.Frame5.Controls.Add(Me.LabelMultiLine1)
        Me.Frame5.Controls.Add(Me.LabelContoRiepCF)
        Me.Frame5.Controls.Add(Me.Panel2)
        Me.Frame5.Controls.Add(Me.Panel1)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.ContoInte)
        Me.Frame5.Controls.Add(Me.LabelDA)
        Me.Frame5.Controls.Add(Me.PanelDtIncasso)
        Me.Frame5.Controls.Add(Me.LabelRegCorrelate)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.Riva)
        Me.Frame5.Controls.Add(Me.Anno)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.Label15)
        Me.Frame5.Controls.Add(Me.Pagamento)
        Me.Frame5.Controls.Add(Me.NotaVar)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.Descrizione)
        Me.Frame5.Controls.Add(Me.CFPInte)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(904, 503)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = "dati intestazione"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'xDtRic
        '
        Me.xDtRic.BackColor = System.Drawing.Color.Transparent
        Me.xDtRic.Location = New System.Drawing.Point(254, 165)
        Me.xDtRic.Name = "xDtRic"
        Me.xDtRic.Size = New System.Drawing.Size(123, 18)
        Me.xDtRic.TabIndex = 716
        Me.xDtRic.Value = ""
        Me.xDtRic.zAllineaDx = False
        Me.xDtRic.zCaption = "Data ricezione"
        Me.xDtRic.zColoreBlu = False
        Me.xDtRic.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.xDtRic.zLunLabel = 75
        Me.xDtRic.zMaiuscolo = False
        Me.xDtRic.zMaxDecimali = -1
        Me.xDtRic.zMaxLength = 32767
        Me.xDtRic.zMultiLine = False
        Me.xDtRic.zNomeCampoField = "DtRic"
        Me.xDtRic.zNumDecimali = 0
        Me.xDtRic.zPriorita = 0
        Me.xDtRic.zRsData = "TaInte"
        Me.xDtRic.zTipo = GetType(Date)
        Me.xDtRic.zToolTipDescrizione = Nothing
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(19, 161)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(229, 24)
        Me.Data.TabIndex = 103
        Me.Data.Value = ""
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data Registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Grande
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
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(322, 183)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(94, 20)
        Me.LabelMultiLine2.TabIndex = 719
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelMultiLine2.zText = "facoltativa"
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(164, 183)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(115, 21)
        Me.LabelMultiLine3.TabIndex = 718
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelMultiLine3.zText = "data competenza"
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ep
        '
        Me.ep.BackColor = System.Drawing.Color.Transparent
        Me.ep.Location = New System.Drawing.Point(19, 360)
        Me.ep.Margin = New System.Windows.Forms.Padding(4)
        Me.ep.Name = "ep"
        Me.ep.Size = New System.Drawing.Size(176, 23)
        Me.ep.TabIndex = 110
        Me.ep.Value = ""
        Me.ep.zAllineaDx = False
        Me.ep.zCaption = "iva differita (iva per cassa)"
        Me.ep.zColoreBlu = False
        Me.ep.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(425, 131)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(469, 24)
        Me.CausaleArt.TabIndex = 104
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 40
        Me.CausaleArt.zLunLabel = 110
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
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(534, 151)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(347, 54)
        Me.LabelMultiLine1.TabIndex = 715
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelMultiLine1.zText = "La causale contabile normalmente non è necessario modificarla in quanto viene ade" & _
            "guatamente impostata in base al registro iva e alla selezione nota di variazione" & _
            " si o no"
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelContoRiepCF
        '
        Me.LabelContoRiepCF.AutoSize = True
        Me.LabelContoRiepCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelContoRiepCF.Location = New System.Drawing.Point(645, 220)
        Me.LabelContoRiepCF.Name = "LabelContoRiepCF"
        Me.LabelContoRiepCF.Size = New System.Drawing.Size(111, 15)
        Me.LabelContoRiepCF.TabIndex = 714
        Me.LabelContoRiepCF.Text = "LabelContoRiepCF"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.FrameDatiSpesometroFinoAl2016)
        Me.Panel2.Location = New System.Drawing.Point(729, 402)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(168, 76)
        Me.Panel2.TabIndex = 713
        '
        'FrameDatiSpesometroFinoAl2016
        '
        Me.FrameDatiSpesometroFinoAl2016.Controls.Add(Me.Noleggio)
        Me.FrameDatiSpesometroFinoAl2016.Controls.Add(Me.AutoFat)
        Me.FrameDatiSpesometroFinoAl2016.Controls.Add(Me.OpRevCh)
        Me.FrameDatiSpesometroFinoAl2016.Controls.Add(Me.DocRiep)
        Me.FrameDatiSpesometroFinoAl2016.Controls.Add(Me.IvaNonEsp)
        Me.FrameDatiSpesometroFinoAl2016.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiSpesometroFinoAl2016.Location = New System.Drawing.Point(4, 4)
        Me.FrameDatiSpesometroFinoAl2016.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDatiSpesometroFinoAl2016.Name = "FrameDatiSpesometroFinoAl2016"
        Me.FrameDatiSpesometroFinoAl2016.Size = New System.Drawing.Size(143, 111)
        Me.FrameDatiSpesometroFinoAl2016.TabIndex = 712
        Me.FrameDatiSpesometroFinoAl2016.zCaption = "dati obsoleti spesometro"
        Me.FrameDatiSpesometroFinoAl2016.zColore = System.Drawing.Color.Transparent
        Me.FrameDatiSpesometroFinoAl2016.zColoreLabel = System.Drawing.Color.Black
        Me.FrameDatiSpesometroFinoAl2016.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiSpesometroFinoAl2016.zSpessoreBordo = 1
        Me.FrameDatiSpesometroFinoAl2016.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameDatiSpesometroFinoAl2016.zTred = False
        '
        'Noleggio
        '
        Me.Noleggio.BackColor = System.Drawing.Color.Transparent
        Me.Noleggio.Location = New System.Drawing.Point(4, 76)
        Me.Noleggio.Name = "Noleggio"
        Me.Noleggio.Size = New System.Drawing.Size(109, 20)
        Me.Noleggio.TabIndex = 707
        Me.Noleggio.Value = ""
        Me.Noleggio.zAllineaDx = False
        Me.Noleggio.zCaption = "Noleggio/Leasing"
        Me.Noleggio.zColoreBlu = False
        Me.Noleggio.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'AutoFat
        '
        Me.AutoFat.BackColor = System.Drawing.Color.Transparent
        Me.AutoFat.Location = New System.Drawing.Point(4, 26)
        Me.AutoFat.Margin = New System.Windows.Forms.Padding(4)
        Me.AutoFat.Name = "AutoFat"
        Me.AutoFat.Size = New System.Drawing.Size(135, 20)
        Me.AutoFat.TabIndex = 705
        Me.AutoFat.Value = ""
        Me.AutoFat.zAllineaDx = False
        Me.AutoFat.zCaption = "Autofattura"
        Me.AutoFat.zColoreBlu = False
        Me.AutoFat.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'OpRevCh
        '
        Me.OpRevCh.BackColor = System.Drawing.Color.Transparent
        Me.OpRevCh.Location = New System.Drawing.Point(4, 10)
        Me.OpRevCh.Margin = New System.Windows.Forms.Padding(4)
        Me.OpRevCh.Name = "OpRevCh"
        Me.OpRevCh.Size = New System.Drawing.Size(135, 20)
        Me.OpRevCh.TabIndex = 706
        Me.OpRevCh.Value = ""
        Me.OpRevCh.zAllineaDx = False
        Me.OpRevCh.zCaption = "Reverse charge"
        Me.OpRevCh.zColoreBlu = False
        Me.OpRevCh.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'DocRiep
        '
        Me.DocRiep.BackColor = System.Drawing.Color.Transparent
        Me.DocRiep.Location = New System.Drawing.Point(4, 43)
        Me.DocRiep.Margin = New System.Windows.Forms.Padding(4)
        Me.DocRiep.Name = "DocRiep"
        Me.DocRiep.Size = New System.Drawing.Size(135, 20)
        Me.DocRiep.TabIndex = 703
        Me.DocRiep.Value = ""
        Me.DocRiep.zAllineaDx = False
        Me.DocRiep.zCaption = "Documento riepilogativo"
        Me.DocRiep.zColoreBlu = False
        Me.DocRiep.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'IvaNonEsp
        '
        Me.IvaNonEsp.BackColor = System.Drawing.Color.Transparent
        Me.IvaNonEsp.Location = New System.Drawing.Point(4, 60)
        Me.IvaNonEsp.Margin = New System.Windows.Forms.Padding(4)
        Me.IvaNonEsp.Name = "IvaNonEsp"
        Me.IvaNonEsp.Size = New System.Drawing.Size(144, 20)
        Me.IvaNonEsp.TabIndex = 704
        Me.IvaNonEsp.Value = ""
        Me.IvaNonEsp.zAllineaDx = False
        Me.IvaNonEsp.zCaption = "Iva non esposta in fattura"
        Me.IvaNonEsp.zColoreBlu = False
        Me.IvaNonEsp.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SbloccaNomeFileXml)
        Me.Panel1.Controls.Add(Me.McHelp9)
        Me.Panel1.Controls.Add(Me.pVisualizzaXml)
        Me.Panel1.Controls.Add(Me.IdPaese)
        Me.Panel1.Controls.Add(Me.NomeFileXml)
        Me.Panel1.Controls.Add(Me.McHelp7)
        Me.Panel1.Controls.Add(Me.LabelNoElenco)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Quadro)
        Me.Panel1.Location = New System.Drawing.Point(561, 241)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 155)
        Me.Panel1.TabIndex = 320
        '
        'SbloccaNomeFileXml
        '
        Me.SbloccaNomeFileXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SbloccaNomeFileXml.Location = New System.Drawing.Point(321, 138)
        Me.SbloccaNomeFileXml.Name = "SbloccaNomeFileXml"
        Me.SbloccaNomeFileXml.Size = New System.Drawing.Size(10, 10)
        Me.SbloccaNomeFileXml.TabIndex = 723
        Me.SbloccaNomeFileXml.Text = "  SbloccaNomeFileXml"
        Me.SbloccaNomeFileXml.UseVisualStyleBackColor = True
        '
        'McHelp9
        '
        Me.McHelp9.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp9.Location = New System.Drawing.Point(3, 3)
        Me.McHelp9.Name = "McHelp9"
        Me.McHelp9.Size = New System.Drawing.Size(32, 30)
        Me.McHelp9.TabIndex = 721
        Me.McHelp9.TabStop = False
        Me.McHelp9.zCaption = "leggi istruzioni"
        Me.McHelp9.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.McHelp9.zFileDaAprire = "FeImportazioneFattureElettroniche.aspx"
        '
        'pVisualizzaXml
        '
        Me.pVisualizzaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaXml.Location = New System.Drawing.Point(167, 105)
        Me.pVisualizzaXml.Name = "pVisualizzaXml"
        Me.pVisualizzaXml.Size = New System.Drawing.Size(168, 24)
        Me.pVisualizzaXml.TabIndex = 720
        Me.pVisualizzaXml.Text = "Visualizza fattura elettronica"
        Me.pVisualizzaXml.UseVisualStyleBackColor = True
        '
        'IdPaese
        '
        Me.IdPaese.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.IdPaese.Location = New System.Drawing.Point(266, 137)
        Me.IdPaese.Name = "IdPaese"
        Me.IdPaese.Size = New System.Drawing.Size(50, 15)
        Me.IdPaese.TabIndex = 713
        Me.IdPaese.Text = "IdPaese"
        Me.IdPaese.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.IdPaese.UseCompatibleTextRendering = True
        Me.IdPaese.zDimensione = BrariZa.Varie.Dimensioni.Minima
        '
        'NomeFileXml
        '
        Me.NomeFileXml.BackColor = System.Drawing.Color.Transparent
        Me.NomeFileXml.Enabled = False
        Me.NomeFileXml.Location = New System.Drawing.Point(4, 71)
        Me.NomeFileXml.Name = "NomeFileXml"
        Me.NomeFileXml.Size = New System.Drawing.Size(331, 42)
        Me.NomeFileXml.TabIndex = 717
        Me.NomeFileXml.Value = ""
        Me.NomeFileXml.zAllineaDx = False
        Me.NomeFileXml.zCaption = "file fattura elettronica"
        Me.NomeFileXml.zColoreBlu = False
        Me.NomeFileXml.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.NomeFileXml.zLunLabel = 80
        Me.NomeFileXml.zMaiuscolo = True
        Me.NomeFileXml.zMaxDecimali = -1
        Me.NomeFileXml.zMaxLength = 32767
        Me.NomeFileXml.zMultiLine = False
        Me.NomeFileXml.zNomeCampoField = ""
        Me.NomeFileXml.zNumDecimali = 0
        Me.NomeFileXml.zPriorita = 0
        Me.NomeFileXml.zRsData = "TaInte"
        Me.NomeFileXml.zTipo = GetType(String)
        Me.NomeFileXml.zToolTipDescrizione = Nothing
        '
        'McHelp7
        '
        Me.McHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp7.Location = New System.Drawing.Point(219, 3)
        Me.McHelp7.Name = "McHelp7"
        Me.McHelp7.Size = New System.Drawing.Size(20, 20)
        Me.McHelp7.TabIndex = 708
        Me.McHelp7.TabStop = False
        Me.McHelp7.zCaption = "leggi istruzioni"
        Me.McHelp7.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.McHelp7.zFileDaAprire = "Spesometro.html"
        '
        'LabelNoElenco
        '
        Me.LabelNoElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoElenco.ForeColor = System.Drawing.Color.Red
        Me.LabelNoElenco.Location = New System.Drawing.Point(4, 132)
        Me.LabelNoElenco.Name = "LabelNoElenco"
        Me.LabelNoElenco.Size = New System.Drawing.Size(219, 17)
        Me.LabelNoElenco.TabIndex = 711
        Me.LabelNoElenco.Text = "soggetto escluso da trasm. fatture"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(13, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(319, 20)
        Me.Label3.TabIndex = 321
        Me.Label3.Text = "     dati fattura elettronica     ed        esterometro"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'Quadro
        '
        Me.Quadro.BackColor = System.Drawing.Color.Transparent
        Me.Quadro.Location = New System.Drawing.Point(4, 33)
        Me.Quadro.Name = "Quadro"
        Me.Quadro.Size = New System.Drawing.Size(326, 36)
        Me.Quadro.TabIndex = 702
        Me.Quadro.Value = ""
        Me.Quadro.zAllineaDx = False
        Me.Quadro.zCaption = "tipo documento"
        Me.Quadro.zColoreBlu = False
        Me.Quadro.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Quadro.zEsceAncheSeNonEsiste = False
        Me.Quadro.zEventoBinocolo = False
        Me.Quadro.zINIfile = ""
        Me.Quadro.zLunCod = 40
        Me.Quadro.zLunLabel = 80
        Me.Quadro.zMaiuscolo = True
        Me.Quadro.zMaxLength = 32767
        Me.Quadro.zNomeCampoDescr = "Descrizione"
        Me.Quadro.zNomeCampoDescr1 = ""
        Me.Quadro.zNomeCampoField = ""
        Me.Quadro.zNomeCampoIngresso = "cod"
        Me.Quadro.zObbligatorio = False
        Me.Quadro.zOrderBy = "o"
        Me.Quadro.zOrdineDescrescente = False
        Me.Quadro.zPriorita = 0
        Me.Quadro.zRecordSource = "Select * from Quadri"
        Me.Quadro.zRsData = "TaInte"
        Me.Quadro.zSt = Nothing
        Me.Quadro.zTipo = GetType(String)
        Me.Quadro.zTitolo = "Tipi operazione per spesometro"
        Me.Quadro.zToolTipDescrizione = Nothing
        Me.Quadro.zTrePt = False
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(811, 13)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(71, 20)
        Me.Articolo.TabIndex = 101
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = False
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(415, 34)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 323
        Me.ArcDoc1.TabStop = False
        '
        'ContoInte
        '
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(180, 211)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(438, 24)
        Me.ContoInte.TabIndex = 106
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "ContoInte"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.ContoInte.zEsceAncheSeNonEsiste = False
        Me.ContoInte.zEventoBinocolo = False
        Me.ContoInte.zINIfile = ""
        Me.ContoInte.zLunCod = 90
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
        'LabelDA
        '
        Me.LabelDA.AutoSize = True
        Me.LabelDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelDA.Location = New System.Drawing.Point(118, 213)
        Me.LabelDA.Name = "LabelDA"
        Me.LabelDA.Size = New System.Drawing.Size(66, 17)
        Me.LabelDA.TabIndex = 322
        Me.LabelDA.Text = "(dddaaa)"
        Me.LabelDA.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'PanelDtIncasso
        '
        Me.PanelDtIncasso.AutoScroll = True
        Me.PanelDtIncasso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.PanelDtIncasso.Controls.Add(Me.Label2)
        Me.PanelDtIncasso.Controls.Add(Me.Label1)
        Me.PanelDtIncasso.Location = New System.Drawing.Point(195, 363)
        Me.PanelDtIncasso.Name = "PanelDtIncasso"
        Me.PanelDtIncasso.Size = New System.Drawing.Size(176, 57)
        Me.PanelDtIncasso.TabIndex = 111
        '
        'PercPag1
        '
        Me.PercPag1.BackColor = System.Drawing.Color.Transparent
        Me.PercPag1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.PercPag1.Location = New System.Drawing.Point(85, 27)
        Me.PercPag1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PercPag1.Name = "PercPag1"
        Me.PercPag1.Size = New System.Drawing.Size(48, 20)
        Me.PercPag1.TabIndex = 310
        Me.PercPag1.Value = ""
        Me.PercPag1.zAllineaDx = False
        Me.PercPag1.zCaption = "PercPag1"
        Me.PercPag1.zColoreBlu = False
        Me.PercPag1.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        'DtIncasso5
        '
        Me.DtIncasso5.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso5.Location = New System.Drawing.Point(12, 101)
        Me.DtIncasso5.Name = "DtIncasso5"
        Me.DtIncasso5.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso5.TabIndex = 319
        Me.DtIncasso5.Value = ""
        Me.DtIncasso5.zAllineaDx = False
        Me.DtIncasso5.zCaption = "DtIncasso5"
        Me.DtIncasso5.zColoreBlu = False
        Me.DtIncasso5.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        'DtIncasso4
        '
        Me.DtIncasso4.BackColor = System.Drawing.Color.Transparent
        Me.DtIncasso4.Location = New System.Drawing.Point(12, 84)
        Me.DtIncasso4.Name = "DtIncasso4"
        Me.DtIncasso4.Size = New System.Drawing.Size(59, 23)
        Me.DtIncasso4.TabIndex = 317
        Me.DtIncasso4.Value = ""
        Me.DtIncasso4.zAllineaDx = False
        Me.DtIncasso4.zCaption = "DtIncasso4"
        Me.DtIncasso4.zColoreBlu = False
        Me.DtIncasso4.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.DtIncasso3.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.DtIncasso2.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.DtIncasso1.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.PercPag5.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.PercPag4.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.PercPag3.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        Me.PercPag2.zDimensione = BrariZa.Varie.Dimensioni.Minima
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(82, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 312
        Me.Label2.Text = "%incassata"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Minima
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 30)
        Me.Label1.TabIndex = 311
        Me.Label1.Text = "positicipo iva al (data incasso)"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Minima
        '
        'LabelRegCorrelate
        '
        Me.LabelRegCorrelate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRegCorrelate.Location = New System.Drawing.Point(571, 30)
        Me.LabelRegCorrelate.Name = "LabelRegCorrelate"
        Me.LabelRegCorrelate.Size = New System.Drawing.Size(311, 69)
        Me.LabelRegCorrelate.TabIndex = 318
        Me.LabelRegCorrelate.zBackColor = System.Drawing.Color.White
        Me.LabelRegCorrelate.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.LabelRegCorrelate.zText = "LabelRegCorrelate"
        Me.LabelRegCorrelate.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(26, 30)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(300, 40)
        Me.McHelp2.TabIndex = 109
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sui dati intestazione delle registrazioni iva"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp2.zFileDaAprire = "RegistrazioniIva-McHelp.html#DatiIntestazione"
        '
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(19, 99)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(242, 24)
        Me.NProt.TabIndex = 100
        Me.NProt.Value = ""
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N. Protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.NProt.zLunLabel = 160
        Me.NProt.zMaiuscolo = False
        Me.NProt.zMaxDecimali = -1
        Me.NProt.zMaxLength = 32767
        Me.NProt.zMultiLine = False
        Me.NProt.zNomeCampoField = "NProt"
        Me.NProt.zNumDecimali = 0
        Me.NProt.zPriorita = 0
        Me.NProt.zRsData = "TaInte"
    End Sub

End Class
