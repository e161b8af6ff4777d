Partial Class ImportazioniDaCsv
Inherits System.Windows.Forms.Form

    
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportazioniDaCsv))
        Me.McTab1 = New BrariZa.McTab
        Me.McTabPage8 = New BrariZa.McTabPage(Me.components)
        Me.ImportAnagraficheXls178547 = New System.Windows.Forms.Button
        Me.ImportListiniXls178547 = New System.Windows.Forms.Button
        Me.McTabPage2 = New BrariZa.McTabPage(Me.components)
        Me.PanelContiRiep = New System.Windows.Forms.Panel
        Me.ContoRiepCli = New BrariZa.Rt
        Me.ContoRiepFor = New BrariZa.Rt
        Me.PImportaCliFor = New BrariZa.Bottone(Me.components)
        Me.McTabPage7 = New BrariZa.McTabPage(Me.components)
        Me.GrigliaX1 = New BrariZa.GrigliaX
        Me.DaRiga = New BrariZa.iDatiText
        Me.Button1 = New System.Windows.Forms.Button
        Me.McTabPage6 = New BrariZa.McTabPage(Me.components)
        Me.NomeFileDaBanca = New System.Windows.Forms.Label
        Me.pSelezioneFile = New System.Windows.Forms.Button
        Me.CkAzzeroRicon = New System.Windows.Forms.CheckBox
        Me.pCaricaRiconciliazione = New System.Windows.Forms.Button
        Me.McTabPage5 = New BrariZa.McTabPage(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.pImportaCespitiCalvelin = New BrariZa.Bottone(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.pImportaCategorieCespiti = New BrariZa.Bottone(Me.components)
        Me.pImportaCespiti = New BrariZa.Bottone(Me.components)
        Me.pElimCategorieCespiti = New System.Windows.Forms.Button
        Me.pElimCespiti = New System.Windows.Forms.Button
        Me.McTabPage4 = New BrariZa.McTabPage(Me.components)
        Me.pConfermaProdottiElrinix = New BrariZa.Bottone(Me.components)
        Me.McTabPage3 = New BrariZa.McTabPage(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.pImportaSaldi = New BrariZa.Bottone(Me.components)
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.Bottone1 = New BrariZa.Bottone(Me.components)
        Me.pConfermaDatoPers1 = New BrariZa.Bottone(Me.components)
        Me.Cfp = New BrariZa.RtCombo
        Me.CodList = New BrariZa.Rt
        Me.pConfermaVasrie = New BrariZa.Bottone(Me.components)
        Me.pConfermaCategorie = New BrariZa.Bottone(Me.components)
        Me.pConfermaImportazCostoProdottiSolvonor = New BrariZa.Bottone(Me.components)
        Me.pConfermaProdotti = New BrariZa.Bottone(Me.components)
        Me.LabelAvanzamento = New System.Windows.Forms.Label
        Me.FileCsv = New BrariZa.iDatiText
        Me.Sfoglia = New BrariZa.Bottone(Me.components)
        Me.McHelp15 = New BrariZa.McHelp
        Me.CheckEscludoPrimaRiga = New System.Windows.Forms.CheckBox
        Me.apri = New System.Windows.Forms.Button
        Me.McTab1.SuspendLayout()
        Me.McTabPage8.SuspendLayout()
        Me.McTabPage2.SuspendLayout()
        Me.PanelContiRiep.SuspendLayout()
        Me.McTabPage7.SuspendLayout()
        Me.McTabPage6.SuspendLayout()
        Me.McTabPage5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.McTabPage4.SuspendLayout()
        Me.McTabPage3.SuspendLayout()
        Me.McTabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'McTab1
        '
        Me.McTab1.Controls.Add(Me.McTabPage8)
        Me.McTab1.Controls.Add(Me.McTabPage2)
        Me.McTab1.Controls.Add(Me.McTabPage7)
        Me.McTab1.Controls.Add(Me.McTabPage6)
        Me.McTab1.Controls.Add(Me.McTabPage5)
        Me.McTab1.Controls.Add(Me.McTabPage4)
        Me.McTab1.Controls.Add(Me.McTabPage3)
        Me.McTab1.Controls.Add(Me.McTabPage1)
        Me.McTab1.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab1.Location = New System.Drawing.Point(14, 121)
        Me.McTab1.Name = "McTab1"
        Me.McTab1.Size = New System.Drawing.Size(748, 183)
        Me.McTab1.TabIndex = 42
        Me.McTab1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.McTab1.zColoreLabel = System.Drawing.Color.Blue
        Me.McTab1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.McTab1.zMaxHeightTab = 80
        Me.McTab1.zMaxWidthTab = 160
        Me.McTab1.zPages.AddRange(New BrariZa.McTabPage() {Me.McTabPage2, Me.McTabPage1, Me.McTabPage3, Me.McTabPage4, Me.McTabPage5, Me.McTabPage6, Me.McTabPage7, Me.McTabPage8})
        Me.McTab1.zTred = False
        '
        'McTabPage8
        '
        Me.McTabPage8.Controls.Add(Me.ImportListiniXls178547)
        Me.McTabPage8.Controls.Add(Me.ImportAnagraficheXls178547)
        Me.McTabPage8.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage8.Name = "McTabPage8"
        Me.McTabPage8.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage8.TabIndex = 7
        Me.McTabPage8.zEnabled = True
        Me.McTabPage8.zText = "178547"
        Me.McTabPage8.zVisible = True
        '
        'ImportAnagraficheXls178547
        '
        Me.ImportAnagraficheXls178547.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportAnagraficheXls178547.Location = New System.Drawing.Point(493, 20)
        Me.ImportAnagraficheXls178547.Name = "ImportAnagraficheXls178547"
        Me.ImportAnagraficheXls178547.Size = New System.Drawing.Size(171, 24)
        Me.ImportAnagraficheXls178547.TabIndex = 4
        Me.ImportAnagraficheXls178547.Text = "Xls Cli/For/Prodotti"
        Me.ImportAnagraficheXls178547.UseVisualStyleBackColor = True
        '
        'ImportListiniXls178547
        '
        Me.ImportListiniXls178547.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportListiniXls178547.Location = New System.Drawing.Point(493, 50)
        Me.ImportListiniXls178547.Name = "ImportListiniXls178547"
        Me.ImportListiniXls178547.Size = New System.Drawing.Size(171, 24)
        Me.ImportListiniXls178547.TabIndex = 5
        Me.ImportListiniXls178547.Text = "Xls Listini"
        Me.ImportListiniXls178547.UseVisualStyleBackColor = True
        '
        'McTabPage2
        '
        Me.McTabPage2.Controls.Add(Me.PanelContiRiep)
        Me.McTabPage2.Controls.Add(Me.PImportaCliFor)
        Me.McTabPage2.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage2.Name = "McTabPage2"
        Me.McTabPage2.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage2.TabIndex = 1
        Me.McTabPage2.zEnabled = True
        Me.McTabPage2.zText = "Clienti e Fornitori"
        Me.McTabPage2.zVisible = True
        '
        'PanelContiRiep
        '
        Me.PanelContiRiep.Controls.Add(Me.ContoRiepCli)
        Me.PanelContiRiep.Controls.Add(Me.ContoRiepFor)
        Me.PanelContiRiep.Location = New System.Drawing.Point(30, 25)
        Me.PanelContiRiep.Name = "PanelContiRiep"
        Me.PanelContiRiep.Size = New System.Drawing.Size(694, 63)
        Me.PanelContiRiep.TabIndex = 122
        '
        'ContoRiepCli
        '
        Me.ContoRiepCli.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepCli.Location = New System.Drawing.Point(3, 4)
        Me.ContoRiepCli.Name = "ContoRiepCli"
        Me.ContoRiepCli.Size = New System.Drawing.Size(615, 24)
        Me.ContoRiepCli.TabIndex = 3
        Me.ContoRiepCli.Value = ""
        Me.ContoRiepCli.zAllineaDx = False
        Me.ContoRiepCli.zCaption = "Conto riepilogativo clienti"
        Me.ContoRiepCli.zColoreBlu = False
        Me.ContoRiepCli.zDimensione = BrariZa.Varie.Dimensioni.Large_1
        Me.ContoRiepCli.zEsceAncheSeNonEsiste = False
        Me.ContoRiepCli.zEventoBinocolo = False
        Me.ContoRiepCli.zINIfile = ""
        Me.ContoRiepCli.zLunCod = 80
        Me.ContoRiepCli.zLunLabel = 200
        Me.ContoRiepCli.zMaiuscolo = True
        Me.ContoRiepCli.zMaxLength = 32767
        Me.ContoRiepCli.zNomeCampoDescr = "Descrizione1"
        Me.ContoRiepCli.zNomeCampoDescr1 = ""
        Me.ContoRiepCli.zNomeCampoField = ""
        Me.ContoRiepCli.zNomeCampoIngresso = "cod"
        Me.ContoRiepCli.zObbligatorio = False
        Me.ContoRiepCli.zOrderBy = "cod"
        Me.ContoRiepCli.zOrdineDescrescente = False
        Me.ContoRiepCli.zPriorita = 1
        Me.ContoRiepCli.zRecordSource = ""
        Me.ContoRiepCli.zRsData = ""
        Me.ContoRiepCli.zSt = Nothing
        Me.ContoRiepCli.zTipo = GetType(String)
        Me.ContoRiepCli.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoRiepCli.zToolTipDescrizione = Nothing
        Me.ContoRiepCli.zTrePt = True
        '
        'ContoRiepFor
        '
        Me.ContoRiepFor.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepFor.Location = New System.Drawing.Point(3, 32)
        Me.ContoRiepFor.Name = "ContoRiepFor"
        Me.ContoRiepFor.Size = New System.Drawing.Size(615, 24)
        Me.ContoRiepFor.TabIndex = 4
        Me.ContoRiepFor.Value = ""
        Me.ContoRiepFor.zAllineaDx = False
        Me.ContoRiepFor.zCaption = "Conto riepilogativo fornitori"
        Me.ContoRiepFor.zColoreBlu = False
        Me.ContoRiepFor.zDimensione = BrariZa.Varie.Dimensioni.Large_1
        Me.ContoRiepFor.zEsceAncheSeNonEsiste = False
        Me.ContoRiepFor.zEventoBinocolo = False
        Me.ContoRiepFor.zINIfile = ""
        Me.ContoRiepFor.zLunCod = 80
        Me.ContoRiepFor.zLunLabel = 200
        Me.ContoRiepFor.zMaiuscolo = True
        Me.ContoRiepFor.zMaxLength = 32767
        Me.ContoRiepFor.zNomeCampoDescr = "Descrizione1"
        Me.ContoRiepFor.zNomeCampoDescr1 = ""
        Me.ContoRiepFor.zNomeCampoField = ""
        Me.ContoRiepFor.zNomeCampoIngresso = "cod"
        Me.ContoRiepFor.zObbligatorio = False
        Me.ContoRiepFor.zOrderBy = "cod"
        Me.ContoRiepFor.zOrdineDescrescente = False
        Me.ContoRiepFor.zPriorita = 1
        Me.ContoRiepFor.zRecordSource = ""
        Me.ContoRiepFor.zRsData = ""
        Me.ContoRiepFor.zSt = Nothing
        Me.ContoRiepFor.zTipo = GetType(String)
        Me.ContoRiepFor.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoRiepFor.zToolTipDescrizione = Nothing
        Me.ContoRiepFor.zTrePt = True
        '
        'PImportaCliFor
        '
        Me.PImportaCliFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PImportaCliFor.ForeColor = System.Drawing.Color.Black
        Me.PImportaCliFor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PImportaCliFor.Location = New System.Drawing.Point(210, 104)
        Me.PImportaCliFor.Name = "PImportaCliFor"
        Me.PImportaCliFor.Size = New System.Drawing.Size(246, 24)
        Me.PImportaCliFor.TabIndex = 124
        Me.PImportaCliFor.Text = "Conferma importazione"
        Me.PImportaCliFor.UseVisualStyleBackColor = True
        Me.PImportaCliFor.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.PImportaCliFor.zTred = False
        '
        'McTabPage7
        '
        Me.McTabPage7.Controls.Add(Me.GrigliaX1)
        Me.McTabPage7.Controls.Add(Me.DaRiga)
        Me.McTabPage7.Controls.Add(Me.Button1)
        Me.McTabPage7.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage7.Name = "McTabPage7"
        Me.McTabPage7.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage7.TabIndex = 6
        Me.McTabPage7.zEnabled = True
        Me.McTabPage7.zText = "Altro2"
        Me.McTabPage7.zVisible = True
        '
        'GrigliaX1
        '
        Me.GrigliaX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaX1.Location = New System.Drawing.Point(455, 22)
        Me.GrigliaX1.Name = "GrigliaX1"
        Me.GrigliaX1.Size = New System.Drawing.Size(246, 95)
        Me.GrigliaX1.TabIndex = 2
        Me.GrigliaX1.zAbilitaCerca = True
        Me.GrigliaX1.zAbilitaFiltra = False
        Me.GrigliaX1.zAdattaColonneAlTitolo = False
        Me.GrigliaX1.zAlternateColor = True
        Me.GrigliaX1.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaX1.zCaption = ""
        Me.GrigliaX1.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaX1.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaX1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaX1.zNomeCampoIngresso = Nothing
        Me.GrigliaX1.ZOrderBy = Nothing
        Me.GrigliaX1.zOrdineDescrescente = False
        Me.GrigliaX1.ZRecordSource = Nothing
        Me.GrigliaX1.zSelezBluConAspRiga = True
        Me.GrigliaX1.zSpessoreBordo = 1
        Me.GrigliaX1.ZTabTemp = ""
        Me.GrigliaX1.zTred = False
        Me.GrigliaX1.zValoreIniziale = Nothing
        '
        'DaRiga
        '
        Me.DaRiga.BackColor = System.Drawing.Color.Transparent
        Me.DaRiga.Location = New System.Drawing.Point(263, 26)
        Me.DaRiga.Name = "DaRiga"
        Me.DaRiga.Size = New System.Drawing.Size(147, 20)
        Me.DaRiga.TabIndex = 1
        Me.DaRiga.Value = ""
        Me.DaRiga.zAllineaDx = False
        Me.DaRiga.zCaption = "importo dalla riga"
        Me.DaRiga.zColoreBlu = False
        Me.DaRiga.zDimensione = BrariZa.Varie.Dimensioni.Small_1
        Me.DaRiga.zLunLabel = 100
        Me.DaRiga.zMaiuscolo = False
        Me.DaRiga.zMaxDecimali = -1
        Me.DaRiga.zMaxLength = 32767
        Me.DaRiga.zMultiLine = False
        Me.DaRiga.zNomeCampoField = Nothing
        Me.DaRiga.zNumDecimali = 2
        Me.DaRiga.zPriorita = 0
        Me.DaRiga.zRsData = ""
        Me.DaRiga.zTipo = GetType(Short)
        Me.DaRiga.zToolTipDescrizione = Nothing
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(313, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'McTabPage6
        '
        Me.McTabPage6.Controls.Add(Me.NomeFileDaBanca)
        Me.McTabPage6.Controls.Add(Me.pSelezioneFile)
        Me.McTabPage6.Controls.Add(Me.CkAzzeroRicon)
        Me.McTabPage6.Controls.Add(Me.pCaricaRiconciliazione)
        Me.McTabPage6.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage6.Name = "McTabPage6"
        Me.McTabPage6.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage6.TabIndex = 5
        Me.McTabPage6.zEnabled = True
        Me.McTabPage6.zText = "Altro"
        Me.McTabPage6.zVisible = True
        '
        'NomeFileDaBanca
        '
        Me.NomeFileDaBanca.Location = New System.Drawing.Point(318, 68)
        Me.NomeFileDaBanca.Name = "NomeFileDaBanca"
        Me.NomeFileDaBanca.Size = New System.Drawing.Size(279, 29)
        Me.NomeFileDaBanca.TabIndex = 3
        Me.NomeFileDaBanca.Text = "NomeFileDaBanca"
        Me.NomeFileDaBanca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pSelezioneFile
        '
        Me.pSelezioneFile.Location = New System.Drawing.Point(408, 36)
        Me.pSelezioneFile.Name = "pSelezioneFile"
        Me.pSelezioneFile.Size = New System.Drawing.Size(87, 29)
        Me.pSelezioneFile.TabIndex = 2
        Me.pSelezioneFile.Text = "Selezione file"
        Me.pSelezioneFile.UseVisualStyleBackColor = True
        '
        'CkAzzeroRicon
        '
        Me.CkAzzeroRicon.Location = New System.Drawing.Point(408, 100)
        Me.CkAzzeroRicon.Name = "CkAzzeroRicon"
        Me.CkAzzeroRicon.Size = New System.Drawing.Size(214, 20)
        Me.CkAzzeroRicon.TabIndex = 1
        Me.CkAzzeroRicon.Text = "Azzero dati precedentemente importati"
        Me.CkAzzeroRicon.UseVisualStyleBackColor = True
        '
        'pCaricaRiconciliazione
        '
        Me.pCaricaRiconciliazione.Location = New System.Drawing.Point(408, 126)
        Me.pCaricaRiconciliazione.Name = "pCaricaRiconciliazione"
        Me.pCaricaRiconciliazione.Size = New System.Drawing.Size(128, 29)
        Me.pCaricaRiconciliazione.TabIndex = 0
        Me.pCaricaRiconciliazione.Text = "CaricaRiconciliazione"
        Me.pCaricaRiconciliazione.UseVisualStyleBackColor = True
        '
        'McTabPage5
        '
        Me.McTabPage5.Controls.Add(Me.Panel2)
        Me.McTabPage5.Controls.Add(Me.Panel1)
        Me.McTabPage5.Controls.Add(Me.pElimCategorieCespiti)
        Me.McTabPage5.Controls.Add(Me.pElimCespiti)
        Me.McTabPage5.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage5.Name = "McTabPage5"
        Me.McTabPage5.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage5.TabIndex = 4
        Me.McTabPage5.zEnabled = True
        Me.McTabPage5.zText = "Personalizzata2"
        Me.McTabPage5.zVisible = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.pImportaCespitiCalvelin)
        Me.Panel2.Location = New System.Drawing.Point(187, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(135, 82)
        Me.Panel2.TabIndex = 127
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "calvelin"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Large
        '
        'pImportaCespitiCalvelin
        '
        Me.pImportaCespitiCalvelin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImportaCespitiCalvelin.ForeColor = System.Drawing.Color.Black
        Me.pImportaCespitiCalvelin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImportaCespitiCalvelin.Location = New System.Drawing.Point(6, 20)
        Me.pImportaCespitiCalvelin.Name = "pImportaCespitiCalvelin"
        Me.pImportaCespitiCalvelin.Size = New System.Drawing.Size(121, 25)
        Me.pImportaCespitiCalvelin.TabIndex = 122
        Me.pImportaCespitiCalvelin.Text = "Cespiti"
        Me.pImportaCespitiCalvelin.UseVisualStyleBackColor = True
        Me.pImportaCespitiCalvelin.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pImportaCespitiCalvelin.zTred = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.pImportaCategorieCespiti)
        Me.Panel1.Controls.Add(Me.pImportaCespiti)
        Me.Panel1.Location = New System.Drawing.Point(22, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 82)
        Me.Panel1.TabIndex = 126
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "ferretti"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Large
        '
        'pImportaCategorieCespiti
        '
        Me.pImportaCategorieCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImportaCategorieCespiti.ForeColor = System.Drawing.Color.Black
        Me.pImportaCategorieCespiti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImportaCategorieCespiti.Location = New System.Drawing.Point(6, 48)
        Me.pImportaCategorieCespiti.Name = "pImportaCategorieCespiti"
        Me.pImportaCategorieCespiti.Size = New System.Drawing.Size(121, 25)
        Me.pImportaCategorieCespiti.TabIndex = 124
        Me.pImportaCategorieCespiti.Text = "CategorieCespiti"
        Me.pImportaCategorieCespiti.UseVisualStyleBackColor = True
        Me.pImportaCategorieCespiti.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pImportaCategorieCespiti.zTred = False
        '
        'pImportaCespiti
        '
        Me.pImportaCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImportaCespiti.ForeColor = System.Drawing.Color.Black
        Me.pImportaCespiti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImportaCespiti.Location = New System.Drawing.Point(6, 20)
        Me.pImportaCespiti.Name = "pImportaCespiti"
        Me.pImportaCespiti.Size = New System.Drawing.Size(121, 25)
        Me.pImportaCespiti.TabIndex = 122
        Me.pImportaCespiti.Text = "Cespiti"
        Me.pImportaCespiti.UseVisualStyleBackColor = True
        Me.pImportaCespiti.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pImportaCespiti.zTred = False
        '
        'pElimCategorieCespiti
        '
        Me.pElimCategorieCespiti.Location = New System.Drawing.Point(344, 111)
        Me.pElimCategorieCespiti.Name = "pElimCategorieCespiti"
        Me.pElimCategorieCespiti.Size = New System.Drawing.Size(113, 23)
        Me.pElimCategorieCespiti.TabIndex = 125
        Me.pElimCategorieCespiti.Text = "Elimina categorie"
        Me.pElimCategorieCespiti.UseVisualStyleBackColor = True
        '
        'pElimCespiti
        '
        Me.pElimCespiti.Location = New System.Drawing.Point(512, 111)
        Me.pElimCespiti.Name = "pElimCespiti"
        Me.pElimCespiti.Size = New System.Drawing.Size(113, 20)
        Me.pElimCespiti.TabIndex = 123
        Me.pElimCespiti.Text = "Elimina tutti i cespriti"
        Me.pElimCespiti.UseVisualStyleBackColor = True
        '
        'McTabPage4
        '
        Me.McTabPage4.Controls.Add(Me.pConfermaProdottiElrinix)
        Me.McTabPage4.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage4.Name = "McTabPage4"
        Me.McTabPage4.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage4.TabIndex = 3
        Me.McTabPage4.zEnabled = True
        Me.McTabPage4.zText = "Personalizzata1"
        Me.McTabPage4.zVisible = True
        '
        'pConfermaProdottiElrinix
        '
        Me.pConfermaProdottiElrinix.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pConfermaProdottiElrinix.ForeColor = System.Drawing.Color.Black
        Me.pConfermaProdottiElrinix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaProdottiElrinix.Location = New System.Drawing.Point(133, 75)
        Me.pConfermaProdottiElrinix.Name = "pConfermaProdottiElrinix"
        Me.pConfermaProdottiElrinix.Size = New System.Drawing.Size(196, 25)
        Me.pConfermaProdottiElrinix.TabIndex = 121
        Me.pConfermaProdottiElrinix.Text = "Anagrafica prodotti Elrinix"
        Me.pConfermaProdottiElrinix.UseVisualStyleBackColor = True
        Me.pConfermaProdottiElrinix.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pConfermaProdottiElrinix.zTred = False
        '
        'McTabPage3
        '
        Me.McTabPage3.Controls.Add(Me.Label1)
        Me.McTabPage3.Controls.Add(Me.pImportaSaldi)
        Me.McTabPage3.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage3.Name = "McTabPage3"
        Me.McTabPage3.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage3.TabIndex = 2
        Me.McTabPage3.zEnabled = True
        Me.McTabPage3.zText = "Saldi apertura"
        Me.McTabPage3.zVisible = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(145, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(510, 17)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Funzione non incusa nelle licenze d'uso attivabile a richiesta e personalizzabile " & _
            ""
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Large
        '
        'pImportaSaldi
        '
        Me.pImportaSaldi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pImportaSaldi.ForeColor = System.Drawing.Color.Black
        Me.pImportaSaldi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pImportaSaldi.Location = New System.Drawing.Point(249, 97)
        Me.pImportaSaldi.Name = "pImportaSaldi"
        Me.pImportaSaldi.Size = New System.Drawing.Size(246, 24)
        Me.pImportaSaldi.TabIndex = 125
        Me.pImportaSaldi.Text = "Conferma importazione"
        Me.pImportaSaldi.UseVisualStyleBackColor = True
        Me.pImportaSaldi.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pImportaSaldi.zTred = False
        '
        'McTabPage1
        '
        Me.McTabPage1.Controls.Add(Me.Bottone1)
        Me.McTabPage1.Controls.Add(Me.pConfermaDatoPers1)
        Me.McTabPage1.Controls.Add(Me.Cfp)
        Me.McTabPage1.Controls.Add(Me.CodList)
        Me.McTabPage1.Controls.Add(Me.pConfermaVasrie)
        Me.McTabPage1.Controls.Add(Me.pConfermaCategorie)
        Me.McTabPage1.Controls.Add(Me.pConfermaImportazCostoProdottiSolvonor)
        Me.McTabPage1.Controls.Add(Me.pConfermaProdotti)
        Me.McTabPage1.Location = New System.Drawing.Point(2, 22)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(744, 160)
        Me.McTabPage1.TabIndex = 0
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "Anagrafica prodotti"
        Me.McTabPage1.zVisible = True
        '
        'Bottone1
        '
        Me.Bottone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Bottone1.ForeColor = System.Drawing.Color.Black
        Me.Bottone1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bottone1.Location = New System.Drawing.Point(495, 126)
        Me.Bottone1.Name = "Bottone1"
        Me.Bottone1.Size = New System.Drawing.Size(173, 25)
        Me.Bottone1.TabIndex = 729
        Me.Bottone1.Text = "Personalizzata2"
        Me.Bottone1.UseVisualStyleBackColor = True
        Me.Bottone1.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoPers
        Me.Bottone1.zTred = False
        '
        'pConfermaDatoPers1
        '
        Me.pConfermaDatoPers1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pConfermaDatoPers1.ForeColor = System.Drawing.Color.Black
        Me.pConfermaDatoPers1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaDatoPers1.Location = New System.Drawing.Point(495, 95)
        Me.pConfermaDatoPers1.Name = "pConfermaDatoPers1"
        Me.pConfermaDatoPers1.Size = New System.Drawing.Size(173, 25)
        Me.pConfermaDatoPers1.TabIndex = 728
        Me.pConfermaDatoPers1.Text = "Personalizzata1"
        Me.pConfermaDatoPers1.UseVisualStyleBackColor = True
        Me.pConfermaDatoPers1.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoPers
        Me.pConfermaDatoPers1.zTred = False
        '
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(68, 81)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(85, 21)
        Me.Cfp.TabIndex = 727
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = False
        Me.Cfp.zCaption = ""
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.Small_1
        Me.Cfp.zLunLabel = 0
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 1
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = "TaInte"
        Me.Cfp.zT1Invisible = False
        '
        'CodList
        '
        Me.CodList.BackColor = System.Drawing.Color.Transparent
        Me.CodList.Location = New System.Drawing.Point(159, 81)
        Me.CodList.Name = "CodList"
        Me.CodList.Size = New System.Drawing.Size(95, 23)
        Me.CodList.TabIndex = 713
        Me.CodList.Value = ""
        Me.CodList.zAllineaDx = False
        Me.CodList.zCaption = "CodList"
        Me.CodList.zColoreBlu = False
        Me.CodList.zDimensione = BrariZa.Varie.Dimensioni.Small_1
        Me.CodList.zEsceAncheSeNonEsiste = False
        Me.CodList.zEventoBinocolo = False
        Me.CodList.zINIfile = ""
        Me.CodList.zLunCod = 70
        Me.CodList.zLunLabel = 0
        Me.CodList.zMaiuscolo = True
        Me.CodList.zMaxLength = 32767
        Me.CodList.zNomeCampoDescr = "Descrizione"
        Me.CodList.zNomeCampoDescr1 = ""
        Me.CodList.zNomeCampoField = "Cod"
        Me.CodList.zNomeCampoIngresso = "Cod"
        Me.CodList.zObbligatorio = False
        Me.CodList.zOrderBy = "cod"
        Me.CodList.zOrdineDescrescente = False
        Me.CodList.zPriorita = 0
        Me.CodList.zRecordSource = ""
        Me.CodList.zRsData = ""
        Me.CodList.zSt = Nothing
        Me.CodList.zTipo = GetType(String)
        Me.CodList.zTitolo = "Listini"
        Me.CodList.zToolTipDescrizione = Nothing
        Me.CodList.zTrePt = False
        '
        'pConfermaVasrie
        '
        Me.pConfermaVasrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pConfermaVasrie.ForeColor = System.Drawing.Color.Black
        Me.pConfermaVasrie.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaVasrie.Location = New System.Drawing.Point(68, 108)
        Me.pConfermaVasrie.Name = "pConfermaVasrie"
        Me.pConfermaVasrie.Size = New System.Drawing.Size(196, 25)
        Me.pConfermaVasrie.TabIndex = 124
        Me.pConfermaVasrie.Text = "Listino"
        Me.pConfermaVasrie.UseVisualStyleBackColor = True
        Me.pConfermaVasrie.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoPers
        Me.pConfermaVasrie.zTred = False
        '
        'pConfermaCategorie
        '
        Me.pConfermaCategorie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pConfermaCategorie.ForeColor = System.Drawing.Color.Black
        Me.pConfermaCategorie.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaCategorie.Location = New System.Drawing.Point(495, 33)
        Me.pConfermaCategorie.Name = "pConfermaCategorie"
        Me.pConfermaCategorie.Size = New System.Drawing.Size(173, 25)
        Me.pConfermaCategorie.TabIndex = 123
        Me.pConfermaCategorie.Text = "Categorie prodotti"
        Me.pConfermaCategorie.UseVisualStyleBackColor = True
        Me.pConfermaCategorie.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoPers
        Me.pConfermaCategorie.zTred = False
        '
        'pConfermaImportazCostoProdottiSolvonor
        '
        Me.pConfermaImportazCostoProdottiSolvonor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pConfermaImportazCostoProdottiSolvonor.ForeColor = System.Drawing.Color.Black
        Me.pConfermaImportazCostoProdottiSolvonor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaImportazCostoProdottiSolvonor.Location = New System.Drawing.Point(495, 64)
        Me.pConfermaImportazCostoProdottiSolvonor.Name = "pConfermaImportazCostoProdottiSolvonor"
        Me.pConfermaImportazCostoProdottiSolvonor.Size = New System.Drawing.Size(173, 25)
        Me.pConfermaImportazCostoProdottiSolvonor.TabIndex = 122
        Me.pConfermaImportazCostoProdottiSolvonor.Text = "Costo Prodotti Speciale"
        Me.pConfermaImportazCostoProdottiSolvonor.UseVisualStyleBackColor = True
        Me.pConfermaImportazCostoProdottiSolvonor.Visible = False
        Me.pConfermaImportazCostoProdottiSolvonor.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoPers
        Me.pConfermaImportazCostoProdottiSolvonor.zTred = False
        '
        'pConfermaProdotti
        '
        Me.pConfermaProdotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pConfermaProdotti.ForeColor = System.Drawing.Color.Black
        Me.pConfermaProdotti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaProdotti.Location = New System.Drawing.Point(68, 27)
        Me.pConfermaProdotti.Name = "pConfermaProdotti"
        Me.pConfermaProdotti.Size = New System.Drawing.Size(196, 25)
        Me.pConfermaProdotti.TabIndex = 120
        Me.pConfermaProdotti.Text = "Anagrafica prodotti"
        Me.pConfermaProdotti.UseVisualStyleBackColor = True
        Me.pConfermaProdotti.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.pConfermaProdotti.zTred = False
        '
        'LabelAvanzamento
        '
        Me.LabelAvanzamento.AutoSize = True
        Me.LabelAvanzamento.Location = New System.Drawing.Point(292, 307)
        Me.LabelAvanzamento.Name = "LabelAvanzamento"
        Me.LabelAvanzamento.Size = New System.Drawing.Size(98, 13)
        Me.LabelAvanzamento.TabIndex = 121
        Me.LabelAvanzamento.Text = "LabelAvanzamento"
        '
        'FileCsv
        '
        Me.FileCsv.BackColor = System.Drawing.Color.Transparent
        Me.FileCsv.Location = New System.Drawing.Point(82, 55)
        Me.FileCsv.Name = "FileCsv"
        Me.FileCsv.Size = New System.Drawing.Size(569, 24)
        Me.FileCsv.TabIndex = 119
        Me.FileCsv.Value = ""
        Me.FileCsv.zAllineaDx = False
        Me.FileCsv.zCaption = "File da importare"
        Me.FileCsv.zColoreBlu = False
        Me.FileCsv.zDimensione = BrariZa.Varie.Dimensioni.Small_1
        Me.FileCsv.zLunLabel = 120
        Me.FileCsv.zMaiuscolo = False
        Me.FileCsv.zMaxDecimali = -1
        Me.FileCsv.zMaxLength = 32767
        Me.FileCsv.zMultiLine = False
        Me.FileCsv.zNomeCampoField = Nothing
        Me.FileCsv.zNumDecimali = 2
        Me.FileCsv.zPriorita = 0
        Me.FileCsv.zRsData = ""
        Me.FileCsv.zTipo = GetType(String)
        Me.FileCsv.zToolTipDescrizione = Nothing
        '
        'Sfoglia
        '
        Me.Sfoglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Sfoglia.ForeColor = System.Drawing.Color.Black
        Me.Sfoglia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Sfoglia.Location = New System.Drawing.Point(657, 54)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(61, 25)
        Me.Sfoglia.TabIndex = 118
        Me.Sfoglia.Text = "sfoglia"
        Me.Sfoglia.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Sfoglia.UseVisualStyleBackColor = True
        Me.Sfoglia.zTipo = BrariZa.Bottone.TipiBottone.AvantiRtf
        Me.Sfoglia.zTred = False
        '
        'McHelp15
        '
        Me.McHelp15.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp15.Location = New System.Drawing.Point(14, 9)
        Me.McHelp15.Name = "McHelp15"
        Me.McHelp15.Size = New System.Drawing.Size(390, 40)
        Me.McHelp15.TabIndex = 629
        Me.McHelp15.TabStop = False
        Me.McHelp15.zCaption = "Specifiche tecniche struttura del file da importare"
        Me.McHelp15.zDimensione = BrariZa.Varie.Dimensioni.Large
        Me.McHelp15.zFileDaAprire = "zImportazioniDaCsv.aspx"
        '
        'CheckEscludoPrimaRiga
        '
        Me.CheckEscludoPrimaRiga.AutoSize = True
        Me.CheckEscludoPrimaRiga.Location = New System.Drawing.Point(203, 83)
        Me.CheckEscludoPrimaRiga.Name = "CheckEscludoPrimaRiga"
        Me.CheckEscludoPrimaRiga.Size = New System.Drawing.Size(180, 17)
        Me.CheckEscludoPrimaRiga.TabIndex = 630
        Me.CheckEscludoPrimaRiga.Text = "Escludo prima riga (titoli colonne)"
        Me.CheckEscludoPrimaRiga.UseVisualStyleBackColor = True
        '
        'apri
        '
        Me.apri.Location = New System.Drawing.Point(617, 36)
        Me.apri.Name = "apri"
        Me.apri.Size = New System.Drawing.Size(34, 21)
        Me.apri.TabIndex = 126
        Me.apri.Text = "apri"
        Me.apri.UseVisualStyleBackColor = True
        '
        'ImportazioniDaCsv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 323)
        Me.Controls.Add(Me.apri)
        Me.Controls.Add(Me.CheckEscludoPrimaRiga)
        Me.Controls.Add(Me.FileCsv)
        Me.Controls.Add(Me.McHelp15)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.McTab1)
        Me.Controls.Add(Me.LabelAvanzamento)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ImportazioniDaCsv"
        Me.Text = "Importazione anagrafiche da files csv"
        Me.McTab1.ResumeLayout(False)
        Me.McTabPage8.ResumeLayout(False)
        Me.McTabPage2.ResumeLayout(False)
        Me.PanelContiRiep.ResumeLayout(False)
        Me.McTabPage7.ResumeLayout(False)
        Me.McTabPage6.ResumeLayout(False)
        Me.McTabPage5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.McTabPage4.ResumeLayout(False)
        Me.McTabPage3.ResumeLayout(False)
        Me.McTabPage3.PerformLayout()
        Me.McTabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
