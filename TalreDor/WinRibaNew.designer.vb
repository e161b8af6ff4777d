Partial Class WinRibaNew
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinRibaNew))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OptRiba = New System.Windows.Forms.RadioButton()
        Me.OptBonif = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.TotImporto1 = New BrariZa.McTotali()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pAvanti1 = New System.Windows.Forms.Button()
        Me.GrigliaRiba = New BrariZa.GrigliaX()
        Me.Pindietro2 = New System.Windows.Forms.Button()
        Me.pAvanti2 = New System.Windows.Forms.Button()
        Me.PConferma = New System.Windows.Forms.Button()
        Me.pIndietro4 = New System.Windows.Forms.Button()
        Me.Wizard1 = New BrariZa.Wizard()
        Me.WizardPage3 = New BrariZa.WizardPage()
        Me.TotImporto2 = New BrariZa.McTotali()
        Me.FrameRiga = New BrariZa.Frame()
        Me.pChiudiScadenza = New System.Windows.Forms.Button()
        Me.AP = New BrariZa.iDatiText()
        Me.CodFisc = New BrariZa.iDatiText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PaCup = New BrariZa.iDatiText()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pConfermaScadenza = New System.Windows.Forms.Button()
        Me.PaCig = New BrariZa.iDatiText()
        Me.IdPaese = New BrariZa.iDatiText()
        Me.Localita = New BrariZa.iDatiText()
        Me.Piva = New BrariZa.iDatiText()
        Me.BancaInChiaro = New BrariZa.iDatiText()
        Me.Iban = New BrariZa.iDatiText()
        Me.Estremi = New BrariZa.iDatiText()
        Me.TipoScad = New BrariZa.Rt()
        Me.Nome = New BrariZa.iDatiText()
        Me.Conto = New BrariZa.Rt()
        Me.Cfp = New BrariZa.RtCombo()
        Me.Importo = New BrariZa.iDatiText()
        Me.DataScad = New BrariZa.iDatiText()
        Me.pNuovaScadenza = New System.Windows.Forms.Button()
        Me.pIndietro3 = New System.Windows.Forms.Button()
        Me.pAvanti3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GrigliaSelezionate = New BrariZa.GrigliaX()
        Me.WizardPage4 = New BrariZa.WizardPage()
        Me.Frame2 = New BrariZa.Frame()
        Me.AllegoDistinta = New BrariZa.iDatiText()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.ContoBanca = New BrariZa.Rt()
        Me.Causale = New BrariZa.Rt()
        Me.Dt = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.Frame1 = New BrariZa.Frame()
        Me.nDistinta = New BrariZa.iDatiText()
        Me.Sfoglia = New System.Windows.Forms.Button()
        Me.Cartella = New System.Windows.Forms.TextBox()
        Me.WizardPage2 = New BrariZa.WizardPage()
        Me.pDeselezTutto = New System.Windows.Forms.Button()
        Me.pSelezTutto = New System.Windows.Forms.Button()
        Me.CkRaggruppo = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.WizardPage1 = New BrariZa.WizardPage()
        Me.DtCreaz = New BrariZa.iDatiText()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AaDataSc = New BrariZa.iDatiText()
        Me.Banca = New BrariZa.Rt()
        Me.DaDataSc = New BrariZa.iDatiText()
        Me.pAvantiInsMan = New System.Windows.Forms.Button()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.FrameRiga.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(14, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(246, 60)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "- doppio click nella griglia per selezionare le scadenze " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- per inserire manualemte sscadenze p" & _
    "remere avanti"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OptRiba
        '
        Me.OptRiba.AutoSize = True
        Me.OptRiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRiba.Location = New System.Drawing.Point(587, 90)
        Me.OptRiba.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptRiba.Name = "OptRiba"
        Me.OptRiba.Size = New System.Drawing.Size(217, 22)
        Me.OptRiba.TabIndex = 534
        Me.OptRiba.Text = "Disposizione di incasso Riba"
        Me.OptRiba.UseVisualStyleBackColor = True
        '
        'OptBonif
        '
        Me.OptBonif.AutoSize = True
        Me.OptBonif.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBonif.Location = New System.Drawing.Point(587, 109)
        Me.OptBonif.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptBonif.Name = "OptBonif"
        Me.OptBonif.Size = New System.Drawing.Size(257, 22)
        Me.OptBonif.TabIndex = 535
        Me.OptBonif.Text = "Disposizione di pagamento Bonifici"
        Me.OptBonif.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(443, 97)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 29)
        Me.Label3.TabIndex = 536
        Me.Label3.Text = "Tipo disposizione:"
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(551, 4)
        Me.InfoLicN1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(424, 57)
        Me.InfoLicN1.TabIndex = 533
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TotImporto1
        '
        Me.TotImporto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImporto1.Location = New System.Drawing.Point(675, 347)
        Me.TotImporto1.Name = "TotImporto1"
        Me.TotImporto1.Size = New System.Drawing.Size(286, 20)
        Me.TotImporto1.TabIndex = 116
        Me.TotImporto1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImporto1.zCaption = "Importo scadenze selezionate"
        Me.TotImporto1.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.TotImporto1.ZLarghezza = 0
        Me.TotImporto1.zMaschera = "#,###,##0.00"
        Me.TotImporto1.zNoBordo = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(14, 12)
        Me.McHelp1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(282, 30)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.McHelp1.zFileDaAprire = "WinRiba.aspx"
        '
        'pAvanti1
        '
        Me.pAvanti1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAvanti1.ForeColor = System.Drawing.Color.Blue
        Me.pAvanti1.Location = New System.Drawing.Point(562, 279)
        Me.pAvanti1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pAvanti1.Name = "pAvanti1"
        Me.pAvanti1.Size = New System.Drawing.Size(187, 50)
        Me.pAvanti1.TabIndex = 537
        Me.pAvanti1.Text = "Avanti >"
        Me.pAvanti1.UseVisualStyleBackColor = True
        '
        'GrigliaRiba
        '
        Me.GrigliaRiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRiba.Location = New System.Drawing.Point(17, 30)
        Me.GrigliaRiba.Name = "GrigliaRiba"
        Me.GrigliaRiba.Size = New System.Drawing.Size(944, 311)
        Me.GrigliaRiba.TabIndex = 203
        Me.GrigliaRiba.zAbilitaCerca = True
        Me.GrigliaRiba.zAbilitaFiltra = False
        Me.GrigliaRiba.zAdattaColonneAlTitolo = False
        Me.GrigliaRiba.zAlternateColor = False
        Me.GrigliaRiba.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRiba.zCaption = ""
        Me.GrigliaRiba.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRiba.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRiba.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRiba.zNomeCampoIngresso = Nothing
        Me.GrigliaRiba.ZOrderBy = Nothing
        Me.GrigliaRiba.zOrdineDescrescente = False
        Me.GrigliaRiba.ZRecordSource = Nothing
        Me.GrigliaRiba.zSelezBluConAspRiga = True
        Me.GrigliaRiba.zSpessoreBordo = 1
        Me.GrigliaRiba.ZTabTemp = ""
        Me.GrigliaRiba.zTred = False
        Me.GrigliaRiba.zValoreIniziale = Nothing
        '
        'Pindietro2
        '
        Me.Pindietro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pindietro2.ForeColor = System.Drawing.Color.Blue
        Me.Pindietro2.Location = New System.Drawing.Point(310, 389)
        Me.Pindietro2.Name = "Pindietro2"
        Me.Pindietro2.Size = New System.Drawing.Size(162, 33)
        Me.Pindietro2.TabIndex = 543
        Me.Pindietro2.Text = "< Indietro"
        Me.Pindietro2.UseVisualStyleBackColor = True
        '
        'pAvanti2
        '
        Me.pAvanti2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAvanti2.ForeColor = System.Drawing.Color.Blue
        Me.pAvanti2.Location = New System.Drawing.Point(478, 389)
        Me.pAvanti2.Name = "pAvanti2"
        Me.pAvanti2.Size = New System.Drawing.Size(175, 33)
        Me.pAvanti2.TabIndex = 542
        Me.pAvanti2.Text = "Avanti >"
        Me.pAvanti2.UseVisualStyleBackColor = True
        '
        'PConferma
        '
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Location = New System.Drawing.Point(515, 382)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(316, 33)
        Me.PConferma.TabIndex = 545
        Me.PConferma.Text = "Conferma disposizione"
        Me.PConferma.UseVisualStyleBackColor = True
        '
        'pIndietro4
        '
        Me.pIndietro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro4.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro4.Location = New System.Drawing.Point(336, 382)
        Me.pIndietro4.Name = "pIndietro4"
        Me.pIndietro4.Size = New System.Drawing.Size(152, 33)
        Me.pIndietro4.TabIndex = 544
        Me.pIndietro4.Text = "< Indietro"
        Me.pIndietro4.UseVisualStyleBackColor = True
        '
        'Wizard1
        '
        Me.Wizard1.BTNBackVisible = True
        Me.Wizard1.BTNCancelVisible = True
        Me.Wizard1.BTNNextVisible = True
        Me.Wizard1.Controls.Add(Me.WizardPage2)
        Me.Wizard1.Controls.Add(Me.WizardPage3)
        Me.Wizard1.Controls.Add(Me.WizardPage1)
        Me.Wizard1.Controls.Add(Me.WizardPage4)
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.None
        Me.Wizard1.Location = New System.Drawing.Point(11, 48)
        Me.Wizard1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Size = New System.Drawing.Size(982, 448)
        Me.Wizard1.TabIndex = 545
        Me.Wizard1.zBTNbarraVisibile = False
        Me.Wizard1.zCaption = ""
        Me.Wizard1.zColoreLabel = System.Drawing.Color.Black
        Me.Wizard1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.zPages.AddRange(New BrariZa.WizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage3, Me.WizardPage4})
        Me.Wizard1.zSpessoreBordo = 1
        Me.Wizard1.zTred = False
        '
        'WizardPage3
        '
        Me.WizardPage3.BackColor = System.Drawing.SystemColors.Control
        Me.WizardPage3.Controls.Add(Me.TotImporto2)
        Me.WizardPage3.Controls.Add(Me.FrameRiga)
        Me.WizardPage3.Controls.Add(Me.pNuovaScadenza)
        Me.WizardPage3.Controls.Add(Me.pIndietro3)
        Me.WizardPage3.Controls.Add(Me.pAvanti3)
        Me.WizardPage3.Controls.Add(Me.Label7)
        Me.WizardPage3.Controls.Add(Me.GrigliaSelezionate)
        Me.WizardPage3.Location = New System.Drawing.Point(2, 2)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(978, 435)
        Me.WizardPage3.Style = BrariZa.WizardPageStyle.Senza
        Me.WizardPage3.TabIndex = 16
        '
        'TotImporto2
        '
        Me.TotImporto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImporto2.Location = New System.Drawing.Point(778, 374)
        Me.TotImporto2.Name = "TotImporto2"
        Me.TotImporto2.Size = New System.Drawing.Size(184, 20)
        Me.TotImporto2.TabIndex = 552
        Me.TotImporto2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImporto2.zCaption = "Importo totale"
        Me.TotImporto2.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.TotImporto2.ZLarghezza = 0
        Me.TotImporto2.zMaschera = "#,###,##0.00"
        Me.TotImporto2.zNoBordo = False
        '
        'FrameRiga
        '
        Me.FrameRiga.Controls.Add(Me.pChiudiScadenza)
        Me.FrameRiga.Controls.Add(Me.AP)
        Me.FrameRiga.Controls.Add(Me.CodFisc)
        Me.FrameRiga.Controls.Add(Me.Label8)
        Me.FrameRiga.Controls.Add(Me.PaCup)
        Me.FrameRiga.Controls.Add(Me.Label5)
        Me.FrameRiga.Controls.Add(Me.pConfermaScadenza)
        Me.FrameRiga.Controls.Add(Me.PaCig)
        Me.FrameRiga.Controls.Add(Me.IdPaese)
        Me.FrameRiga.Controls.Add(Me.Localita)
        Me.FrameRiga.Controls.Add(Me.Piva)
        Me.FrameRiga.Controls.Add(Me.BancaInChiaro)
        Me.FrameRiga.Controls.Add(Me.Iban)
        Me.FrameRiga.Controls.Add(Me.Estremi)
        Me.FrameRiga.Controls.Add(Me.TipoScad)
        Me.FrameRiga.Controls.Add(Me.Nome)
        Me.FrameRiga.Controls.Add(Me.Conto)
        Me.FrameRiga.Controls.Add(Me.Cfp)
        Me.FrameRiga.Controls.Add(Me.Importo)
        Me.FrameRiga.Controls.Add(Me.DataScad)
        Me.FrameRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiga.Location = New System.Drawing.Point(149, 59)
        Me.FrameRiga.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRiga.Name = "FrameRiga"
        Me.FrameRiga.Size = New System.Drawing.Size(565, 297)
        Me.FrameRiga.TabIndex = 551
        Me.FrameRiga.zCaption = "Inserimento manuale scadenza"
        Me.FrameRiga.zColore = System.Drawing.Color.Transparent
        Me.FrameRiga.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRiga.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameRiga.zSpessoreBordo = 1
        Me.FrameRiga.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRiga.zTred = False
        '
        'pChiudiScadenza
        '
        Me.pChiudiScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiScadenza.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiScadenza.Location = New System.Drawing.Point(541, 10)
        Me.pChiudiScadenza.Name = "pChiudiScadenza"
        Me.pChiudiScadenza.Size = New System.Drawing.Size(19, 23)
        Me.pChiudiScadenza.TabIndex = 556
        Me.pChiudiScadenza.Text = "X"
        Me.pChiudiScadenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pChiudiScadenza.UseVisualStyleBackColor = True
        '
        'AP
        '
        Me.AP.BackColor = System.Drawing.Color.Transparent
        Me.AP.Enabled = False
        Me.AP.Location = New System.Drawing.Point(327, 67)
        Me.AP.Name = "AP"
        Me.AP.Size = New System.Drawing.Size(12, 20)
        Me.AP.TabIndex = 555
        Me.AP.Value = ""
        Me.AP.zAllineaDx = False
        Me.AP.zCaption = "AP"
        Me.AP.zColoreBlu = False
        Me.AP.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.AP.zLunLabel = 0
        Me.AP.zMaiuscolo = False
        Me.AP.zMaxDecimali = -1
        Me.AP.zMaxLength = 32767
        Me.AP.zMultiLine = False
        Me.AP.zNomeCampoField = ""
        Me.AP.zNumDecimali = 0
        Me.AP.zPriorita = 0
        Me.AP.zRsData = ""
        Me.AP.zTipo = GetType(String)
        Me.AP.zToolTipDescrizione = Nothing
        '
        'CodFisc
        '
        Me.CodFisc.BackColor = System.Drawing.Color.Transparent
        Me.CodFisc.Location = New System.Drawing.Point(234, 200)
        Me.CodFisc.Name = "CodFisc"
        Me.CodFisc.Size = New System.Drawing.Size(119, 20)
        Me.CodFisc.TabIndex = 337
        Me.CodFisc.Value = ""
        Me.CodFisc.zAllineaDx = False
        Me.CodFisc.zCaption = "CodFisc"
        Me.CodFisc.zColoreBlu = False
        Me.CodFisc.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.CodFisc.zLunLabel = 0
        Me.CodFisc.zMaiuscolo = False
        Me.CodFisc.zMaxDecimali = -1
        Me.CodFisc.zMaxLength = 32767
        Me.CodFisc.zMultiLine = False
        Me.CodFisc.zNomeCampoField = ""
        Me.CodFisc.zNumDecimali = 0
        Me.CodFisc.zPriorita = 0
        Me.CodFisc.zRsData = ""
        Me.CodFisc.zTipo = GetType(String)
        Me.CodFisc.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(223, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 16)
        Me.Label8.TabIndex = 554
        Me.Label8.Text = "/"
        '
        'PaCup
        '
        Me.PaCup.BackColor = System.Drawing.Color.Transparent
        Me.PaCup.Location = New System.Drawing.Point(208, 268)
        Me.PaCup.Name = "PaCup"
        Me.PaCup.Size = New System.Drawing.Size(69, 20)
        Me.PaCup.TabIndex = 341
        Me.PaCup.Value = ""
        Me.PaCup.zAllineaDx = False
        Me.PaCup.zCaption = "PaCup"
        Me.PaCup.zColoreBlu = False
        Me.PaCup.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.PaCup.zLunLabel = 0
        Me.PaCup.zMaiuscolo = False
        Me.PaCup.zMaxDecimali = -1
        Me.PaCup.zMaxLength = 32767
        Me.PaCup.zMultiLine = False
        Me.PaCup.zNomeCampoField = ""
        Me.PaCup.zNumDecimali = 0
        Me.PaCup.zPriorita = 0
        Me.PaCup.zRsData = ""
        Me.PaCup.zTipo = GetType(String)
        Me.PaCup.zToolTipDescrizione = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(193, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 16)
        Me.Label5.TabIndex = 553
        Me.Label5.Text = "/"
        '
        'pConfermaScadenza
        '
        Me.pConfermaScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaScadenza.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaScadenza.Location = New System.Drawing.Point(327, 238)
        Me.pConfermaScadenza.Name = "pConfermaScadenza"
        Me.pConfermaScadenza.Size = New System.Drawing.Size(108, 46)
        Me.pConfermaScadenza.TabIndex = 551
        Me.pConfermaScadenza.Text = "Conferma scadenza"
        Me.pConfermaScadenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pConfermaScadenza.UseVisualStyleBackColor = True
        '
        'PaCig
        '
        Me.PaCig.BackColor = System.Drawing.Color.Transparent
        Me.PaCig.Location = New System.Drawing.Point(12, 267)
        Me.PaCig.Name = "PaCig"
        Me.PaCig.Size = New System.Drawing.Size(178, 20)
        Me.PaCig.TabIndex = 340
        Me.PaCig.Value = ""
        Me.PaCig.zAllineaDx = False
        Me.PaCig.zCaption = "Cig/Cup"
        Me.PaCig.zColoreBlu = False
        Me.PaCig.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.PaCig.zLunLabel = 100
        Me.PaCig.zMaiuscolo = False
        Me.PaCig.zMaxDecimali = -1
        Me.PaCig.zMaxLength = 32767
        Me.PaCig.zMultiLine = False
        Me.PaCig.zNomeCampoField = ""
        Me.PaCig.zNumDecimali = 0
        Me.PaCig.zPriorita = 0
        Me.PaCig.zRsData = ""
        Me.PaCig.zTipo = GetType(String)
        Me.PaCig.zToolTipDescrizione = Nothing
        '
        'IdPaese
        '
        Me.IdPaese.BackColor = System.Drawing.Color.Transparent
        Me.IdPaese.Location = New System.Drawing.Point(12, 245)
        Me.IdPaese.Name = "IdPaese"
        Me.IdPaese.Size = New System.Drawing.Size(265, 20)
        Me.IdPaese.TabIndex = 339
        Me.IdPaese.Value = ""
        Me.IdPaese.zAllineaDx = False
        Me.IdPaese.zCaption = "IdPaese"
        Me.IdPaese.zColoreBlu = False
        Me.IdPaese.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.IdPaese.zLunLabel = 100
        Me.IdPaese.zMaiuscolo = False
        Me.IdPaese.zMaxDecimali = -1
        Me.IdPaese.zMaxLength = 32767
        Me.IdPaese.zMultiLine = False
        Me.IdPaese.zNomeCampoField = ""
        Me.IdPaese.zNumDecimali = 0
        Me.IdPaese.zPriorita = 0
        Me.IdPaese.zRsData = ""
        Me.IdPaese.zTipo = GetType(String)
        Me.IdPaese.zToolTipDescrizione = Nothing
        '
        'Localita
        '
        Me.Localita.BackColor = System.Drawing.Color.Transparent
        Me.Localita.Location = New System.Drawing.Point(12, 222)
        Me.Localita.Name = "Localita"
        Me.Localita.Size = New System.Drawing.Size(265, 20)
        Me.Localita.TabIndex = 338
        Me.Localita.Value = ""
        Me.Localita.zAllineaDx = False
        Me.Localita.zCaption = "Localita"
        Me.Localita.zColoreBlu = False
        Me.Localita.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Localita.zLunLabel = 100
        Me.Localita.zMaiuscolo = False
        Me.Localita.zMaxDecimali = -1
        Me.Localita.zMaxLength = 32767
        Me.Localita.zMultiLine = False
        Me.Localita.zNomeCampoField = ""
        Me.Localita.zNumDecimali = 0
        Me.Localita.zPriorita = 0
        Me.Localita.zRsData = ""
        Me.Localita.zTipo = GetType(String)
        Me.Localita.zToolTipDescrizione = Nothing
        '
        'Piva
        '
        Me.Piva.BackColor = System.Drawing.Color.Transparent
        Me.Piva.Location = New System.Drawing.Point(12, 200)
        Me.Piva.Name = "Piva"
        Me.Piva.Size = New System.Drawing.Size(210, 20)
        Me.Piva.TabIndex = 336
        Me.Piva.Value = ""
        Me.Piva.zAllineaDx = False
        Me.Piva.zCaption = "Piva/Cod.Fisc."
        Me.Piva.zColoreBlu = False
        Me.Piva.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Piva.zLunLabel = 100
        Me.Piva.zMaiuscolo = False
        Me.Piva.zMaxDecimali = -1
        Me.Piva.zMaxLength = 32767
        Me.Piva.zMultiLine = False
        Me.Piva.zNomeCampoField = ""
        Me.Piva.zNumDecimali = 0
        Me.Piva.zPriorita = 0
        Me.Piva.zRsData = ""
        Me.Piva.zTipo = GetType(String)
        Me.Piva.zToolTipDescrizione = Nothing
        '
        'BancaInChiaro
        '
        Me.BancaInChiaro.BackColor = System.Drawing.Color.Transparent
        Me.BancaInChiaro.Location = New System.Drawing.Point(12, 177)
        Me.BancaInChiaro.Name = "BancaInChiaro"
        Me.BancaInChiaro.Size = New System.Drawing.Size(499, 20)
        Me.BancaInChiaro.TabIndex = 335
        Me.BancaInChiaro.Value = ""
        Me.BancaInChiaro.zAllineaDx = False
        Me.BancaInChiaro.zCaption = "BancaInChiaro"
        Me.BancaInChiaro.zColoreBlu = False
        Me.BancaInChiaro.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.BancaInChiaro.zLunLabel = 100
        Me.BancaInChiaro.zMaiuscolo = False
        Me.BancaInChiaro.zMaxDecimali = -1
        Me.BancaInChiaro.zMaxLength = 32767
        Me.BancaInChiaro.zMultiLine = False
        Me.BancaInChiaro.zNomeCampoField = ""
        Me.BancaInChiaro.zNumDecimali = 0
        Me.BancaInChiaro.zPriorita = 0
        Me.BancaInChiaro.zRsData = ""
        Me.BancaInChiaro.zTipo = GetType(String)
        Me.BancaInChiaro.zToolTipDescrizione = Nothing
        '
        'Iban
        '
        Me.Iban.BackColor = System.Drawing.Color.Transparent
        Me.Iban.Location = New System.Drawing.Point(12, 155)
        Me.Iban.Name = "Iban"
        Me.Iban.Size = New System.Drawing.Size(341, 20)
        Me.Iban.TabIndex = 334
        Me.Iban.Value = ""
        Me.Iban.zAllineaDx = False
        Me.Iban.zCaption = "Iban"
        Me.Iban.zColoreBlu = False
        Me.Iban.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Iban.zLunLabel = 100
        Me.Iban.zMaiuscolo = False
        Me.Iban.zMaxDecimali = -1
        Me.Iban.zMaxLength = 32767
        Me.Iban.zMultiLine = False
        Me.Iban.zNomeCampoField = ""
        Me.Iban.zNumDecimali = 0
        Me.Iban.zPriorita = 0
        Me.Iban.zRsData = ""
        Me.Iban.zTipo = GetType(String)
        Me.Iban.zToolTipDescrizione = Nothing
        '
        'Estremi
        '
        Me.Estremi.BackColor = System.Drawing.Color.Transparent
        Me.Estremi.Location = New System.Drawing.Point(13, 89)
        Me.Estremi.Name = "Estremi"
        Me.Estremi.Size = New System.Drawing.Size(498, 20)
        Me.Estremi.TabIndex = 333
        Me.Estremi.Value = ""
        Me.Estremi.zAllineaDx = False
        Me.Estremi.zCaption = "Estremi"
        Me.Estremi.zColoreBlu = False
        Me.Estremi.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Estremi.zLunLabel = 100
        Me.Estremi.zMaiuscolo = False
        Me.Estremi.zMaxDecimali = -1
        Me.Estremi.zMaxLength = 32767
        Me.Estremi.zMultiLine = False
        Me.Estremi.zNomeCampoField = ""
        Me.Estremi.zNumDecimali = 0
        Me.Estremi.zPriorita = 0
        Me.Estremi.zRsData = ""
        Me.Estremi.zTipo = GetType(String)
        Me.Estremi.zToolTipDescrizione = Nothing
        '
        'TipoScad
        '
        Me.TipoScad.BackColor = System.Drawing.Color.Transparent
        Me.TipoScad.Enabled = False
        Me.TipoScad.Location = New System.Drawing.Point(13, 66)
        Me.TipoScad.Name = "TipoScad"
        Me.TipoScad.Size = New System.Drawing.Size(308, 20)
        Me.TipoScad.TabIndex = 332
        Me.TipoScad.Value = ""
        Me.TipoScad.zAllineaDx = False
        Me.TipoScad.zCaption = "Tipo scad."
        Me.TipoScad.zColoreBlu = False
        Me.TipoScad.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.TipoScad.zEsceAncheSeNonEsiste = False
        Me.TipoScad.zEventoBinocolo = False
        Me.TipoScad.zINIfile = ""
        Me.TipoScad.zLunCod = 60
        Me.TipoScad.zLunLabel = 100
        Me.TipoScad.zMaiuscolo = True
        Me.TipoScad.zMaxLength = 32767
        Me.TipoScad.zNomeCampoDescr = "Descrizione"
        Me.TipoScad.zNomeCampoDescr1 = ""
        Me.TipoScad.zNomeCampoField = ""
        Me.TipoScad.zNomeCampoIngresso = "Cod"
        Me.TipoScad.zObbligatorio = False
        Me.TipoScad.zOrderBy = "cod"
        Me.TipoScad.zOrdineDescrescente = False
        Me.TipoScad.zPriorita = 0
        Me.TipoScad.zRecordSource = "Select * from TipiPagamento"
        Me.TipoScad.zRsData = ""
        Me.TipoScad.zSt = Nothing
        Me.TipoScad.zTipo = GetType(String)
        Me.TipoScad.zTitolo = "Ricerca tipi scadenze"
        Me.TipoScad.zToolTipDescrizione = Nothing
        Me.TipoScad.zTrePt = False
        '
        'Nome
        '
        Me.Nome.BackColor = System.Drawing.Color.Transparent
        Me.Nome.Location = New System.Drawing.Point(14, 43)
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(497, 20)
        Me.Nome.TabIndex = 331
        Me.Nome.Value = ""
        Me.Nome.zAllineaDx = False
        Me.Nome.zCaption = "Nome"
        Me.Nome.zColoreBlu = False
        Me.Nome.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Nome.zLunLabel = 100
        Me.Nome.zMaiuscolo = False
        Me.Nome.zMaxDecimali = -1
        Me.Nome.zMaxLength = 32767
        Me.Nome.zMultiLine = False
        Me.Nome.zNomeCampoField = ""
        Me.Nome.zNumDecimali = 0
        Me.Nome.zPriorita = 0
        Me.Nome.zRsData = ""
        Me.Nome.zTipo = GetType(String)
        Me.Nome.zToolTipDescrizione = Nothing
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(115, 20)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(416, 20)
        Me.Conto.TabIndex = 327
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 70
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = ""
        Me.Conto.zRsData = ""
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Inrerrogazione conti"
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = True
        '
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(14, 20)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(100, 21)
        Me.Cfp.TabIndex = 326
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = False
        Me.Cfp.zCaption = "RtCombo"
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Cfp.zLunLabel = 76
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 5
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = ""
        Me.Cfp.zT1Invisible = True
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Location = New System.Drawing.Point(12, 133)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(167, 20)
        Me.Importo.TabIndex = 329
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.Importo.zLunLabel = 100
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = ""
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = ""
        Me.Importo.zTipo = GetType(Decimal)
        Me.Importo.zToolTipDescrizione = Nothing
        '
        'DataScad
        '
        Me.DataScad.BackColor = System.Drawing.Color.Transparent
        Me.DataScad.Location = New System.Drawing.Point(13, 111)
        Me.DataScad.Name = "DataScad"
        Me.DataScad.Size = New System.Drawing.Size(166, 20)
        Me.DataScad.TabIndex = 325
        Me.DataScad.Value = ""
        Me.DataScad.zAllineaDx = False
        Me.DataScad.zCaption = "DataScad"
        Me.DataScad.zColoreBlu = False
        Me.DataScad.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.DataScad.zLunLabel = 100
        Me.DataScad.zMaiuscolo = False
        Me.DataScad.zMaxDecimali = -1
        Me.DataScad.zMaxLength = 32767
        Me.DataScad.zMultiLine = False
        Me.DataScad.zNomeCampoField = ""
        Me.DataScad.zNumDecimali = 0
        Me.DataScad.zPriorita = 0
        Me.DataScad.zRsData = ""
        Me.DataScad.zTipo = GetType(Date)
        Me.DataScad.zToolTipDescrizione = Nothing
        '
        'pNuovaScadenza
        '
        Me.pNuovaScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pNuovaScadenza.ForeColor = System.Drawing.Color.Blue
        Me.pNuovaScadenza.Location = New System.Drawing.Point(18, 374)
        Me.pNuovaScadenza.Name = "pNuovaScadenza"
        Me.pNuovaScadenza.Size = New System.Drawing.Size(123, 38)
        Me.pNuovaScadenza.TabIndex = 550
        Me.pNuovaScadenza.Text = "Inserimento manuale scadenza"
        Me.pNuovaScadenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pNuovaScadenza.UseVisualStyleBackColor = True
        '
        'pIndietro3
        '
        Me.pIndietro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro3.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro3.Location = New System.Drawing.Point(326, 388)
        Me.pIndietro3.Name = "pIndietro3"
        Me.pIndietro3.Size = New System.Drawing.Size(162, 33)
        Me.pIndietro3.TabIndex = 549
        Me.pIndietro3.Text = "< Indietro"
        Me.pIndietro3.UseVisualStyleBackColor = True
        '
        'pAvanti3
        '
        Me.pAvanti3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAvanti3.ForeColor = System.Drawing.Color.Blue
        Me.pAvanti3.Location = New System.Drawing.Point(494, 388)
        Me.pAvanti3.Name = "pAvanti3"
        Me.pAvanti3.Size = New System.Drawing.Size(175, 33)
        Me.pAvanti3.TabIndex = 548
        Me.pAvanti3.Text = "Avanti >"
        Me.pAvanti3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(15, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(217, 18)
        Me.Label7.TabIndex = 547
        Me.Label7.Text = "Scadenze selezionate o inserite"
        '
        'GrigliaSelezionate
        '
        Me.GrigliaSelezionate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezionate.Location = New System.Drawing.Point(18, 39)
        Me.GrigliaSelezionate.Name = "GrigliaSelezionate"
        Me.GrigliaSelezionate.Size = New System.Drawing.Size(944, 329)
        Me.GrigliaSelezionate.TabIndex = 544
        Me.GrigliaSelezionate.zAbilitaCerca = True
        Me.GrigliaSelezionate.zAbilitaFiltra = False
        Me.GrigliaSelezionate.zAdattaColonneAlTitolo = False
        Me.GrigliaSelezionate.zAlternateColor = False
        Me.GrigliaSelezionate.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaSelezionate.zCaption = ""
        Me.GrigliaSelezionate.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaSelezionate.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezionate.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaSelezionate.zNomeCampoIngresso = Nothing
        Me.GrigliaSelezionate.ZOrderBy = Nothing
        Me.GrigliaSelezionate.zOrdineDescrescente = False
        Me.GrigliaSelezionate.ZRecordSource = Nothing
        Me.GrigliaSelezionate.zSelezBluConAspRiga = True
        Me.GrigliaSelezionate.zSpessoreBordo = 1
        Me.GrigliaSelezionate.ZTabTemp = ""
        Me.GrigliaSelezionate.zTred = False
        Me.GrigliaSelezionate.zValoreIniziale = Nothing
        '
        'WizardPage4
        '
        Me.WizardPage4.Controls.Add(Me.PConferma)
        Me.WizardPage4.Controls.Add(Me.Frame2)
        Me.WizardPage4.Controls.Add(Me.Frame1)
        Me.WizardPage4.Controls.Add(Me.pIndietro4)
        Me.WizardPage4.Location = New System.Drawing.Point(2, 2)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.Size = New System.Drawing.Size(978, 435)
        Me.WizardPage4.Style = BrariZa.WizardPageStyle.Senza
        Me.WizardPage4.TabIndex = 17
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.AllegoDistinta)
        Me.Frame2.Controls.Add(Me.ArcDoc1)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.ContoBanca)
        Me.Frame2.Controls.Add(Me.Causale)
        Me.Frame2.Controls.Add(Me.Dt)
        Me.Frame2.Controls.Add(Me.Descrizione)
        Me.Frame2.Controls.Add(Me.AnnoX)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(244, 42)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(639, 190)
        Me.Frame2.TabIndex = 514
        Me.Frame2.zCaption = "dati per registrazione contabile"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'AllegoDistinta
        '
        Me.AllegoDistinta.BackColor = System.Drawing.Color.Transparent
        Me.AllegoDistinta.Location = New System.Drawing.Point(448, 19)
        Me.AllegoDistinta.Name = "AllegoDistinta"
        Me.AllegoDistinta.Size = New System.Drawing.Size(110, 54)
        Me.AllegoDistinta.TabIndex = 327
        Me.AllegoDistinta.Value = ""
        Me.AllegoDistinta.zAllineaDx = False
        Me.AllegoDistinta.zCaption = "Allego la distinta alla registrazione contabile"
        Me.AllegoDistinta.zColoreBlu = False
        Me.AllegoDistinta.zDimensione = BrariZa.Varie.Dimensioni.check
        Me.AllegoDistinta.zLunLabel = 120
        Me.AllegoDistinta.zMaiuscolo = False
        Me.AllegoDistinta.zMaxDecimali = -1
        Me.AllegoDistinta.zMaxLength = 16
        Me.AllegoDistinta.zMultiLine = False
        Me.AllegoDistinta.zNomeCampoField = Nothing
        Me.AllegoDistinta.zNumDecimali = 2
        Me.AllegoDistinta.zPriorita = 0
        Me.AllegoDistinta.zRsData = ""
        Me.AllegoDistinta.zTipo = GetType(Boolean)
        Me.AllegoDistinta.zToolTipDescrizione = Nothing
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Enabled = False
        Me.ArcDoc1.Location = New System.Drawing.Point(560, 21)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 325
        Me.ArcDoc1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 38)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "descrizione aggiuntiva"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.g
        '
        'ContoBanca
        '
        Me.ContoBanca.BackColor = System.Drawing.Color.Transparent
        Me.ContoBanca.Location = New System.Drawing.Point(3, 110)
        Me.ContoBanca.Name = "ContoBanca"
        Me.ContoBanca.Size = New System.Drawing.Size(503, 23)
        Me.ContoBanca.TabIndex = 110
        Me.ContoBanca.Value = ""
        Me.ContoBanca.zAllineaDx = False
        Me.ContoBanca.zCaption = "Contropartita banca"
        Me.ContoBanca.zColoreBlu = False
        Me.ContoBanca.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.ContoBanca.zEsceAncheSeNonEsiste = False
        Me.ContoBanca.zEventoBinocolo = True
        Me.ContoBanca.zINIfile = ""
        Me.ContoBanca.zLunCod = 80
        Me.ContoBanca.zLunLabel = 100
        Me.ContoBanca.zMaiuscolo = True
        Me.ContoBanca.zMaxLength = 32767
        Me.ContoBanca.zNomeCampoDescr = "Descrizione1"
        Me.ContoBanca.zNomeCampoDescr1 = ""
        Me.ContoBanca.zNomeCampoField = ""
        Me.ContoBanca.zNomeCampoIngresso = "cod"
        Me.ContoBanca.zObbligatorio = False
        Me.ContoBanca.zOrderBy = "cod"
        Me.ContoBanca.zOrdineDescrescente = False
        Me.ContoBanca.zPriorita = 0
        Me.ContoBanca.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoBanca.zRsData = "TaInte"
        Me.ContoBanca.zSt = Nothing
        Me.ContoBanca.zTipo = GetType(String)
        Me.ContoBanca.zTitolo = ""
        Me.ContoBanca.zToolTipDescrizione = Nothing
        Me.ContoBanca.zTrePt = True
        '
        'Causale
        '
        Me.Causale.BackColor = System.Drawing.Color.Transparent
        Me.Causale.Location = New System.Drawing.Point(3, 78)
        Me.Causale.Name = "Causale"
        Me.Causale.Size = New System.Drawing.Size(506, 23)
        Me.Causale.TabIndex = 111
        Me.Causale.Value = ""
        Me.Causale.zAllineaDx = False
        Me.Causale.zCaption = "Causale"
        Me.Causale.zColoreBlu = False
        Me.Causale.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.Causale.zEsceAncheSeNonEsiste = False
        Me.Causale.zEventoBinocolo = False
        Me.Causale.zINIfile = ""
        Me.Causale.zLunCod = 60
        Me.Causale.zLunLabel = 100
        Me.Causale.zMaiuscolo = True
        Me.Causale.zMaxLength = 32767
        Me.Causale.zNomeCampoDescr = "Descrizione"
        Me.Causale.zNomeCampoDescr1 = ""
        Me.Causale.zNomeCampoField = ""
        Me.Causale.zNomeCampoIngresso = "Cod"
        Me.Causale.zObbligatorio = False
        Me.Causale.zOrderBy = "Cod"
        Me.Causale.zOrdineDescrescente = False
        Me.Causale.zPriorita = 0
        Me.Causale.zRecordSource = "select * from causaliArt"
        Me.Causale.zRsData = "TaInte"
        Me.Causale.zSt = Nothing
        Me.Causale.zTipo = GetType(String)
        Me.Causale.zTitolo = ""
        Me.Causale.zToolTipDescrizione = Nothing
        Me.Causale.zTrePt = True
        '
        'Dt
        '
        Me.Dt.BackColor = System.Drawing.Color.Transparent
        Me.Dt.Location = New System.Drawing.Point(3, 48)
        Me.Dt.Name = "Dt"
        Me.Dt.Size = New System.Drawing.Size(156, 24)
        Me.Dt.TabIndex = 119
        Me.Dt.Value = ""
        Me.Dt.zAllineaDx = False
        Me.Dt.zCaption = "Data Registrazione"
        Me.Dt.zColoreBlu = False
        Me.Dt.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.Dt.zLunLabel = 100
        Me.Dt.zMaiuscolo = False
        Me.Dt.zMaxDecimali = -1
        Me.Dt.zMaxLength = 32767
        Me.Dt.zMultiLine = False
        Me.Dt.zNomeCampoField = "Dt"
        Me.Dt.zNumDecimali = 0
        Me.Dt.zPriorita = 0
        Me.Dt.zRsData = ""
        Me.Dt.zTipo = GetType(Date)
        Me.Dt.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(104, 139)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(294, 42)
        Me.Descrizione.TabIndex = 117
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.Descrizione.zLunLabel = 0
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = ""
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(3, 21)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(167, 23)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 100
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
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.nDistinta)
        Me.Frame1.Controls.Add(Me.Sfoglia)
        Me.Frame1.Controls.Add(Me.Cartella)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(244, 250)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(639, 89)
        Me.Frame1.TabIndex = 547
        Me.Frame1.zCaption = "Cartella di salvataggio file da caricare sul portale della banca"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'nDistinta
        '
        Me.nDistinta.BackColor = System.Drawing.Color.Transparent
        Me.nDistinta.Enabled = False
        Me.nDistinta.Location = New System.Drawing.Point(21, 48)
        Me.nDistinta.Name = "nDistinta"
        Me.nDistinta.Size = New System.Drawing.Size(175, 24)
        Me.nDistinta.TabIndex = 521
        Me.nDistinta.Value = ""
        Me.nDistinta.zAllineaDx = False
        Me.nDistinta.zCaption = "Numero distinta"
        Me.nDistinta.zColoreBlu = False
        Me.nDistinta.zDimensione = BrariZa.Varie.Dimensioni.g
        Me.nDistinta.zLunLabel = 120
        Me.nDistinta.zMaiuscolo = False
        Me.nDistinta.zMaxDecimali = -1
        Me.nDistinta.zMaxLength = 32767
        Me.nDistinta.zMultiLine = False
        Me.nDistinta.zNomeCampoField = "Dt"
        Me.nDistinta.zNumDecimali = 0
        Me.nDistinta.zPriorita = 0
        Me.nDistinta.zRsData = ""
        Me.nDistinta.zTipo = GetType(Short)
        Me.nDistinta.zToolTipDescrizione = Nothing
        '
        'Sfoglia
        '
        Me.Sfoglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sfoglia.Location = New System.Drawing.Point(498, 20)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(60, 24)
        Me.Sfoglia.TabIndex = 520
        Me.Sfoglia.Text = "Sfoglia"
        Me.Sfoglia.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Sfoglia.UseVisualStyleBackColor = True
        '
        'Cartella
        '
        Me.Cartella.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cartella.Location = New System.Drawing.Point(21, 20)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.Size = New System.Drawing.Size(471, 22)
        Me.Cartella.TabIndex = 519
        Me.Cartella.Text = "C:\TI2"
        '
        'WizardPage2
        '
        Me.WizardPage2.Controls.Add(Me.pAvantiInsMan)
        Me.WizardPage2.Controls.Add(Me.TotImporto1)
        Me.WizardPage2.Controls.Add(Me.Pindietro2)
        Me.WizardPage2.Controls.Add(Me.pDeselezTutto)
        Me.WizardPage2.Controls.Add(Me.pAvanti2)
        Me.WizardPage2.Controls.Add(Me.pSelezTutto)
        Me.WizardPage2.Controls.Add(Me.CkRaggruppo)
        Me.WizardPage2.Controls.Add(Me.Label6)
        Me.WizardPage2.Controls.Add(Me.Label4)
        Me.WizardPage2.Controls.Add(Me.GrigliaRiba)
        Me.WizardPage2.Location = New System.Drawing.Point(2, 2)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(978, 435)
        Me.WizardPage2.Style = BrariZa.WizardPageStyle.Senza
        Me.WizardPage2.TabIndex = 15
        '
        'pDeselezTutto
        '
        Me.pDeselezTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDeselezTutto.ForeColor = System.Drawing.Color.Blue
        Me.pDeselezTutto.Location = New System.Drawing.Point(398, 346)
        Me.pDeselezTutto.Name = "pDeselezTutto"
        Me.pDeselezTutto.Size = New System.Drawing.Size(120, 25)
        Me.pDeselezTutto.TabIndex = 548
        Me.pDeselezTutto.Text = "Deseleziona tutto"
        Me.pDeselezTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pDeselezTutto.UseVisualStyleBackColor = True
        '
        'pSelezTutto
        '
        Me.pSelezTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezTutto.ForeColor = System.Drawing.Color.Blue
        Me.pSelezTutto.Location = New System.Drawing.Point(280, 346)
        Me.pSelezTutto.Name = "pSelezTutto"
        Me.pSelezTutto.Size = New System.Drawing.Size(112, 25)
        Me.pSelezTutto.TabIndex = 547
        Me.pSelezTutto.Text = "Seleziona tutto"
        Me.pSelezTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSelezTutto.UseVisualStyleBackColor = True
        '
        'CkRaggruppo
        '
        Me.CkRaggruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkRaggruppo.Location = New System.Drawing.Point(538, 341)
        Me.CkRaggruppo.Name = "CkRaggruppo"
        Me.CkRaggruppo.Size = New System.Drawing.Size(111, 37)
        Me.CkRaggruppo.TabIndex = 521
        Me.CkRaggruppo.Text = "Raggruppo per soggetto"
        Me.CkRaggruppo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(14, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 18)
        Me.Label6.TabIndex = 546
        Me.Label6.Text = "Selezione Scadenze"
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.DtCreaz)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.Controls.Add(Me.OptRiba)
        Me.WizardPage1.Controls.Add(Me.OptBonif)
        Me.WizardPage1.Controls.Add(Me.AaDataSc)
        Me.WizardPage1.Controls.Add(Me.Banca)
        Me.WizardPage1.Controls.Add(Me.DaDataSc)
        Me.WizardPage1.Controls.Add(Me.pAvanti1)
        Me.WizardPage1.Location = New System.Drawing.Point(2, 2)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(978, 435)
        Me.WizardPage1.Style = BrariZa.WizardPageStyle.Senza
        Me.WizardPage1.TabIndex = 14
        '
        'DtCreaz
        '
        Me.DtCreaz.BackColor = System.Drawing.Color.Transparent
        Me.DtCreaz.Location = New System.Drawing.Point(446, 173)
        Me.DtCreaz.Name = "DtCreaz"
        Me.DtCreaz.Size = New System.Drawing.Size(225, 24)
        Me.DtCreaz.TabIndex = 552
        Me.DtCreaz.Value = ""
        Me.DtCreaz.zAllineaDx = False
        Me.DtCreaz.zCaption = "Data creazione distinta"
        Me.DtCreaz.zColoreBlu = False
        Me.DtCreaz.zDimensione = BrariZa.Varie.Dimensioni.m
        Me.DtCreaz.zLunLabel = 160
        Me.DtCreaz.zMaiuscolo = False
        Me.DtCreaz.zMaxDecimali = -1
        Me.DtCreaz.zMaxLength = 32767
        Me.DtCreaz.zMultiLine = False
        Me.DtCreaz.zNomeCampoField = "Dt"
        Me.DtCreaz.zNumDecimali = 0
        Me.DtCreaz.zPriorita = 0
        Me.DtCreaz.zRsData = ""
        Me.DtCreaz.zTipo = GetType(Date)
        Me.DtCreaz.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(16, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(394, 327)
        Me.Label2.TabIndex = 551
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AaDataSc
        '
        Me.AaDataSc.BackColor = System.Drawing.Color.Transparent
        Me.AaDataSc.Location = New System.Drawing.Point(630, 212)
        Me.AaDataSc.Name = "AaDataSc"
        Me.AaDataSc.Size = New System.Drawing.Size(73, 23)
        Me.AaDataSc.TabIndex = 550
        Me.AaDataSc.Value = ""
        Me.AaDataSc.zAllineaDx = False
        Me.AaDataSc.zCaption = "al"
        Me.AaDataSc.zColoreBlu = False
        Me.AaDataSc.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.AaDataSc.zLunLabel = 15
        Me.AaDataSc.zMaiuscolo = False
        Me.AaDataSc.zMaxDecimali = -1
        Me.AaDataSc.zMaxLength = 32767
        Me.AaDataSc.zMultiLine = False
        Me.AaDataSc.zNomeCampoField = "Dt"
        Me.AaDataSc.zNumDecimali = 0
        Me.AaDataSc.zPriorita = 0
        Me.AaDataSc.zRsData = ""
        Me.AaDataSc.zTipo = GetType(Date)
        Me.AaDataSc.zToolTipDescrizione = Nothing
        '
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(446, 139)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(487, 24)
        Me.Banca.TabIndex = 546
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "Banca presentazione"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.m
        Me.Banca.zEsceAncheSeNonEsiste = False
        Me.Banca.zEventoBinocolo = False
        Me.Banca.zINIfile = ""
        Me.Banca.zLunCod = 60
        Me.Banca.zLunLabel = 160
        Me.Banca.zMaiuscolo = True
        Me.Banca.zMaxLength = 32767
        Me.Banca.zNomeCampoDescr = "Descrizione"
        Me.Banca.zNomeCampoDescr1 = ""
        Me.Banca.zNomeCampoField = ""
        Me.Banca.zNomeCampoIngresso = "Cod"
        Me.Banca.zObbligatorio = False
        Me.Banca.zOrderBy = "Cod"
        Me.Banca.zOrdineDescrescente = False
        Me.Banca.zPriorita = 0
        Me.Banca.zRecordSource = "select * from zbanche"
        Me.Banca.zRsData = ""
        Me.Banca.zSt = Nothing
        Me.Banca.zTipo = GetType(String)
        Me.Banca.zTitolo = ""
        Me.Banca.zToolTipDescrizione = Nothing
        Me.Banca.zTrePt = False
        '
        'DaDataSc
        '
        Me.DaDataSc.BackColor = System.Drawing.Color.Transparent
        Me.DaDataSc.Location = New System.Drawing.Point(503, 212)
        Me.DaDataSc.Name = "DaDataSc"
        Me.DaDataSc.Size = New System.Drawing.Size(126, 23)
        Me.DaDataSc.TabIndex = 549
        Me.DaDataSc.Value = ""
        Me.DaDataSc.zAllineaDx = False
        Me.DaDataSc.zCaption = "Scadenze dal"
        Me.DaDataSc.zColoreBlu = False
        Me.DaDataSc.zDimensione = BrariZa.Varie.Dimensioni.p
        Me.DaDataSc.zLunLabel = 70
        Me.DaDataSc.zMaiuscolo = False
        Me.DaDataSc.zMaxDecimali = -1
        Me.DaDataSc.zMaxLength = 32767
        Me.DaDataSc.zMultiLine = False
        Me.DaDataSc.zNomeCampoField = "Dt"
        Me.DaDataSc.zNumDecimali = 0
        Me.DaDataSc.zPriorita = 0
        Me.DaDataSc.zRsData = ""
        Me.DaDataSc.zTipo = GetType(Date)
        Me.DaDataSc.zToolTipDescrizione = Nothing
        '
        'pAvantiInsMan
        '
        Me.pAvantiInsMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAvantiInsMan.ForeColor = System.Drawing.Color.Blue
        Me.pAvantiInsMan.Location = New System.Drawing.Point(839, 379)
        Me.pAvantiInsMan.Name = "pAvantiInsMan"
        Me.pAvantiInsMan.Size = New System.Drawing.Size(122, 43)
        Me.pAvantiInsMan.TabIndex = 551
        Me.pAvantiInsMan.Text = "Inserimento manuale scadenze"
        Me.pAvantiInsMan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pAvantiInsMan.UseVisualStyleBackColor = True
        '
        'WinRibaNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 502)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.Wizard1)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "WinRibaNew"
        Me.Text = "WinRiba - Creazione files disposizioni di incasso RiBa e Bonifici"
        Me.Wizard1.ResumeLayout(False)
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage3.PerformLayout()
        Me.FrameRiga.ResumeLayout(False)
        Me.FrameRiga.PerformLayout()
        Me.WizardPage4.ResumeLayout(False)
        Me.WizardPage4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
