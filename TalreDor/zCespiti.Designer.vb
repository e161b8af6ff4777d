Partial Class zCespiti
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCespiti))
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.LabelOperazAutomInCorso = New BrariZa.Label(Me.components)
        Me.Frame5 = New BrariZa.Frame()
        Me.pEliminaQuote = New System.Windows.Forms.Button()
        Me.AnnoEliminAut = New BrariZa.iDatiText()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.Frame4 = New BrariZa.Frame()
        Me.pCalocoAutoQuote = New System.Windows.Forms.Button()
        Me.OptSimulata = New System.Windows.Forms.RadioButton()
        Me.OptDefinitiva = New System.Windows.Forms.RadioButton()
        Me.AnnoCalcAut = New BrariZa.iDatiText()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Frame2 = New BrariZa.Frame()
        Me.LabelUltAnno = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FrameImpostazioniCespiti = New BrariZa.Frame()
        Me.PConfermaImpostazioniCespiti = New BrariZa.Bottone(Me.components)
        Me.CodificaAutoCespitiLunCod = New BrariZa.iDatiText()
        Me.CodificaAutoCespiti = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.LabelDescrizioneInDettaglio = New BrariZa.LabelMultiLine()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Dismesso = New BrariZa.iDatiText()
        Me.DescrizioneEstesa = New BrariZa.iDatiText()
        Me.AmmCompl = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CeRival = New BrariZa.iDatiText()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Anno100 = New BrariZa.iDatiText()
        Me.Anno200 = New BrariZa.iDatiText()
        Me.Err = New BrariZa.iDatiText()
        Me.Anno300 = New BrariZa.iDatiText()
        Me.Anno390 = New BrariZa.iDatiText()
        Me.Anno400 = New BrariZa.iDatiText()
        Me.Anno500 = New BrariZa.iDatiText()
        Me.UltAnno = New BrariZa.iDatiText()
        Me.Costo = New BrariZa.iDatiText()
        Me.Residuo = New BrariZa.iDatiText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pEliminaTutteLeRighe = New BrariZa.Bottone(Me.components)
        Me.FrameRigaX = New BrariZa.Frame()
        Me.ImportoAgFisc = New BrariZa.iDatiText()
        Me.StornoCostoStorico = New BrariZa.iDatiText()
        Me.Importo = New BrariZa.iDatiText()
        Me.pChiudiRigaX = New BrariZa.Bottone(Me.components)
        Me.Posi = New BrariZa.iDatiText()
        Me.AnnoRiga = New BrariZa.iDatiText()
        Me.Estremi = New BrariZa.iDatiText()
        Me.PanelImporto400 = New System.Windows.Forms.Panel()
        Me.Importo400 = New BrariZa.iDatiText()
        Me.pCalcolaImporto = New BrariZa.Bottone(Me.components)
        Me.Perc = New BrariZa.iDatiText()
        Me.LabelIstruzRiga = New BrariZa.LabelMultiLine()
        Me.StornoFondoDismParz = New BrariZa.iDatiText()
        Me.DescrAgg = New BrariZa.iDatiText()
        Me.Causale = New BrariZa.Rt()
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.ImportoAltro = New BrariZa.iDatiText()
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.PercAgFisc = New BrariZa.iDatiText()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.DataEntrInFunz = New BrariZa.iDatiText()
        Me.GrigliaRigheX = New BrariZa.GrigliaX()
        Me.NoAmm = New BrariZa.iDatiText()
        Me.TipoAgFisc = New BrariZa.iDatiText()
        Me.Cdc = New BrariZa.iDatiText()
        Me.PSchedaAmmortamento = New System.Windows.Forms.Button()
        Me.Categoria = New BrariZa.Rt()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.GrigliaSkCesp = New BrariZa.GrigliaX()
        Me.Conto = New BrariZa.Rt()
        Me.CausaleArt = New BrariZa.Rt()
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.McHelp3 = New BrariZa.McHelp()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameImpostazioniCespiti.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.PanelImporto400.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Tag"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tag"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(974, 678)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.LabelOperazAutomInCorso)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.Frame4)
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.FrameImpostazioniCespiti)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(970, 655)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'LabelOperazAutomInCorso
        '
        Me.LabelOperazAutomInCorso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelOperazAutomInCorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelOperazAutomInCorso.ForeColor = System.Drawing.Color.Red
        Me.LabelOperazAutomInCorso.Location = New System.Drawing.Point(415, 399)
        Me.LabelOperazAutomInCorso.Name = "LabelOperazAutomInCorso"
        Me.LabelOperazAutomInCorso.Size = New System.Drawing.Size(320, 37)
        Me.LabelOperazAutomInCorso.TabIndex = 39
        Me.LabelOperazAutomInCorso.Text = "calcolo quote ammortamento in corso ..."
        Me.LabelOperazAutomInCorso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelOperazAutomInCorso.Visible = False
        Me.LabelOperazAutomInCorso.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.pEliminaQuote)
        Me.Frame5.Controls.Add(Me.AnnoEliminAut)
        Me.Frame5.Controls.Add(Me.LabelMultiLine3)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(691, 440)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(274, 146)
        Me.Frame5.TabIndex = 535
        Me.Frame5.zCaption = "Eliminazione automatica quote amm.to"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'pEliminaQuote
        '
        Me.pEliminaQuote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEliminaQuote.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaQuote.Location = New System.Drawing.Point(153, 95)
        Me.pEliminaQuote.Name = "pEliminaQuote"
        Me.pEliminaQuote.Size = New System.Drawing.Size(90, 27)
        Me.pEliminaQuote.TabIndex = 14
        Me.pEliminaQuote.Text = "Conferma"
        Me.pEliminaQuote.UseVisualStyleBackColor = True
        '
        'AnnoEliminAut
        '
        Me.AnnoEliminAut.BackColor = System.Drawing.Color.Transparent
        Me.AnnoEliminAut.Location = New System.Drawing.Point(33, 99)
        Me.AnnoEliminAut.Name = "AnnoEliminAut"
        Me.AnnoEliminAut.Size = New System.Drawing.Size(88, 23)
        Me.AnnoEliminAut.TabIndex = 13
        Me.AnnoEliminAut.Value = ""
        Me.AnnoEliminAut.zAllineaDx = False
        Me.AnnoEliminAut.zCaption = "Anno"
        Me.AnnoEliminAut.zColoreBlu = False
        Me.AnnoEliminAut.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AnnoEliminAut.zLunLabel = 40
        Me.AnnoEliminAut.zMaiuscolo = False
        Me.AnnoEliminAut.zMaxDecimali = -1
        Me.AnnoEliminAut.zMaxLength = 32767
        Me.AnnoEliminAut.zMultiLine = False
        Me.AnnoEliminAut.zNomeCampoField = ""
        Me.AnnoEliminAut.zNumDecimali = 2
        Me.AnnoEliminAut.zPriorita = 0
        Me.AnnoEliminAut.zRsData = ""
        Me.AnnoEliminAut.zTipo = GetType(Short)
        Me.AnnoEliminAut.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(9, 25)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(253, 31)
        Me.LabelMultiLine3.TabIndex = 632
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.LabelMultiLine3.zText = "Elimina le 'righe' con le quote ammortamento relative all'anno selezionato."
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.pCalocoAutoQuote)
        Me.Frame4.Controls.Add(Me.OptSimulata)
        Me.Frame4.Controls.Add(Me.OptDefinitiva)
        Me.Frame4.Controls.Add(Me.AnnoCalcAut)
        Me.Frame4.Controls.Add(Me.LabelMultiLine2)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(45, 440)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(623, 146)
        Me.Frame4.TabIndex = 534
        Me.Frame4.zCaption = "Calcolo automatico quote ammortamento"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'pCalocoAutoQuote
        '
        Me.pCalocoAutoQuote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCalocoAutoQuote.ForeColor = System.Drawing.Color.Blue
        Me.pCalocoAutoQuote.Location = New System.Drawing.Point(498, 102)
        Me.pCalocoAutoQuote.Name = "pCalocoAutoQuote"
        Me.pCalocoAutoQuote.Size = New System.Drawing.Size(90, 27)
        Me.pCalocoAutoQuote.TabIndex = 9
        Me.pCalocoAutoQuote.Text = "Conferma"
        Me.pCalocoAutoQuote.UseVisualStyleBackColor = True
        '
        'OptSimulata
        '
        Me.OptSimulata.AutoSize = True
        Me.OptSimulata.Checked = True
        Me.OptSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSimulata.Location = New System.Drawing.Point(361, 97)
        Me.OptSimulata.Name = "OptSimulata"
        Me.OptSimulata.Size = New System.Drawing.Size(118, 17)
        Me.OptSimulata.TabIndex = 7
        Me.OptSimulata.TabStop = True
        Me.OptSimulata.Text = "operazione simulata"
        Me.OptSimulata.UseVisualStyleBackColor = True
        '
        'OptDefinitiva
        '
        Me.OptDefinitiva.AutoSize = True
        Me.OptDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDefinitiva.Location = New System.Drawing.Point(362, 112)
        Me.OptDefinitiva.Name = "OptDefinitiva"
        Me.OptDefinitiva.Size = New System.Drawing.Size(122, 17)
        Me.OptDefinitiva.TabIndex = 8
        Me.OptDefinitiva.Text = "operazione definitiva"
        Me.OptDefinitiva.UseVisualStyleBackColor = True
        '
        'AnnoCalcAut
        '
        Me.AnnoCalcAut.BackColor = System.Drawing.Color.Transparent
        Me.AnnoCalcAut.Location = New System.Drawing.Point(261, 102)
        Me.AnnoCalcAut.Name = "AnnoCalcAut"
        Me.AnnoCalcAut.Size = New System.Drawing.Size(88, 23)
        Me.AnnoCalcAut.TabIndex = 6
        Me.AnnoCalcAut.Value = ""
        Me.AnnoCalcAut.zAllineaDx = False
        Me.AnnoCalcAut.zCaption = "Anno"
        Me.AnnoCalcAut.zColoreBlu = False
        Me.AnnoCalcAut.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AnnoCalcAut.zLunLabel = 40
        Me.AnnoCalcAut.zMaiuscolo = False
        Me.AnnoCalcAut.zMaxDecimali = -1
        Me.AnnoCalcAut.zMaxLength = 32767
        Me.AnnoCalcAut.zMultiLine = False
        Me.AnnoCalcAut.zNomeCampoField = ""
        Me.AnnoCalcAut.zNumDecimali = 2
        Me.AnnoCalcAut.zPriorita = 0
        Me.AnnoCalcAut.zRsData = ""
        Me.AnnoCalcAut.zTipo = GetType(Short)
        Me.AnnoCalcAut.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(9, 17)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(601, 97)
        Me.LabelMultiLine2.TabIndex = 632
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.LabelMultiLine2.zText = resources.GetString("LabelMultiLine2.zText")
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(544, 13)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 532
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.LabelUltAnno)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(94, 118)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(546, 65)
        Me.Frame2.TabIndex = 533
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'LabelUltAnno
        '
        Me.LabelUltAnno.AutoSize = True
        Me.LabelUltAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUltAnno.Location = New System.Drawing.Point(407, 38)
        Me.LabelUltAnno.Name = "LabelUltAnno"
        Me.LabelUltAnno.Size = New System.Drawing.Size(101, 16)
        Me.LabelUltAnno.TabIndex = 531
        Me.LabelUltAnno.Text = "LabelUltAnno"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(509, 48)
        Me.Label3.TabIndex = 530
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'FrameImpostazioniCespiti
        '
        Me.FrameImpostazioniCespiti.Controls.Add(Me.PConfermaImpostazioniCespiti)
        Me.FrameImpostazioniCespiti.Controls.Add(Me.CodificaAutoCespitiLunCod)
        Me.FrameImpostazioniCespiti.Controls.Add(Me.CodificaAutoCespiti)
        Me.FrameImpostazioniCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniCespiti.Location = New System.Drawing.Point(45, 594)
        Me.FrameImpostazioniCespiti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImpostazioniCespiti.Name = "FrameImpostazioniCespiti"
        Me.FrameImpostazioniCespiti.Size = New System.Drawing.Size(443, 43)
        Me.FrameImpostazioniCespiti.TabIndex = 61
        Me.FrameImpostazioniCespiti.zCaption = "Impostazioni"
        Me.FrameImpostazioniCespiti.zColore = System.Drawing.Color.Transparent
        Me.FrameImpostazioniCespiti.zColoreLabel = System.Drawing.Color.SlateGray
        Me.FrameImpostazioniCespiti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniCespiti.zSpessoreBordo = 1
        Me.FrameImpostazioniCespiti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImpostazioniCespiti.zTred = False
        '
        'PConfermaImpostazioniCespiti
        '
        Me.PConfermaImpostazioniCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PConfermaImpostazioniCespiti.ForeColor = System.Drawing.Color.Black
        Me.PConfermaImpostazioniCespiti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaImpostazioniCespiti.Location = New System.Drawing.Point(294, 11)
        Me.PConfermaImpostazioniCespiti.Name = "PConfermaImpostazioniCespiti"
        Me.PConfermaImpostazioniCespiti.Size = New System.Drawing.Size(136, 23)
        Me.PConfermaImpostazioniCespiti.TabIndex = 12
        Me.PConfermaImpostazioniCespiti.Text = "conferma impostazoni"
        Me.PConfermaImpostazioniCespiti.UseVisualStyleBackColor = True
        Me.PConfermaImpostazioniCespiti.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PConfermaImpostazioniCespiti.zTred = False
        '
        'CodificaAutoCespitiLunCod
        '
        Me.CodificaAutoCespitiLunCod.BackColor = System.Drawing.Color.Transparent
        Me.CodificaAutoCespitiLunCod.Location = New System.Drawing.Point(158, 14)
        Me.CodificaAutoCespitiLunCod.Name = "CodificaAutoCespitiLunCod"
        Me.CodificaAutoCespitiLunCod.Size = New System.Drawing.Size(130, 20)
        Me.CodificaAutoCespitiLunCod.TabIndex = 11
        Me.CodificaAutoCespitiLunCod.Value = ""
        Me.CodificaAutoCespitiLunCod.zAllineaDx = True
        Me.CodificaAutoCespitiLunCod.zCaption = "lunghezza codice"
        Me.CodificaAutoCespitiLunCod.zColoreBlu = False
        Me.CodificaAutoCespitiLunCod.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CodificaAutoCespitiLunCod.zLunLabel = 100
        Me.CodificaAutoCespitiLunCod.zMaiuscolo = False
        Me.CodificaAutoCespitiLunCod.zMaxDecimali = -1
        Me.CodificaAutoCespitiLunCod.zMaxLength = 32767
        Me.CodificaAutoCespitiLunCod.zMultiLine = False
        Me.CodificaAutoCespitiLunCod.zNomeCampoField = Nothing
        Me.CodificaAutoCespitiLunCod.zNumDecimali = 2
        Me.CodificaAutoCespitiLunCod.zPriorita = 0
        Me.CodificaAutoCespitiLunCod.zRsData = ""
        Me.CodificaAutoCespitiLunCod.zTipo = GetType(Short)
        Me.CodificaAutoCespitiLunCod.zToolTipDescrizione = Nothing
        '
        'CodificaAutoCespiti
        '
        Me.CodificaAutoCespiti.BackColor = System.Drawing.Color.Transparent
        Me.CodificaAutoCespiti.Location = New System.Drawing.Point(10, 12)
        Me.CodificaAutoCespiti.Name = "CodificaAutoCespiti"
        Me.CodificaAutoCespiti.Size = New System.Drawing.Size(236, 23)
        Me.CodificaAutoCespiti.TabIndex = 10
        Me.CodificaAutoCespiti.Value = ""
        Me.CodificaAutoCespiti.zAllineaDx = False
        Me.CodificaAutoCespiti.zCaption = "Codifica automatica cespiti"
        Me.CodificaAutoCespiti.zColoreBlu = False
        Me.CodificaAutoCespiti.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CodificaAutoCespiti.zLunLabel = 100
        Me.CodificaAutoCespiti.zMaiuscolo = False
        Me.CodificaAutoCespiti.zMaxDecimali = -1
        Me.CodificaAutoCespiti.zMaxLength = 32767
        Me.CodificaAutoCespiti.zMultiLine = False
        Me.CodificaAutoCespiti.zNomeCampoField = Nothing
        Me.CodificaAutoCespiti.zNumDecimali = 2
        Me.CodificaAutoCespiti.zPriorita = 0
        Me.CodificaAutoCespiti.zRsData = ""
        Me.CodificaAutoCespiti.zTipo = GetType(Boolean)
        Me.CodificaAutoCespiti.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(32, 42)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(434, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.McHelp1.zFileDaAprire = "zCespiti-McHelp.html"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 207)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(623, 70)
        Me.Frame1.TabIndex = 2
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(21, 21)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.LabelDescrizioneInDettaglio)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(45, 297)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(623, 124)
        Me.Frame3.TabIndex = 4
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'LabelDescrizioneInDettaglio
        '
        Me.LabelDescrizioneInDettaglio.ForeColor = System.Drawing.Color.Black
        Me.LabelDescrizioneInDettaglio.Location = New System.Drawing.Point(262, 40)
        Me.LabelDescrizioneInDettaglio.Name = "LabelDescrizioneInDettaglio"
        Me.LabelDescrizioneInDettaglio.Size = New System.Drawing.Size(354, 77)
        Me.LabelDescrizioneInDettaglio.TabIndex = 90
        Me.LabelDescrizioneInDettaglio.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDescrizioneInDettaglio.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelDescrizioneInDettaglio.zText = "LabelDescrizioneInDettaglio"
        Me.LabelDescrizioneInDettaglio.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(21, 40)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 5
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(21, 9)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(595, 24)
        Me.Rt1.TabIndex = 4
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 130
        Me.Rt1.zLunLabel = 90
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(970, 655)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(811, 619)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 124
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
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
        Me.PConferma.Location = New System.Drawing.Point(719, 620)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 123
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(5, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(961, 632)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Dismesso)
        Me.TabDati1.Controls.Add(Me.DescrizioneEstesa)
        Me.TabDati1.Controls.Add(Me.AmmCompl)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Panel1)
        Me.TabDati1.Controls.Add(Me.pEliminaTutteLeRighe)
        Me.TabDati1.Controls.Add(Me.FrameRigaX)
        Me.TabDati1.Controls.Add(Me.PNuovaRigaX)
        Me.TabDati1.Controls.Add(Me.PercAgFisc)
        Me.TabDati1.Controls.Add(Me.LabelMultiLine1)
        Me.TabDati1.Controls.Add(Me.DataEntrInFunz)
        Me.TabDati1.Controls.Add(Me.GrigliaRigheX)
        Me.TabDati1.Controls.Add(Me.NoAmm)
        Me.TabDati1.Controls.Add(Me.TipoAgFisc)
        Me.TabDati1.Controls.Add(Me.Cdc)
        Me.TabDati1.Controls.Add(Me.PSchedaAmmortamento)
        Me.TabDati1.Controls.Add(Me.Categoria)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.GrigliaSkCesp)
        Me.TabDati1.Controls.Add(Me.Conto)
        Me.TabDati1.Controls.Add(Me.CausaleArt)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(957, 609)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'Dismesso
        '
        Me.Dismesso.BackColor = System.Drawing.Color.Transparent
        Me.Dismesso.Enabled = False
        Me.Dismesso.Location = New System.Drawing.Point(762, 118)
        Me.Dismesso.Name = "Dismesso"
        Me.Dismesso.Size = New System.Drawing.Size(73, 21)
        Me.Dismesso.TabIndex = 129
        Me.Dismesso.Value = ""
        Me.Dismesso.zAllineaDx = False
        Me.Dismesso.zCaption = "Dismesso"
        Me.Dismesso.zColoreBlu = False
        Me.Dismesso.zDimensione = BrariZa.Varie.Dimensioni.Minuscola
        Me.Dismesso.zLunLabel = 110
        Me.Dismesso.zMaiuscolo = False
        Me.Dismesso.zMaxDecimali = -1
        Me.Dismesso.zMaxLength = 32767
        Me.Dismesso.zMultiLine = False
        Me.Dismesso.zNomeCampoField = Nothing
        Me.Dismesso.zNumDecimali = 2
        Me.Dismesso.zPriorita = 0
        Me.Dismesso.zRsData = "TaInte"
        Me.Dismesso.zTipo = GetType(Boolean)
        Me.Dismesso.zToolTipDescrizione = Nothing
        '
        'DescrizioneEstesa
        '
        Me.DescrizioneEstesa.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneEstesa.Location = New System.Drawing.Point(618, 49)
        Me.DescrizioneEstesa.Name = "DescrizioneEstesa"
        Me.DescrizioneEstesa.Size = New System.Drawing.Size(331, 58)
        Me.DescrizioneEstesa.TabIndex = 103
        Me.DescrizioneEstesa.Value = ""
        Me.DescrizioneEstesa.zAllineaDx = False
        Me.DescrizioneEstesa.zCaption = "Descrizione estesa"
        Me.DescrizioneEstesa.zColoreBlu = False
        Me.DescrizioneEstesa.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DescrizioneEstesa.zLunLabel = 60
        Me.DescrizioneEstesa.zMaiuscolo = False
        Me.DescrizioneEstesa.zMaxDecimali = -1
        Me.DescrizioneEstesa.zMaxLength = 32767
        Me.DescrizioneEstesa.zMultiLine = True
        Me.DescrizioneEstesa.zNomeCampoField = Nothing
        Me.DescrizioneEstesa.zNumDecimali = 0
        Me.DescrizioneEstesa.zPriorita = 0
        Me.DescrizioneEstesa.zRsData = "TaInte"
        Me.DescrizioneEstesa.zTipo = GetType(String)
        Me.DescrizioneEstesa.zToolTipDescrizione = Nothing
        '
        'AmmCompl
        '
        Me.AmmCompl.BackColor = System.Drawing.Color.Transparent
        Me.AmmCompl.Enabled = False
        Me.AmmCompl.Location = New System.Drawing.Point(583, 118)
        Me.AmmCompl.Name = "AmmCompl"
        Me.AmmCompl.Size = New System.Drawing.Size(165, 21)
        Me.AmmCompl.TabIndex = 128
        Me.AmmCompl.Value = ""
        Me.AmmCompl.zAllineaDx = False
        Me.AmmCompl.zCaption = "Ammortamento completato"
        Me.AmmCompl.zColoreBlu = False
        Me.AmmCompl.zDimensione = BrariZa.Varie.Dimensioni.Minuscola
        Me.AmmCompl.zLunLabel = 110
        Me.AmmCompl.zMaiuscolo = False
        Me.AmmCompl.zMaxDecimali = -1
        Me.AmmCompl.zMaxLength = 32767
        Me.AmmCompl.zMultiLine = False
        Me.AmmCompl.zNomeCampoField = Nothing
        Me.AmmCompl.zNumDecimali = 2
        Me.AmmCompl.zPriorita = 0
        Me.AmmCompl.zRsData = "TaInte"
        Me.AmmCompl.zTipo = GetType(Boolean)
        Me.AmmCompl.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(97, 20)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(160, 24)
        Me.Cod.TabIndex = 100
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Cod.zLunLabel = 80
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.CeRival)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Anno100)
        Me.Panel1.Controls.Add(Me.Anno200)
        Me.Panel1.Controls.Add(Me.Err)
        Me.Panel1.Controls.Add(Me.Anno300)
        Me.Panel1.Controls.Add(Me.Anno390)
        Me.Panel1.Controls.Add(Me.Anno400)
        Me.Panel1.Controls.Add(Me.Anno500)
        Me.Panel1.Controls.Add(Me.UltAnno)
        Me.Panel1.Controls.Add(Me.Costo)
        Me.Panel1.Controls.Add(Me.Residuo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(850, 227)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(113, 272)
        Me.Panel1.TabIndex = 243
        '
        'CeRival
        '
        Me.CeRival.BackColor = System.Drawing.Color.Transparent
        Me.CeRival.Enabled = False
        Me.CeRival.Location = New System.Drawing.Point(2, 212)
        Me.CeRival.Name = "CeRival"
        Me.CeRival.Size = New System.Drawing.Size(111, 18)
        Me.CeRival.TabIndex = 246
        Me.CeRival.Value = ""
        Me.CeRival.zAllineaDx = False
        Me.CeRival.zCaption = "Cespite rivalutato"
        Me.CeRival.zColoreBlu = False
        Me.CeRival.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.CeRival.zLunLabel = 130
        Me.CeRival.zMaiuscolo = False
        Me.CeRival.zMaxDecimali = -1
        Me.CeRival.zMaxLength = 32767
        Me.CeRival.zMultiLine = False
        Me.CeRival.zNomeCampoField = ""
        Me.CeRival.zNumDecimali = 0
        Me.CeRival.zPriorita = 0
        Me.CeRival.zRsData = ""
        Me.CeRival.zTipo = GetType(Boolean)
        Me.CeRival.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(21, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 245
        Me.Label2.Text = "dati di verifica"
        '
        'Anno100
        '
        Me.Anno100.BackColor = System.Drawing.Color.Transparent
        Me.Anno100.Enabled = False
        Me.Anno100.Location = New System.Drawing.Point(1, 38)
        Me.Anno100.Name = "Anno100"
        Me.Anno100.Size = New System.Drawing.Size(103, 20)
        Me.Anno100.TabIndex = 236
        Me.Anno100.Value = ""
        Me.Anno100.zAllineaDx = False
        Me.Anno100.zCaption = "100 costo"
        Me.Anno100.zColoreBlu = False
        Me.Anno100.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno100.zLunLabel = 75
        Me.Anno100.zMaiuscolo = False
        Me.Anno100.zMaxDecimali = -1
        Me.Anno100.zMaxLength = 32767
        Me.Anno100.zMultiLine = False
        Me.Anno100.zNomeCampoField = Nothing
        Me.Anno100.zNumDecimali = 2
        Me.Anno100.zPriorita = 0
        Me.Anno100.zRsData = "TaInte"
        Me.Anno100.zTipo = GetType(String)
        Me.Anno100.zToolTipDescrizione = Nothing
        '
        'Anno200
        '
        Me.Anno200.BackColor = System.Drawing.Color.Transparent
        Me.Anno200.Enabled = False
        Me.Anno200.Location = New System.Drawing.Point(1, 57)
        Me.Anno200.Name = "Anno200"
        Me.Anno200.Size = New System.Drawing.Size(103, 20)
        Me.Anno200.TabIndex = 238
        Me.Anno200.Value = ""
        Me.Anno200.zAllineaDx = False
        Me.Anno200.zCaption = "200 rival/sval"
        Me.Anno200.zColoreBlu = False
        Me.Anno200.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno200.zLunLabel = 75
        Me.Anno200.zMaiuscolo = False
        Me.Anno200.zMaxDecimali = -1
        Me.Anno200.zMaxLength = 32767
        Me.Anno200.zMultiLine = False
        Me.Anno200.zNomeCampoField = Nothing
        Me.Anno200.zNumDecimali = 2
        Me.Anno200.zPriorita = 0
        Me.Anno200.zRsData = "TaInte"
        Me.Anno200.zTipo = GetType(String)
        Me.Anno200.zToolTipDescrizione = Nothing
        '
        'Err
        '
        Me.Err.BackColor = System.Drawing.Color.Transparent
        Me.Err.Enabled = False
        Me.Err.Location = New System.Drawing.Point(2, 227)
        Me.Err.Name = "Err"
        Me.Err.Size = New System.Drawing.Size(111, 25)
        Me.Err.TabIndex = 244
        Me.Err.Value = ""
        Me.Err.zAllineaDx = False
        Me.Err.zCaption = "ci sono registrazioni errate"
        Me.Err.zColoreBlu = False
        Me.Err.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Err.zLunLabel = 130
        Me.Err.zMaiuscolo = False
        Me.Err.zMaxDecimali = -1
        Me.Err.zMaxLength = 32767
        Me.Err.zMultiLine = False
        Me.Err.zNomeCampoField = ""
        Me.Err.zNumDecimali = 0
        Me.Err.zPriorita = 0
        Me.Err.zRsData = "TaInte"
        Me.Err.zTipo = GetType(Boolean)
        Me.Err.zToolTipDescrizione = Nothing
        '
        'Anno300
        '
        Me.Anno300.BackColor = System.Drawing.Color.Transparent
        Me.Anno300.Enabled = False
        Me.Anno300.Location = New System.Drawing.Point(1, 76)
        Me.Anno300.Name = "Anno300"
        Me.Anno300.Size = New System.Drawing.Size(103, 20)
        Me.Anno300.TabIndex = 237
        Me.Anno300.Value = ""
        Me.Anno300.zAllineaDx = False
        Me.Anno300.zCaption = "300 dism.parz."
        Me.Anno300.zColoreBlu = False
        Me.Anno300.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno300.zLunLabel = 75
        Me.Anno300.zMaiuscolo = False
        Me.Anno300.zMaxDecimali = -1
        Me.Anno300.zMaxLength = 32767
        Me.Anno300.zMultiLine = False
        Me.Anno300.zNomeCampoField = Nothing
        Me.Anno300.zNumDecimali = 2
        Me.Anno300.zPriorita = 0
        Me.Anno300.zRsData = "TaInte"
        Me.Anno300.zTipo = GetType(String)
        Me.Anno300.zToolTipDescrizione = Nothing
        '
        'Anno390
        '
        Me.Anno390.BackColor = System.Drawing.Color.Transparent
        Me.Anno390.Enabled = False
        Me.Anno390.Location = New System.Drawing.Point(1, 95)
        Me.Anno390.Name = "Anno390"
        Me.Anno390.Size = New System.Drawing.Size(103, 20)
        Me.Anno390.TabIndex = 239
        Me.Anno390.Value = ""
        Me.Anno390.zAllineaDx = False
        Me.Anno390.zCaption = "390 amm.prec."
        Me.Anno390.zColoreBlu = False
        Me.Anno390.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno390.zLunLabel = 75
        Me.Anno390.zMaiuscolo = False
        Me.Anno390.zMaxDecimali = -1
        Me.Anno390.zMaxLength = 32767
        Me.Anno390.zMultiLine = False
        Me.Anno390.zNomeCampoField = Nothing
        Me.Anno390.zNumDecimali = 2
        Me.Anno390.zPriorita = 0
        Me.Anno390.zRsData = "TaInte"
        Me.Anno390.zTipo = GetType(String)
        Me.Anno390.zToolTipDescrizione = Nothing
        '
        'Anno400
        '
        Me.Anno400.BackColor = System.Drawing.Color.Transparent
        Me.Anno400.Enabled = False
        Me.Anno400.Location = New System.Drawing.Point(1, 114)
        Me.Anno400.Name = "Anno400"
        Me.Anno400.Size = New System.Drawing.Size(103, 20)
        Me.Anno400.TabIndex = 240
        Me.Anno400.Value = ""
        Me.Anno400.zAllineaDx = False
        Me.Anno400.zCaption = "400 amm.to"
        Me.Anno400.zColoreBlu = False
        Me.Anno400.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno400.zLunLabel = 75
        Me.Anno400.zMaiuscolo = False
        Me.Anno400.zMaxDecimali = -1
        Me.Anno400.zMaxLength = 32767
        Me.Anno400.zMultiLine = False
        Me.Anno400.zNomeCampoField = Nothing
        Me.Anno400.zNumDecimali = 2
        Me.Anno400.zPriorita = 0
        Me.Anno400.zRsData = "TaInte"
        Me.Anno400.zTipo = GetType(String)
        Me.Anno400.zToolTipDescrizione = Nothing
        '
        'Anno500
        '
        Me.Anno500.BackColor = System.Drawing.Color.Transparent
        Me.Anno500.Enabled = False
        Me.Anno500.Location = New System.Drawing.Point(1, 133)
        Me.Anno500.Name = "Anno500"
        Me.Anno500.Size = New System.Drawing.Size(103, 20)
        Me.Anno500.TabIndex = 241
        Me.Anno500.Value = ""
        Me.Anno500.zAllineaDx = False
        Me.Anno500.zCaption = "500 dism."
        Me.Anno500.zColoreBlu = False
        Me.Anno500.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Anno500.zLunLabel = 75
        Me.Anno500.zMaiuscolo = False
        Me.Anno500.zMaxDecimali = -1
        Me.Anno500.zMaxLength = 32767
        Me.Anno500.zMultiLine = False
        Me.Anno500.zNomeCampoField = Nothing
        Me.Anno500.zNumDecimali = 2
        Me.Anno500.zPriorita = 0
        Me.Anno500.zRsData = "TaInte"
        Me.Anno500.zTipo = GetType(String)
        Me.Anno500.zToolTipDescrizione = Nothing
        '
        'UltAnno
        '
        Me.UltAnno.BackColor = System.Drawing.Color.Transparent
        Me.UltAnno.Enabled = False
        Me.UltAnno.Location = New System.Drawing.Point(1, 152)
        Me.UltAnno.Name = "UltAnno"
        Me.UltAnno.Size = New System.Drawing.Size(103, 20)
        Me.UltAnno.TabIndex = 130
        Me.UltAnno.Value = ""
        Me.UltAnno.zAllineaDx = False
        Me.UltAnno.zCaption = "Ultimo anno"
        Me.UltAnno.zColoreBlu = False
        Me.UltAnno.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.UltAnno.zLunLabel = 75
        Me.UltAnno.zMaiuscolo = False
        Me.UltAnno.zMaxDecimali = -1
        Me.UltAnno.zMaxLength = 32767
        Me.UltAnno.zMultiLine = False
        Me.UltAnno.zNomeCampoField = Nothing
        Me.UltAnno.zNumDecimali = 2
        Me.UltAnno.zPriorita = 0
        Me.UltAnno.zRsData = "TaInte"
        Me.UltAnno.zTipo = GetType(String)
        Me.UltAnno.zToolTipDescrizione = Nothing
        '
        'Costo
        '
        Me.Costo.BackColor = System.Drawing.Color.Transparent
        Me.Costo.Enabled = False
        Me.Costo.Location = New System.Drawing.Point(1, 173)
        Me.Costo.Name = "Costo"
        Me.Costo.Size = New System.Drawing.Size(103, 20)
        Me.Costo.TabIndex = 242
        Me.Costo.Value = ""
        Me.Costo.zAllineaDx = False
        Me.Costo.zCaption = "Costo"
        Me.Costo.zColoreBlu = False
        Me.Costo.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Costo.zLunLabel = 50
        Me.Costo.zMaiuscolo = False
        Me.Costo.zMaxDecimali = -1
        Me.Costo.zMaxLength = 32767
        Me.Costo.zMultiLine = False
        Me.Costo.zNomeCampoField = Nothing
        Me.Costo.zNumDecimali = 2
        Me.Costo.zPriorita = 0
        Me.Costo.zRsData = "TaInte"
        Me.Costo.zTipo = GetType(String)
        Me.Costo.zToolTipDescrizione = Nothing
        '
        'Residuo
        '
        Me.Residuo.BackColor = System.Drawing.Color.Transparent
        Me.Residuo.Enabled = False
        Me.Residuo.Location = New System.Drawing.Point(1, 192)
        Me.Residuo.Name = "Residuo"
        Me.Residuo.Size = New System.Drawing.Size(103, 20)
        Me.Residuo.TabIndex = 243
        Me.Residuo.Value = ""
        Me.Residuo.zAllineaDx = False
        Me.Residuo.zCaption = "Residuo"
        Me.Residuo.zColoreBlu = False
        Me.Residuo.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Residuo.zLunLabel = 50
        Me.Residuo.zMaiuscolo = False
        Me.Residuo.zMaxDecimali = -1
        Me.Residuo.zMaxLength = 32767
        Me.Residuo.zMultiLine = False
        Me.Residuo.zNomeCampoField = Nothing
        Me.Residuo.zNumDecimali = 2
        Me.Residuo.zPriorita = 0
        Me.Residuo.zRsData = "TaInte"
        Me.Residuo.zTipo = GetType(String)
        Me.Residuo.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(77, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 244
        Me.Label1.Text = "anni"
        '
        'pEliminaTutteLeRighe
        '
        Me.pEliminaTutteLeRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.pEliminaTutteLeRighe.ForeColor = System.Drawing.Color.Black
        Me.pEliminaTutteLeRighe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaTutteLeRighe.Location = New System.Drawing.Point(740, 510)
        Me.pEliminaTutteLeRighe.Name = "pEliminaTutteLeRighe"
        Me.pEliminaTutteLeRighe.Size = New System.Drawing.Size(108, 22)
        Me.pEliminaTutteLeRighe.TabIndex = 242
        Me.pEliminaTutteLeRighe.Text = "elimina tutte le righe"
        Me.pEliminaTutteLeRighe.UseVisualStyleBackColor = True
        Me.pEliminaTutteLeRighe.zTipo = BrariZa.Bottone.TipiBottone.StandardPiccolo
        Me.pEliminaTutteLeRighe.zTred = False
        '
        'FrameRigaX
        '
        Me.FrameRigaX.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRigaX.Controls.Add(Me.ImportoAgFisc)
        Me.FrameRigaX.Controls.Add(Me.StornoCostoStorico)
        Me.FrameRigaX.Controls.Add(Me.Importo)
        Me.FrameRigaX.Controls.Add(Me.pChiudiRigaX)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Controls.Add(Me.AnnoRiga)
        Me.FrameRigaX.Controls.Add(Me.Estremi)
        Me.FrameRigaX.Controls.Add(Me.PanelImporto400)
        Me.FrameRigaX.Controls.Add(Me.LabelIstruzRiga)
        Me.FrameRigaX.Controls.Add(Me.StornoFondoDismParz)
        Me.FrameRigaX.Controls.Add(Me.DescrAgg)
        Me.FrameRigaX.Controls.Add(Me.Causale)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.ImportoAltro)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(50, 271)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(748, 176)
        Me.FrameRigaX.TabIndex = 202
        Me.FrameRigaX.zCaption = "Dati riga"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaX.zSpessoreBordo = 3
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'ImportoAgFisc
        '
        Me.ImportoAgFisc.BackColor = System.Drawing.Color.Transparent
        Me.ImportoAgFisc.Location = New System.Drawing.Point(385, 80)
        Me.ImportoAgFisc.Name = "ImportoAgFisc"
        Me.ImportoAgFisc.Size = New System.Drawing.Size(240, 23)
        Me.ImportoAgFisc.TabIndex = 116
        Me.ImportoAgFisc.Value = ""
        Me.ImportoAgFisc.zAllineaDx = True
        Me.ImportoAgFisc.zCaption = "Importo agevolaz. fiscale"
        Me.ImportoAgFisc.zColoreBlu = False
        Me.ImportoAgFisc.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoAgFisc.zLunLabel = 170
        Me.ImportoAgFisc.zMaiuscolo = False
        Me.ImportoAgFisc.zMaxDecimali = -1
        Me.ImportoAgFisc.zMaxLength = 32767
        Me.ImportoAgFisc.zMultiLine = False
        Me.ImportoAgFisc.zNomeCampoField = ""
        Me.ImportoAgFisc.zNumDecimali = 2
        Me.ImportoAgFisc.zPriorita = 0
        Me.ImportoAgFisc.zRsData = "TaRigheMov"
        Me.ImportoAgFisc.zTipo = GetType(String)
        Me.ImportoAgFisc.zToolTipDescrizione = Nothing
        '
        'StornoCostoStorico
        '
        Me.StornoCostoStorico.BackColor = System.Drawing.Color.Transparent
        Me.StornoCostoStorico.Location = New System.Drawing.Point(346, 106)
        Me.StornoCostoStorico.Name = "StornoCostoStorico"
        Me.StornoCostoStorico.Size = New System.Drawing.Size(309, 23)
        Me.StornoCostoStorico.TabIndex = 118
        Me.StornoCostoStorico.Value = ""
        Me.StornoCostoStorico.zAllineaDx = True
        Me.StornoCostoStorico.zCaption = "importo da stornare dal costo storico"
        Me.StornoCostoStorico.zColoreBlu = False
        Me.StornoCostoStorico.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.StornoCostoStorico.zLunLabel = 240
        Me.StornoCostoStorico.zMaiuscolo = False
        Me.StornoCostoStorico.zMaxDecimali = -1
        Me.StornoCostoStorico.zMaxLength = 32767
        Me.StornoCostoStorico.zMultiLine = False
        Me.StornoCostoStorico.zNomeCampoField = ""
        Me.StornoCostoStorico.zNumDecimali = 2
        Me.StornoCostoStorico.zPriorita = 0
        Me.StornoCostoStorico.zRsData = "TaRigheMov"
        Me.StornoCostoStorico.zTipo = GetType(String)
        Me.StornoCostoStorico.zToolTipDescrizione = Nothing
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Enabled = False
        Me.Importo.Location = New System.Drawing.Point(542, 17)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(133, 23)
        Me.Importo.TabIndex = 231
        Me.Importo.Value = ""
        Me.Importo.Visible = False
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Importo.zLunLabel = 60
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = ""
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = "TaRigheMov"
        Me.Importo.zTipo = GetType(String)
        Me.Importo.zToolTipDescrizione = Nothing
        '
        'pChiudiRigaX
        '
        Me.pChiudiRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pChiudiRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiudiRigaX.Location = New System.Drawing.Point(716, 10)
        Me.pChiudiRigaX.Name = "pChiudiRigaX"
        Me.pChiudiRigaX.Size = New System.Drawing.Size(26, 25)
        Me.pChiudiRigaX.TabIndex = 235
        Me.pChiudiRigaX.Text = "X"
        Me.pChiudiRigaX.UseVisualStyleBackColor = True
        Me.pChiudiRigaX.zTipo = BrariZa.Bottone.TipiBottone.Chiudi
        Me.pChiudiRigaX.zTred = False
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(714, 144)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(27, 18)
        Me.Posi.TabIndex = 121
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheMov"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'AnnoRiga
        '
        Me.AnnoRiga.BackColor = System.Drawing.Color.Transparent
        Me.AnnoRiga.Location = New System.Drawing.Point(10, 47)
        Me.AnnoRiga.Name = "AnnoRiga"
        Me.AnnoRiga.Size = New System.Drawing.Size(99, 23)
        Me.AnnoRiga.TabIndex = 111
        Me.AnnoRiga.Value = ""
        Me.AnnoRiga.zAllineaDx = False
        Me.AnnoRiga.zCaption = "Anno"
        Me.AnnoRiga.zColoreBlu = False
        Me.AnnoRiga.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AnnoRiga.zLunLabel = 60
        Me.AnnoRiga.zMaiuscolo = False
        Me.AnnoRiga.zMaxDecimali = -1
        Me.AnnoRiga.zMaxLength = 32767
        Me.AnnoRiga.zMultiLine = False
        Me.AnnoRiga.zNomeCampoField = ""
        Me.AnnoRiga.zNumDecimali = 2
        Me.AnnoRiga.zPriorita = 0
        Me.AnnoRiga.zRsData = "TaRigheMov"
        Me.AnnoRiga.zTipo = GetType(String)
        Me.AnnoRiga.zToolTipDescrizione = Nothing
        '
        'Estremi
        '
        Me.Estremi.BackColor = System.Drawing.Color.Transparent
        Me.Estremi.Location = New System.Drawing.Point(10, 118)
        Me.Estremi.Name = "Estremi"
        Me.Estremi.Size = New System.Drawing.Size(329, 23)
        Me.Estremi.TabIndex = 114
        Me.Estremi.Value = ""
        Me.Estremi.zAllineaDx = False
        Me.Estremi.zCaption = "Estremi"
        Me.Estremi.zColoreBlu = False
        Me.Estremi.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Estremi.zLunLabel = 60
        Me.Estremi.zMaiuscolo = False
        Me.Estremi.zMaxDecimali = -1
        Me.Estremi.zMaxLength = 32767
        Me.Estremi.zMultiLine = False
        Me.Estremi.zNomeCampoField = ""
        Me.Estremi.zNumDecimali = 2
        Me.Estremi.zPriorita = 0
        Me.Estremi.zRsData = "TaRigheMov"
        Me.Estremi.zTipo = GetType(String)
        Me.Estremi.zToolTipDescrizione = Nothing
        '
        'PanelImporto400
        '
        Me.PanelImporto400.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelImporto400.Controls.Add(Me.Importo400)
        Me.PanelImporto400.Controls.Add(Me.pCalcolaImporto)
        Me.PanelImporto400.Controls.Add(Me.Perc)
        Me.PanelImporto400.Location = New System.Drawing.Point(10, 72)
        Me.PanelImporto400.Name = "PanelImporto400"
        Me.PanelImporto400.Size = New System.Drawing.Size(372, 40)
        Me.PanelImporto400.TabIndex = 234
        '
        'Importo400
        '
        Me.Importo400.BackColor = System.Drawing.Color.Transparent
        Me.Importo400.Location = New System.Drawing.Point(184, 3)
        Me.Importo400.Name = "Importo400"
        Me.Importo400.Size = New System.Drawing.Size(177, 40)
        Me.Importo400.TabIndex = 236
        Me.Importo400.Value = ""
        Me.Importo400.zAllineaDx = False
        Me.Importo400.zCaption = "Importo quota ammortamento"
        Me.Importo400.zColoreBlu = False
        Me.Importo400.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Importo400.zLunLabel = 100
        Me.Importo400.zMaiuscolo = False
        Me.Importo400.zMaxDecimali = 2
        Me.Importo400.zMaxLength = 32767
        Me.Importo400.zMultiLine = False
        Me.Importo400.zNomeCampoField = ""
        Me.Importo400.zNumDecimali = 2
        Me.Importo400.zPriorita = 0
        Me.Importo400.zRsData = ""
        Me.Importo400.zTipo = GetType(Decimal)
        Me.Importo400.zToolTipDescrizione = Nothing
        '
        'pCalcolaImporto
        '
        Me.pCalcolaImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pCalcolaImporto.ForeColor = System.Drawing.Color.Black
        Me.pCalcolaImporto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pCalcolaImporto.Location = New System.Drawing.Point(118, 7)
        Me.pCalcolaImporto.Name = "pCalcolaImporto"
        Me.pCalcolaImporto.Size = New System.Drawing.Size(60, 23)
        Me.pCalcolaImporto.TabIndex = 233
        Me.pCalcolaImporto.Text = "calcola importo"
        Me.pCalcolaImporto.UseVisualStyleBackColor = True
        Me.pCalcolaImporto.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pCalcolaImporto.zTred = False
        '
        'Perc
        '
        Me.Perc.BackColor = System.Drawing.Color.Transparent
        Me.Perc.Location = New System.Drawing.Point(0, 2)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(112, 34)
        Me.Perc.TabIndex = 112
        Me.Perc.Value = ""
        Me.Perc.zAllineaDx = False
        Me.Perc.zCaption = "% perc. amm.to"
        Me.Perc.zColoreBlu = False
        Me.Perc.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Perc.zLunLabel = 57
        Me.Perc.zMaiuscolo = False
        Me.Perc.zMaxDecimali = 4
        Me.Perc.zMaxLength = 32767
        Me.Perc.zMultiLine = False
        Me.Perc.zNomeCampoField = ""
        Me.Perc.zNumDecimali = 2
        Me.Perc.zPriorita = 0
        Me.Perc.zRsData = "TaRigheMov"
        Me.Perc.zTipo = GetType(String)
        Me.Perc.zToolTipDescrizione = Nothing
        '
        'LabelIstruzRiga
        '
        Me.LabelIstruzRiga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelIstruzRiga.Location = New System.Drawing.Point(250, 10)
        Me.LabelIstruzRiga.Name = "LabelIstruzRiga"
        Me.LabelIstruzRiga.Size = New System.Drawing.Size(460, 55)
        Me.LabelIstruzRiga.TabIndex = 233
        Me.LabelIstruzRiga.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelIstruzRiga.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelIstruzRiga.zText = "LabelIstruzRiga "
        Me.LabelIstruzRiga.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'StornoFondoDismParz
        '
        Me.StornoFondoDismParz.BackColor = System.Drawing.Color.Transparent
        Me.StornoFondoDismParz.Location = New System.Drawing.Point(385, 80)
        Me.StornoFondoDismParz.Name = "StornoFondoDismParz"
        Me.StornoFondoDismParz.Size = New System.Drawing.Size(270, 23)
        Me.StornoFondoDismParz.TabIndex = 117
        Me.StornoFondoDismParz.Value = ""
        Me.StornoFondoDismParz.zAllineaDx = True
        Me.StornoFondoDismParz.zCaption = "importo da stornare dal fondo"
        Me.StornoFondoDismParz.zColoreBlu = False
        Me.StornoFondoDismParz.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.StornoFondoDismParz.zLunLabel = 200
        Me.StornoFondoDismParz.zMaiuscolo = False
        Me.StornoFondoDismParz.zMaxDecimali = -1
        Me.StornoFondoDismParz.zMaxLength = 32767
        Me.StornoFondoDismParz.zMultiLine = False
        Me.StornoFondoDismParz.zNomeCampoField = ""
        Me.StornoFondoDismParz.zNumDecimali = 2
        Me.StornoFondoDismParz.zPriorita = 0
        Me.StornoFondoDismParz.zRsData = "TaRigheMov"
        Me.StornoFondoDismParz.zTipo = GetType(String)
        Me.StornoFondoDismParz.zToolTipDescrizione = Nothing
        '
        'DescrAgg
        '
        Me.DescrAgg.BackColor = System.Drawing.Color.Transparent
        Me.DescrAgg.Location = New System.Drawing.Point(10, 143)
        Me.DescrAgg.Name = "DescrAgg"
        Me.DescrAgg.Size = New System.Drawing.Size(328, 24)
        Me.DescrAgg.TabIndex = 115
        Me.DescrAgg.Value = ""
        Me.DescrAgg.zAllineaDx = False
        Me.DescrAgg.zCaption = "Note"
        Me.DescrAgg.zColoreBlu = False
        Me.DescrAgg.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DescrAgg.zLunLabel = 60
        Me.DescrAgg.zMaiuscolo = False
        Me.DescrAgg.zMaxDecimali = -1
        Me.DescrAgg.zMaxLength = 32767
        Me.DescrAgg.zMultiLine = False
        Me.DescrAgg.zNomeCampoField = ""
        Me.DescrAgg.zNumDecimali = 2
        Me.DescrAgg.zPriorita = 0
        Me.DescrAgg.zRsData = "TaRigheMov"
        Me.DescrAgg.zTipo = GetType(String)
        Me.DescrAgg.zToolTipDescrizione = Nothing
        '
        'Causale
        '
        Me.Causale.BackColor = System.Drawing.Color.Transparent
        Me.Causale.Location = New System.Drawing.Point(10, 19)
        Me.Causale.Name = "Causale"
        Me.Causale.Size = New System.Drawing.Size(242, 23)
        Me.Causale.TabIndex = 110
        Me.Causale.Value = ""
        Me.Causale.zAllineaDx = False
        Me.Causale.zCaption = "Causale"
        Me.Causale.zColoreBlu = False
        Me.Causale.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Causale.zEsceAncheSeNonEsiste = False
        Me.Causale.zEventoBinocolo = False
        Me.Causale.zINIfile = ""
        Me.Causale.zLunCod = 40
        Me.Causale.zLunLabel = 60
        Me.Causale.zMaiuscolo = True
        Me.Causale.zMaxLength = 32767
        Me.Causale.zNomeCampoDescr = "Descrizione"
        Me.Causale.zNomeCampoDescr1 = ""
        Me.Causale.zNomeCampoField = ""
        Me.Causale.zNomeCampoIngresso = "Cod"
        Me.Causale.zObbligatorio = False
        Me.Causale.zOrderBy = "cod"
        Me.Causale.zOrdineDescrescente = False
        Me.Causale.zPriorita = 0
        Me.Causale.zRecordSource = "Select * from CausaliCespiti"
        Me.Causale.zRsData = "TaRigheMov"
        Me.Causale.zSt = Nothing
        Me.Causale.zTipo = GetType(String)
        Me.Causale.zTitolo = "CAUSALI CESPITI"
        Me.Causale.zToolTipDescrizione = Nothing
        Me.Causale.zTrePt = False
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(559, 137)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(94, 25)
        Me.pEliminaRigaX.TabIndex = 120
        Me.pEliminaRigaX.Text = "Elimina riga"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Chiudi
        Me.pEliminaRigaX.zTred = False
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(433, 135)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(120, 30)
        Me.PConfermaRigaX.TabIndex = 119
        Me.PConfermaRigaX.Text = "Conferma riga"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.GrandeAzioni
        Me.PConfermaRigaX.zTred = False
        '
        'ImportoAltro
        '
        Me.ImportoAltro.BackColor = System.Drawing.Color.Transparent
        Me.ImportoAltro.Location = New System.Drawing.Point(10, 78)
        Me.ImportoAltro.Name = "ImportoAltro"
        Me.ImportoAltro.Size = New System.Drawing.Size(189, 31)
        Me.ImportoAltro.TabIndex = 113
        Me.ImportoAltro.Value = ""
        Me.ImportoAltro.zAllineaDx = False
        Me.ImportoAltro.zCaption = "Importo altro xxx"
        Me.ImportoAltro.zColoreBlu = False
        Me.ImportoAltro.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoAltro.zLunLabel = 110
        Me.ImportoAltro.zMaiuscolo = False
        Me.ImportoAltro.zMaxDecimali = -1
        Me.ImportoAltro.zMaxLength = 32767
        Me.ImportoAltro.zMultiLine = False
        Me.ImportoAltro.zNomeCampoField = ""
        Me.ImportoAltro.zNumDecimali = 2
        Me.ImportoAltro.zPriorita = 0
        Me.ImportoAltro.zRsData = ""
        Me.ImportoAltro.zTipo = GetType(Decimal)
        Me.ImportoAltro.zToolTipDescrizione = Nothing
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(25, 529)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRigaX.TabIndex = 122
        Me.PNuovaRigaX.Text = "Nuova riga"
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.StandardOpz
        Me.PNuovaRigaX.zTred = False
        '
        'PercAgFisc
        '
        Me.PercAgFisc.BackColor = System.Drawing.Color.Transparent
        Me.PercAgFisc.Location = New System.Drawing.Point(378, 82)
        Me.PercAgFisc.Name = "PercAgFisc"
        Me.PercAgFisc.Size = New System.Drawing.Size(43, 20)
        Me.PercAgFisc.TabIndex = 106
        Me.PercAgFisc.Value = ""
        Me.PercAgFisc.zAllineaDx = False
        Me.PercAgFisc.zCaption = "%"
        Me.PercAgFisc.zColoreBlu = False
        Me.PercAgFisc.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.PercAgFisc.zLunLabel = 15
        Me.PercAgFisc.zMaiuscolo = False
        Me.PercAgFisc.zMaxDecimali = -1
        Me.PercAgFisc.zMaxLength = 32767
        Me.PercAgFisc.zMultiLine = False
        Me.PercAgFisc.zNomeCampoField = Nothing
        Me.PercAgFisc.zNumDecimali = 2
        Me.PercAgFisc.zPriorita = 0
        Me.PercAgFisc.zRsData = "TaInte"
        Me.PercAgFisc.zTipo = GetType(String)
        Me.PercAgFisc.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(156, 510)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(543, 96)
        Me.LabelMultiLine1.TabIndex = 234
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'DataEntrInFunz
        '
        Me.DataEntrInFunz.BackColor = System.Drawing.Color.Transparent
        Me.DataEntrInFunz.Location = New System.Drawing.Point(97, 76)
        Me.DataEntrInFunz.Name = "DataEntrInFunz"
        Me.DataEntrInFunz.Size = New System.Drawing.Size(160, 37)
        Me.DataEntrInFunz.TabIndex = 104
        Me.DataEntrInFunz.Value = ""
        Me.DataEntrInFunz.zAllineaDx = False
        Me.DataEntrInFunz.zCaption = "Data entr. in funzione"
        Me.DataEntrInFunz.zColoreBlu = False
        Me.DataEntrInFunz.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DataEntrInFunz.zLunLabel = 80
        Me.DataEntrInFunz.zMaiuscolo = False
        Me.DataEntrInFunz.zMaxDecimali = -1
        Me.DataEntrInFunz.zMaxLength = 32767
        Me.DataEntrInFunz.zMultiLine = False
        Me.DataEntrInFunz.zNomeCampoField = Nothing
        Me.DataEntrInFunz.zNumDecimali = 2
        Me.DataEntrInFunz.zPriorita = 0
        Me.DataEntrInFunz.zRsData = "TaInte"
        Me.DataEntrInFunz.zTipo = GetType(Date)
        Me.DataEntrInFunz.zToolTipDescrizione = Nothing
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(378, 194)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(388, 132)
        Me.GrigliaRigheX.TabIndex = 201
        Me.GrigliaRigheX.Visible = False
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = ""
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSpessoreBordo = 1
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'NoAmm
        '
        Me.NoAmm.BackColor = System.Drawing.Color.Transparent
        Me.NoAmm.Location = New System.Drawing.Point(427, 79)
        Me.NoAmm.Name = "NoAmm"
        Me.NoAmm.Size = New System.Drawing.Size(93, 29)
        Me.NoAmm.TabIndex = 107
        Me.NoAmm.Value = ""
        Me.NoAmm.zAllineaDx = False
        Me.NoAmm.zCaption = "Cespite non ammortizzabile"
        Me.NoAmm.zColoreBlu = False
        Me.NoAmm.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.NoAmm.zLunLabel = 130
        Me.NoAmm.zMaiuscolo = False
        Me.NoAmm.zMaxDecimali = -1
        Me.NoAmm.zMaxLength = 32767
        Me.NoAmm.zMultiLine = False
        Me.NoAmm.zNomeCampoField = Nothing
        Me.NoAmm.zNumDecimali = 2
        Me.NoAmm.zPriorita = 0
        Me.NoAmm.zRsData = "TaInte"
        Me.NoAmm.zTipo = GetType(Boolean)
        Me.NoAmm.zToolTipDescrizione = Nothing
        '
        'TipoAgFisc
        '
        Me.TipoAgFisc.BackColor = System.Drawing.Color.Transparent
        Me.TipoAgFisc.Location = New System.Drawing.Point(289, 76)
        Me.TipoAgFisc.Name = "TipoAgFisc"
        Me.TipoAgFisc.Size = New System.Drawing.Size(83, 32)
        Me.TipoAgFisc.TabIndex = 105
        Me.TipoAgFisc.Value = ""
        Me.TipoAgFisc.zAllineaDx = False
        Me.TipoAgFisc.zCaption = "Agevolaz. fiscale"
        Me.TipoAgFisc.zColoreBlu = False
        Me.TipoAgFisc.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TipoAgFisc.zLunLabel = 55
        Me.TipoAgFisc.zMaiuscolo = False
        Me.TipoAgFisc.zMaxDecimali = -1
        Me.TipoAgFisc.zMaxLength = 32767
        Me.TipoAgFisc.zMultiLine = False
        Me.TipoAgFisc.zNomeCampoField = Nothing
        Me.TipoAgFisc.zNumDecimali = 2
        Me.TipoAgFisc.zPriorita = 0
        Me.TipoAgFisc.zRsData = "TaInte"
        Me.TipoAgFisc.zTipo = GetType(String)
        Me.TipoAgFisc.zToolTipDescrizione = Nothing
        '
        'Cdc
        '
        Me.Cdc.BackColor = System.Drawing.Color.Transparent
        Me.Cdc.Location = New System.Drawing.Point(526, 79)
        Me.Cdc.Name = "Cdc"
        Me.Cdc.Size = New System.Drawing.Size(87, 34)
        Me.Cdc.TabIndex = 108
        Me.Cdc.Value = ""
        Me.Cdc.zAllineaDx = False
        Me.Cdc.zCaption = "Centro di costo"
        Me.Cdc.zColoreBlu = False
        Me.Cdc.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Cdc.zLunLabel = 45
        Me.Cdc.zMaiuscolo = True
        Me.Cdc.zMaxDecimali = -1
        Me.Cdc.zMaxLength = 32767
        Me.Cdc.zMultiLine = False
        Me.Cdc.zNomeCampoField = Nothing
        Me.Cdc.zNumDecimali = 2
        Me.Cdc.zPriorita = 0
        Me.Cdc.zRsData = "TaInte"
        Me.Cdc.zTipo = GetType(String)
        Me.Cdc.zToolTipDescrizione = Nothing
        '
        'PSchedaAmmortamento
        '
        Me.PSchedaAmmortamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSchedaAmmortamento.ForeColor = System.Drawing.Color.Blue
        Me.PSchedaAmmortamento.Location = New System.Drawing.Point(902, 527)
        Me.PSchedaAmmortamento.Name = "PSchedaAmmortamento"
        Me.PSchedaAmmortamento.Size = New System.Drawing.Size(65, 25)
        Me.PSchedaAmmortamento.TabIndex = 132
        Me.PSchedaAmmortamento.Text = "Scheda ammortamento"
        Me.PSchedaAmmortamento.UseVisualStyleBackColor = True
        Me.PSchedaAmmortamento.Visible = False
        '
        'Categoria
        '
        Me.Categoria.BackColor = System.Drawing.Color.Transparent
        Me.Categoria.Location = New System.Drawing.Point(97, 48)
        Me.Categoria.Name = "Categoria"
        Me.Categoria.Size = New System.Drawing.Size(510, 23)
        Me.Categoria.TabIndex = 102
        Me.Categoria.Value = ""
        Me.Categoria.zAllineaDx = False
        Me.Categoria.zCaption = "Categoria"
        Me.Categoria.zColoreBlu = False
        Me.Categoria.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Categoria.zEsceAncheSeNonEsiste = False
        Me.Categoria.zEventoBinocolo = False
        Me.Categoria.zINIfile = ""
        Me.Categoria.zLunCod = 80
        Me.Categoria.zLunLabel = 80
        Me.Categoria.zMaiuscolo = True
        Me.Categoria.zMaxLength = 32767
        Me.Categoria.zNomeCampoDescr = "Descrizione"
        Me.Categoria.zNomeCampoDescr1 = ""
        Me.Categoria.zNomeCampoField = ""
        Me.Categoria.zNomeCampoIngresso = "cod"
        Me.Categoria.zObbligatorio = False
        Me.Categoria.zOrderBy = "cod"
        Me.Categoria.zOrdineDescrescente = False
        Me.Categoria.zPriorita = 1
        Me.Categoria.zRecordSource = "Select * from CategorieCespiti"
        Me.Categoria.zRsData = "TaInte"
        Me.Categoria.zSt = Nothing
        Me.Categoria.zTipo = GetType(String)
        Me.Categoria.zTitolo = "Ricerca Categorie Cespiti"
        Me.Categoria.zToolTipDescrizione = Nothing
        Me.Categoria.zTrePt = False
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(2, 2)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(118, 30)
        Me.McHelp2.TabIndex = 124
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp2.zFileDaAprire = "zCespiti-McHelp.html#DatiAnagrafici"
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(270, 21)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(662, 23)
        Me.Descrizione.TabIndex = 101
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Descrizione.zLunLabel = 90
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(900, -1)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 101
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        Me.Fisso.zToolTipDescrizione = Nothing
        '
        'GrigliaSkCesp
        '
        Me.GrigliaSkCesp.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSkCesp.ForeColor = System.Drawing.Color.Black
        Me.GrigliaSkCesp.Location = New System.Drawing.Point(11, 123)
        Me.GrigliaSkCesp.Name = "GrigliaSkCesp"
        Me.GrigliaSkCesp.Size = New System.Drawing.Size(837, 382)
        Me.GrigliaSkCesp.TabIndex = 109
        Me.GrigliaSkCesp.zAbilitaFiltra = False
        Me.GrigliaSkCesp.zAdattaColonneAlTitolo = False
        Me.GrigliaSkCesp.zAlternateColor = False
        Me.GrigliaSkCesp.zBackColorCells = System.Drawing.SystemColors.Control
        Me.GrigliaSkCesp.zCaption = "Scheda ammortamento"
        Me.GrigliaSkCesp.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaSkCesp.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSkCesp.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSkCesp.zNomeCampoIngresso = Nothing
        Me.GrigliaSkCesp.ZOrderBy = Nothing
        Me.GrigliaSkCesp.zOrdineDescrescente = False
        Me.GrigliaSkCesp.ZRecordSource = Nothing
        Me.GrigliaSkCesp.zSpessoreBordo = 1
        Me.GrigliaSkCesp.ZTabTemp = ""
        Me.GrigliaSkCesp.zTred = False
        Me.GrigliaSkCesp.zValoreIniziale = Nothing
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(804, 133)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(528, 23)
        Me.Conto.TabIndex = 107
        Me.Conto.Value = ""
        Me.Conto.Visible = False
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Contropartita"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = True
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 100
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 1
        Me.Conto.zRecordSource = "Select * from zConti where cfp='P' and ContoRiepCF='P'"
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = True
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(803, 162)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(529, 23)
        Me.CausaleArt.TabIndex = 108
        Me.CausaleArt.Value = ""
        Me.CausaleArt.Visible = False
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 80
        Me.CausaleArt.zLunLabel = 100
        Me.CausaleArt.zMaiuscolo = True
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = ""
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = False
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = False
        Me.CausaleArt.zPriorita = 1
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "TaInte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Ricerca Causali contabili"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = True
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.McHelp3)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(957, 609)
        Me.TabDati2.TabIndex = 218
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "altro"
        Me.TabDati2.zVisible = True
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(3, 3)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(245, 30)
        Me.McHelp3.TabIndex = 47
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp3.zFileDaAprire = "zCespiti-McHelp.html#SchedaAmmortamento"
        '
        'zCespiti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 682)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.Name = "zCespiti"
        Me.Tag = "NOTAB"
        Me.Text = "Archivio cespiti e ammortamenti"
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.FrameImpostazioniCespiti.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FrameRigaX.ResumeLayout(False)
        Me.PanelImporto400.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
