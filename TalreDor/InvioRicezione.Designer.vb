Partial Class InvioRicezione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvioRicezione))
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.LabelPivaDitta2 = New BrariZa.Label(Me.components)
        Me.DtPartenzaServizio = New BrariZa.iDatiText
        Me.McHelp1 = New BrariZa.McHelp
        Me.McTab1 = New BrariZa.McTab
        Me.McTabFattureRicevute = New BrariZa.McTabPage(Me.components)
        Me.PanelFiltroRicSdi = New System.Windows.Forms.Panel
        Me.RadSoloDaContab = New System.Windows.Forms.RadioButton
        Me.RadTutteLeFatture = New System.Windows.Forms.RadioButton
        Me.CarcaPiva = New System.Windows.Forms.Button
        Me.PrimaPag = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblAzzera = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SoloIdPaese = New System.Windows.Forms.TextBox
        Me.SoloPiva = New System.Windows.Forms.TextBox
        Me.PagText = New BrariZa.iDatiText
        Me.CercaPerPaginaBtn = New System.Windows.Forms.Button
        Me.LabelAvanzamentoFatRic = New BrariZa.Label(Me.components)
        Me.GridTmpFatXmlRic = New BrariZa.GrigliaX
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.DaRegistrazioniIva = New BrariZa.Label(Me.components)
        Me.LabelTempo = New BrariZa.Label(Me.components)
        Me.LeggiSubitoXml = New BrariZa.iDatiText
        Me.Refresh = New System.Windows.Forms.Button
        Me.RighePerPagina = New BrariZa.iDatiText
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.PagSucc = New System.Windows.Forms.Button
        Me.PagPrec = New System.Windows.Forms.Button
        Me.pIndietro3 = New System.Windows.Forms.Button
        Me.SoloNonContabilizzate = New BrariZa.iDatiText
        Me.McTabHome = New BrariZa.McTabPage(Me.components)
        Me.NoRefreshFattureInviateAutomatico = New BrariZa.iDatiText
        Me.pCartellaCommercialista = New System.Windows.Forms.Button
        Me.LabelMultiLineInfoFatXml = New BrariZa.LabelMultiLine
        Me.pFattureRicevute = New System.Windows.Forms.Button
        Me.pImpostazioni = New System.Windows.Forms.Button
        Me.InfoLicN1 = New BrariZa.InfoLicN
        Me.pOrdina = New System.Windows.Forms.Button
        Me.pFattureInviate = New System.Windows.Forms.Button
        Me.pPortaleWeb = New System.Windows.Forms.Button
        Me.pFattureDaInviare = New System.Windows.Forms.Button
        Me.McTabFattureRicevuteOld = New BrariZa.McTabPage(Me.components)
        Me.btnInviate = New System.Windows.Forms.Button
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.pIndietro4 = New System.Windows.Forms.Button
        Me.GrFatRicOld = New BrariZa.GrigliaX
        Me.pScaricaFattureRicevuteOld = New System.Windows.Forms.Button
        Me.pDanoiPulisci = New System.Windows.Forms.Button
        Me.DtUltimoScarico = New BrariZa.iDatiText
        Me.CkAncheGiaContabilizzateOld = New System.Windows.Forms.CheckBox
        Me.McTabFattureInviate = New BrariZa.McTabPage(Me.components)
        Me.LabelInRosso = New BrariZa.Label(Me.components)
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale = New System.Windows.Forms.CheckBox
        Me.OptDtInvio = New System.Windows.Forms.RadioButton
        Me.OptNumDoc = New System.Windows.Forms.RadioButton
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.SoloTipoDocY = New BrariZa.Rt
        Me.Anno = New BrariZa.Rt
        Me.LabelAvanzamentoFatInv = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.pIndietro2 = New System.Windows.Forms.Button
        Me.GrFatInviate = New BrariZa.GrigliaX
        Me.pRefreshFattureInviate = New System.Windows.Forms.Button
        Me.McTabFattureDaInviare = New BrariZa.McTabPage(Me.components)
        Me.pInvioManuale = New System.Windows.Forms.Button
        Me.pLeggeSuSelnoraFattureEmesse = New System.Windows.Forms.Button
        Me.LabelAvanzamentoFatDaInv = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.pIndietro1 = New System.Windows.Forms.Button
        Me.pRefreshFattureDaInviare = New System.Windows.Forms.Button
        Me.AnnoX = New BrariZa.Rt
        Me.GrFatDainviare = New BrariZa.GrigliaX
        Me.TipoDocX = New BrariZa.Rt
        Me.DaNoiCkAncheInStato1000 = New System.Windows.Forms.CheckBox
        Me.PInvio = New System.Windows.Forms.Button
        Me.SelezionaFattDaInviareCheck = New ComunicazioniAEdll.iDatiX
        Me.PanelSelnoraWinCoge = New System.Windows.Forms.Panel
        Me.OptWinCogeSDI = New System.Windows.Forms.RadioButton
        Me.OptSelnora = New System.Windows.Forms.RadioButton
        Me.McTab1.SuspendLayout()
        Me.McTabFattureRicevute.SuspendLayout()
        Me.PanelFiltroRicSdi.SuspendLayout()
        Me.McTabHome.SuspendLayout()
        Me.McTabFattureRicevuteOld.SuspendLayout()
        Me.McTabFattureInviate.SuspendLayout()
        Me.McTabFattureDaInviare.SuspendLayout()
        Me.PanelSelnoraWinCoge.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(926, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 17)
        Me.Label5.TabIndex = 540
        Me.Label5.Text = "V2"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'LabelPivaDitta2
        '
        Me.LabelPivaDitta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPivaDitta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.LabelPivaDitta2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelPivaDitta2.Location = New System.Drawing.Point(424, 33)
        Me.LabelPivaDitta2.Name = "LabelPivaDitta2"
        Me.LabelPivaDitta2.Size = New System.Drawing.Size(200, 24)
        Me.LabelPivaDitta2.TabIndex = 539
        Me.LabelPivaDitta2.Text = "LabelPivaDitta2"
        Me.LabelPivaDitta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPivaDitta2.zDimensione = BrariZa.Varie.Dimensioni.Alta
        '
        'DtPartenzaServizio
        '
        Me.DtPartenzaServizio.BackColor = System.Drawing.Color.Transparent
        Me.DtPartenzaServizio.Enabled = False
        Me.DtPartenzaServizio.Location = New System.Drawing.Point(51, 33)
        Me.DtPartenzaServizio.Name = "DtPartenzaServizio"
        Me.DtPartenzaServizio.Size = New System.Drawing.Size(148, 20)
        Me.DtPartenzaServizio.TabIndex = 115
        Me.DtPartenzaServizio.Value = ""
        Me.DtPartenzaServizio.Visible = False
        Me.DtPartenzaServizio.zAllineaDx = False
        Me.DtPartenzaServizio.zCaption = "DtPartenzaServizio"
        Me.DtPartenzaServizio.zColoreBlu = False
        Me.DtPartenzaServizio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtPartenzaServizio.zLunLabel = 95
        Me.DtPartenzaServizio.zMaiuscolo = False
        Me.DtPartenzaServizio.zMaxDecimali = -1
        Me.DtPartenzaServizio.zMaxLength = 32767
        Me.DtPartenzaServizio.zMultiLine = False
        Me.DtPartenzaServizio.zNomeCampoField = Nothing
        Me.DtPartenzaServizio.zNumDecimali = 2
        Me.DtPartenzaServizio.zPriorita = 0
        Me.DtPartenzaServizio.zRsData = ""
        Me.DtPartenzaServizio.zTipo = GetType(Date)
        Me.DtPartenzaServizio.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(3, 5)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(348, 40)
        Me.McHelp1.TabIndex = 61
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "FeInvioRicezione.aspx"
        '
        'McTab1
        '
        Me.McTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.McTab1.Controls.Add(Me.McTabFattureRicevute)
        Me.McTab1.Controls.Add(Me.McTabHome)
        Me.McTab1.Controls.Add(Me.McTabFattureRicevuteOld)
        Me.McTab1.Controls.Add(Me.McTabFattureInviate)
        Me.McTab1.Controls.Add(Me.McTabFattureDaInviare)
        Me.McTab1.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab1.Location = New System.Drawing.Point(3, 59)
        Me.McTab1.Name = "McTab1"
        Me.McTab1.Size = New System.Drawing.Size(960, 474)
        Me.McTab1.TabIndex = 43
        Me.McTab1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.McTab1.zColoreLabel = System.Drawing.Color.Blue
        Me.McTab1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.McTab1.zMaxHeightTab = 60
        Me.McTab1.zMaxWidthTab = 200
        Me.McTab1.zPages.AddRange(New BrariZa.McTabPage() {Me.McTabHome, Me.McTabFattureDaInviare, Me.McTabFattureInviate, Me.McTabFattureRicevute, Me.McTabFattureRicevuteOld})
        Me.McTab1.zTred = False
        '
        'McTabFattureRicevute
        '
        Me.McTabFattureRicevute.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.McTabFattureRicevute.Controls.Add(Me.PanelFiltroRicSdi)
        Me.McTabFattureRicevute.Controls.Add(Me.CarcaPiva)
        Me.McTabFattureRicevute.Controls.Add(Me.PrimaPag)
        Me.McTabFattureRicevute.Controls.Add(Me.Label7)
        Me.McTabFattureRicevute.Controls.Add(Me.Label10)
        Me.McTabFattureRicevute.Controls.Add(Me.LblAzzera)
        Me.McTabFattureRicevute.Controls.Add(Me.Label9)
        Me.McTabFattureRicevute.Controls.Add(Me.SoloIdPaese)
        Me.McTabFattureRicevute.Controls.Add(Me.SoloPiva)
        Me.McTabFattureRicevute.Controls.Add(Me.PagText)
        Me.McTabFattureRicevute.Controls.Add(Me.CercaPerPaginaBtn)
        Me.McTabFattureRicevute.Controls.Add(Me.LabelAvanzamentoFatRic)
        Me.McTabFattureRicevute.Controls.Add(Me.GridTmpFatXmlRic)
        Me.McTabFattureRicevute.Controls.Add(Me.Label6)
        Me.McTabFattureRicevute.Controls.Add(Me.DaRegistrazioniIva)
        Me.McTabFattureRicevute.Controls.Add(Me.LabelTempo)
        Me.McTabFattureRicevute.Controls.Add(Me.LeggiSubitoXml)
        Me.McTabFattureRicevute.Controls.Add(Me.Refresh)
        Me.McTabFattureRicevute.Controls.Add(Me.RighePerPagina)
        Me.McTabFattureRicevute.Controls.Add(Me.Label4)
        Me.McTabFattureRicevute.Controls.Add(Me.PagSucc)
        Me.McTabFattureRicevute.Controls.Add(Me.PagPrec)
        Me.McTabFattureRicevute.Controls.Add(Me.pIndietro3)
        Me.McTabFattureRicevute.Controls.Add(Me.SoloNonContabilizzate)
        Me.McTabFattureRicevute.Location = New System.Drawing.Point(2, 24)
        Me.McTabFattureRicevute.Name = "McTabFattureRicevute"
        Me.McTabFattureRicevute.Size = New System.Drawing.Size(956, 449)
        Me.McTabFattureRicevute.TabIndex = 3
        Me.McTabFattureRicevute.zEnabled = True
        Me.McTabFattureRicevute.zText = "Fatture ricevute"
        Me.McTabFattureRicevute.zVisible = True
        '
        'PanelFiltroRicSdi
        '
        Me.PanelFiltroRicSdi.Controls.Add(Me.RadSoloDaContab)
        Me.PanelFiltroRicSdi.Controls.Add(Me.RadTutteLeFatture)
        Me.PanelFiltroRicSdi.Location = New System.Drawing.Point(341, 14)
        Me.PanelFiltroRicSdi.Name = "PanelFiltroRicSdi"
        Me.PanelFiltroRicSdi.Size = New System.Drawing.Size(385, 28)
        Me.PanelFiltroRicSdi.TabIndex = 600
        Me.PanelFiltroRicSdi.Visible = False
        '
        'RadSoloDaContab
        '
        Me.RadSoloDaContab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadSoloDaContab.Location = New System.Drawing.Point(122, 4)
        Me.RadSoloDaContab.Name = "RadSoloDaContab"
        Me.RadSoloDaContab.Size = New System.Drawing.Size(257, 20)
        Me.RadSoloDaContab.TabIndex = 1
        Me.RadSoloDaContab.Text = "Solo da contabilizzare"
        Me.RadSoloDaContab.UseVisualStyleBackColor = True
        '
        'RadTutteLeFatture
        '
        Me.RadTutteLeFatture.Checked = True
        Me.RadTutteLeFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTutteLeFatture.Location = New System.Drawing.Point(9, 4)
        Me.RadTutteLeFatture.Name = "RadTutteLeFatture"
        Me.RadTutteLeFatture.Size = New System.Drawing.Size(140, 20)
        Me.RadTutteLeFatture.TabIndex = 0
        Me.RadTutteLeFatture.TabStop = True
        Me.RadTutteLeFatture.Text = "Tutte le fatture"
        Me.RadTutteLeFatture.UseVisualStyleBackColor = True
        '
        'CarcaPiva
        '
        Me.CarcaPiva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CarcaPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CarcaPiva.ForeColor = System.Drawing.Color.Blue
        Me.CarcaPiva.Location = New System.Drawing.Point(244, 399)
        Me.CarcaPiva.Name = "CarcaPiva"
        Me.CarcaPiva.Size = New System.Drawing.Size(36, 23)
        Me.CarcaPiva.TabIndex = 554
        Me.CarcaPiva.Text = "filtra"
        Me.CarcaPiva.UseCompatibleTextRendering = True
        Me.CarcaPiva.UseVisualStyleBackColor = True
        '
        'PrimaPag
        '
        Me.PrimaPag.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrimaPag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrimaPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaPag.ForeColor = System.Drawing.Color.Blue
        Me.PrimaPag.Location = New System.Drawing.Point(540, 381)
        Me.PrimaPag.Name = "PrimaPag"
        Me.PrimaPag.Size = New System.Drawing.Size(82, 30)
        Me.PrimaPag.TabIndex = 553
        Me.PrimaPag.Text = "Prima pag."
        Me.PrimaPag.UseCompatibleTextRendering = True
        Me.PrimaPag.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(144, 381)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 12)
        Me.Label7.TabIndex = 552
        Me.Label7.Text = "p.iva"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 380)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 15)
        Me.Label10.TabIndex = 551
        Me.Label10.Text = "Filtra Partita IVA"
        '
        'LblAzzera
        '
        Me.LblAzzera.AutoSize = True
        Me.LblAzzera.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblAzzera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblAzzera.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAzzera.ForeColor = System.Drawing.Color.Blue
        Me.LblAzzera.Location = New System.Drawing.Point(286, 381)
        Me.LblAzzera.Name = "LblAzzera"
        Me.LblAzzera.Size = New System.Drawing.Size(68, 11)
        Me.LblAzzera.TabIndex = 550
        Me.LblAzzera.Text = "AZZERA FILTRO"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(117, 381)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 12)
        Me.Label9.TabIndex = 549
        Me.Label9.Text = "paese "
        '
        'SoloIdPaese
        '
        Me.SoloIdPaese.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloIdPaese.Location = New System.Drawing.Point(117, 400)
        Me.SoloIdPaese.Name = "SoloIdPaese"
        Me.SoloIdPaese.Size = New System.Drawing.Size(25, 21)
        Me.SoloIdPaese.TabIndex = 547
        '
        'SoloPiva
        '
        Me.SoloPiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloPiva.Location = New System.Drawing.Point(143, 400)
        Me.SoloPiva.Name = "SoloPiva"
        Me.SoloPiva.Size = New System.Drawing.Size(100, 21)
        Me.SoloPiva.TabIndex = 546
        '
        'PagText
        '
        Me.PagText.BackColor = System.Drawing.Color.Transparent
        Me.PagText.Location = New System.Drawing.Point(891, 386)
        Me.PagText.Name = "PagText"
        Me.PagText.Size = New System.Drawing.Size(31, 20)
        Me.PagText.TabIndex = 544
        Me.PagText.Value = ""
        Me.PagText.zAllineaDx = False
        Me.PagText.zCaption = ""
        Me.PagText.zColoreBlu = False
        Me.PagText.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PagText.zLunLabel = 0
        Me.PagText.zMaiuscolo = False
        Me.PagText.zMaxDecimali = -1
        Me.PagText.zMaxLength = 32767
        Me.PagText.zMultiLine = False
        Me.PagText.zNomeCampoField = Nothing
        Me.PagText.zNumDecimali = 2
        Me.PagText.zPriorita = 0
        Me.PagText.zRsData = ""
        Me.PagText.zTipo = GetType(Short)
        Me.PagText.zToolTipDescrizione = Nothing
        '
        'CercaPerPaginaBtn
        '
        Me.CercaPerPaginaBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CercaPerPaginaBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaPerPaginaBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaPerPaginaBtn.ForeColor = System.Drawing.Color.Blue
        Me.CercaPerPaginaBtn.Location = New System.Drawing.Point(833, 381)
        Me.CercaPerPaginaBtn.Name = "CercaPerPaginaBtn"
        Me.CercaPerPaginaBtn.Size = New System.Drawing.Size(93, 30)
        Me.CercaPerPaginaBtn.TabIndex = 543
        Me.CercaPerPaginaBtn.Text = "Vai a Pag."
        Me.CercaPerPaginaBtn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CercaPerPaginaBtn.UseCompatibleTextRendering = True
        Me.CercaPerPaginaBtn.UseVisualStyleBackColor = False
        '
        'LabelAvanzamentoFatRic
        '
        Me.LabelAvanzamentoFatRic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelAvanzamentoFatRic.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelAvanzamentoFatRic.Location = New System.Drawing.Point(161, 186)
        Me.LabelAvanzamentoFatRic.Name = "LabelAvanzamentoFatRic"
        Me.LabelAvanzamentoFatRic.Size = New System.Drawing.Size(589, 20)
        Me.LabelAvanzamentoFatRic.TabIndex = 540
        Me.LabelAvanzamentoFatRic.Text = "LabelAvanzamentoFatRic"
        Me.LabelAvanzamentoFatRic.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelAvanzamentoFatRic.Visible = False
        Me.LabelAvanzamentoFatRic.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'GridTmpFatXmlRic
        '
        Me.GridTmpFatXmlRic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTmpFatXmlRic.Location = New System.Drawing.Point(28, 65)
        Me.GridTmpFatXmlRic.Name = "GridTmpFatXmlRic"
        Me.GridTmpFatXmlRic.Size = New System.Drawing.Size(899, 311)
        Me.GridTmpFatXmlRic.TabIndex = 123
        Me.GridTmpFatXmlRic.zAbilitaCerca = True
        Me.GridTmpFatXmlRic.zAbilitaFiltra = False
        Me.GridTmpFatXmlRic.zAdattaColonneAlTitolo = False
        Me.GridTmpFatXmlRic.zAlternateColor = False
        Me.GridTmpFatXmlRic.zBackColorCells = System.Drawing.Color.White
        Me.GridTmpFatXmlRic.zCaption = ""
        Me.GridTmpFatXmlRic.zColoreLabel = System.Drawing.Color.Blue
        Me.GridTmpFatXmlRic.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTmpFatXmlRic.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GridTmpFatXmlRic.zNomeCampoIngresso = Nothing
        Me.GridTmpFatXmlRic.ZOrderBy = "DtRic"
        Me.GridTmpFatXmlRic.zOrdineDescrescente = True
        Me.GridTmpFatXmlRic.ZRecordSource = Nothing
        Me.GridTmpFatXmlRic.zSelezBluConAspRiga = True
        Me.GridTmpFatXmlRic.zSpessoreBordo = 1
        Me.GridTmpFatXmlRic.ZTabTemp = ""
        Me.GridTmpFatXmlRic.zTred = False
        Me.GridTmpFatXmlRic.zValoreIniziale = Nothing
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(29, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(447, 21)
        Me.Label6.TabIndex = 134
        Me.Label6.Text = "per visualizzare/importare le fatture... (text aggiornato nel form_load)"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'DaRegistrazioniIva
        '
        Me.DaRegistrazioniIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.DaRegistrazioniIva.Location = New System.Drawing.Point(849, 0)
        Me.DaRegistrazioniIva.Name = "DaRegistrazioniIva"
        Me.DaRegistrazioniIva.Size = New System.Drawing.Size(102, 20)
        Me.DaRegistrazioniIva.TabIndex = 132
        Me.DaRegistrazioniIva.Text = "NO"
        Me.DaRegistrazioniIva.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DaRegistrazioniIva.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'LabelTempo
        '
        Me.LabelTempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelTempo.Location = New System.Drawing.Point(883, 20)
        Me.LabelTempo.Name = "LabelTempo"
        Me.LabelTempo.Size = New System.Drawing.Size(64, 20)
        Me.LabelTempo.TabIndex = 131
        Me.LabelTempo.Text = "LabelTempo"
        Me.LabelTempo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelTempo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'LeggiSubitoXml
        '
        Me.LeggiSubitoXml.BackColor = System.Drawing.Color.Transparent
        Me.LeggiSubitoXml.Location = New System.Drawing.Point(732, 3)
        Me.LeggiSubitoXml.Name = "LeggiSubitoXml"
        Me.LeggiSubitoXml.Size = New System.Drawing.Size(111, 20)
        Me.LeggiSubitoXml.TabIndex = 130
        Me.LeggiSubitoXml.Value = ""
        Me.LeggiSubitoXml.zAllineaDx = False
        Me.LeggiSubitoXml.zCaption = "LeggiSubitoXml"
        Me.LeggiSubitoXml.zColoreBlu = False
        Me.LeggiSubitoXml.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LeggiSubitoXml.zLunLabel = 85
        Me.LeggiSubitoXml.zMaiuscolo = False
        Me.LeggiSubitoXml.zMaxDecimali = -1
        Me.LeggiSubitoXml.zMaxLength = 32767
        Me.LeggiSubitoXml.zMultiLine = False
        Me.LeggiSubitoXml.zNomeCampoField = Nothing
        Me.LeggiSubitoXml.zNumDecimali = 2
        Me.LeggiSubitoXml.zPriorita = 0
        Me.LeggiSubitoXml.zRsData = ""
        Me.LeggiSubitoXml.zTipo = GetType(Boolean)
        Me.LeggiSubitoXml.zToolTipDescrizione = Nothing
        '
        'Refresh
        '
        Me.Refresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Refresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh.ForeColor = System.Drawing.Color.Blue
        Me.Refresh.Location = New System.Drawing.Point(465, 381)
        Me.Refresh.Name = "Refresh"
        Me.Refresh.Size = New System.Drawing.Size(67, 30)
        Me.Refresh.TabIndex = 129
        Me.Refresh.Text = "Refresh"
        Me.Refresh.UseCompatibleTextRendering = True
        Me.Refresh.UseVisualStyleBackColor = False
        '
        'RighePerPagina
        '
        Me.RighePerPagina.BackColor = System.Drawing.Color.Transparent
        Me.RighePerPagina.Location = New System.Drawing.Point(810, 419)
        Me.RighePerPagina.Name = "RighePerPagina"
        Me.RighePerPagina.Size = New System.Drawing.Size(117, 18)
        Me.RighePerPagina.TabIndex = 128
        Me.RighePerPagina.Value = ""
        Me.RighePerPagina.zAllineaDx = False
        Me.RighePerPagina.zCaption = "righe per pagina"
        Me.RighePerPagina.zColoreBlu = False
        Me.RighePerPagina.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RighePerPagina.zLunLabel = 90
        Me.RighePerPagina.zMaiuscolo = False
        Me.RighePerPagina.zMaxDecimali = -1
        Me.RighePerPagina.zMaxLength = 32767
        Me.RighePerPagina.zMultiLine = False
        Me.RighePerPagina.zNomeCampoField = Nothing
        Me.RighePerPagina.zNumDecimali = 2
        Me.RighePerPagina.zPriorita = 0
        Me.RighePerPagina.zRsData = ""
        Me.RighePerPagina.zTipo = GetType(Short)
        Me.RighePerPagina.zToolTipDescrizione = Nothing
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(696, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(231, 20)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "pagina 0001 di 9999 (tot. 99999 fatture)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Mediograssetto
        '
        'PagSucc
        '
        Me.PagSucc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PagSucc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PagSucc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagSucc.ForeColor = System.Drawing.Color.Blue
        Me.PagSucc.Location = New System.Drawing.Point(722, 381)
        Me.PagSucc.Name = "PagSucc"
        Me.PagSucc.Size = New System.Drawing.Size(100, 30)
        Me.PagSucc.TabIndex = 126
        Me.PagSucc.Text = "Pag.succ.->"
        Me.PagSucc.UseCompatibleTextRendering = True
        Me.PagSucc.UseVisualStyleBackColor = False
        '
        'PagPrec
        '
        Me.PagPrec.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PagPrec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PagPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagPrec.ForeColor = System.Drawing.Color.Blue
        Me.PagPrec.Location = New System.Drawing.Point(627, 381)
        Me.PagPrec.Name = "PagPrec"
        Me.PagPrec.Size = New System.Drawing.Size(93, 30)
        Me.PagPrec.TabIndex = 125
        Me.PagPrec.Text = "<- Pag.prec."
        Me.PagPrec.UseCompatibleTextRendering = True
        Me.PagPrec.UseVisualStyleBackColor = False
        '
        'pIndietro3
        '
        Me.pIndietro3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pIndietro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro3.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro3.Location = New System.Drawing.Point(3, 14)
        Me.pIndietro3.Name = "pIndietro3"
        Me.pIndietro3.Size = New System.Drawing.Size(79, 24)
        Me.pIndietro3.TabIndex = 122
        Me.pIndietro3.Text = "<-- Indietro"
        Me.pIndietro3.UseCompatibleTextRendering = True
        Me.pIndietro3.UseVisualStyleBackColor = True
        '
        'SoloNonContabilizzate
        '
        Me.SoloNonContabilizzate.BackColor = System.Drawing.Color.Transparent
        Me.SoloNonContabilizzate.Location = New System.Drawing.Point(360, 398)
        Me.SoloNonContabilizzate.Name = "SoloNonContabilizzate"
        Me.SoloNonContabilizzate.Size = New System.Drawing.Size(129, 31)
        Me.SoloNonContabilizzate.TabIndex = 135
        Me.SoloNonContabilizzate.Value = ""
        Me.SoloNonContabilizzate.zAllineaDx = False
        Me.SoloNonContabilizzate.zCaption = "fatture non contabilizzate della pagina corrente"
        Me.SoloNonContabilizzate.zColoreBlu = False
        Me.SoloNonContabilizzate.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SoloNonContabilizzate.zLunLabel = 85
        Me.SoloNonContabilizzate.zMaiuscolo = False
        Me.SoloNonContabilizzate.zMaxDecimali = -1
        Me.SoloNonContabilizzate.zMaxLength = 32767
        Me.SoloNonContabilizzate.zMultiLine = False
        Me.SoloNonContabilizzate.zNomeCampoField = Nothing
        Me.SoloNonContabilizzate.zNumDecimali = 2
        Me.SoloNonContabilizzate.zPriorita = 0
        Me.SoloNonContabilizzate.zRsData = ""
        Me.SoloNonContabilizzate.zTipo = GetType(Boolean)
        Me.SoloNonContabilizzate.zToolTipDescrizione = Nothing
        '
        'McTabHome
        '
        Me.McTabHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.McTabHome.Controls.Add(Me.NoRefreshFattureInviateAutomatico)
        Me.McTabHome.Controls.Add(Me.pCartellaCommercialista)
        Me.McTabHome.Controls.Add(Me.LabelMultiLineInfoFatXml)
        Me.McTabHome.Controls.Add(Me.pFattureRicevute)
        Me.McTabHome.Controls.Add(Me.pImpostazioni)
        Me.McTabHome.Controls.Add(Me.InfoLicN1)
        Me.McTabHome.Controls.Add(Me.pOrdina)
        Me.McTabHome.Controls.Add(Me.pFattureInviate)
        Me.McTabHome.Controls.Add(Me.pPortaleWeb)
        Me.McTabHome.Controls.Add(Me.pFattureDaInviare)
        Me.McTabHome.Location = New System.Drawing.Point(2, 24)
        Me.McTabHome.Name = "McTabHome"
        Me.McTabHome.Size = New System.Drawing.Size(956, 449)
        Me.McTabHome.TabIndex = 0
        Me.McTabHome.zEnabled = True
        Me.McTabHome.zText = "Home"
        Me.McTabHome.zVisible = True
        '
        'NoRefreshFattureInviateAutomatico
        '
        Me.NoRefreshFattureInviateAutomatico.BackColor = System.Drawing.Color.Transparent
        Me.NoRefreshFattureInviateAutomatico.Enabled = False
        Me.NoRefreshFattureInviateAutomatico.Location = New System.Drawing.Point(7, 426)
        Me.NoRefreshFattureInviateAutomatico.Name = "NoRefreshFattureInviateAutomatico"
        Me.NoRefreshFattureInviateAutomatico.Size = New System.Drawing.Size(199, 20)
        Me.NoRefreshFattureInviateAutomatico.TabIndex = 542
        Me.NoRefreshFattureInviateAutomatico.Value = ""
        Me.NoRefreshFattureInviateAutomatico.zAllineaDx = False
        Me.NoRefreshFattureInviateAutomatico.zCaption = "No refresh fatture inviate automatico"
        Me.NoRefreshFattureInviateAutomatico.zColoreBlu = False
        Me.NoRefreshFattureInviateAutomatico.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NoRefreshFattureInviateAutomatico.zLunLabel = 100
        Me.NoRefreshFattureInviateAutomatico.zMaiuscolo = False
        Me.NoRefreshFattureInviateAutomatico.zMaxDecimali = -1
        Me.NoRefreshFattureInviateAutomatico.zMaxLength = 32767
        Me.NoRefreshFattureInviateAutomatico.zMultiLine = False
        Me.NoRefreshFattureInviateAutomatico.zNomeCampoField = Nothing
        Me.NoRefreshFattureInviateAutomatico.zNumDecimali = 2
        Me.NoRefreshFattureInviateAutomatico.zPriorita = 0
        Me.NoRefreshFattureInviateAutomatico.zRsData = ""
        Me.NoRefreshFattureInviateAutomatico.zTipo = GetType(Boolean)
        Me.NoRefreshFattureInviateAutomatico.zToolTipDescrizione = Nothing
        '
        'pCartellaCommercialista
        '
        Me.pCartellaCommercialista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pCartellaCommercialista.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCartellaCommercialista.ForeColor = System.Drawing.Color.Blue
        Me.pCartellaCommercialista.Location = New System.Drawing.Point(59, 348)
        Me.pCartellaCommercialista.Name = "pCartellaCommercialista"
        Me.pCartellaCommercialista.Size = New System.Drawing.Size(374, 39)
        Me.pCartellaCommercialista.TabIndex = 541
        Me.pCartellaCommercialista.Text = "Apri cartella fatture per commercialista"
        Me.pCartellaCommercialista.UseCompatibleTextRendering = True
        Me.pCartellaCommercialista.UseVisualStyleBackColor = True
        Me.pCartellaCommercialista.Visible = False
        '
        'LabelMultiLineInfoFatXml
        '
        Me.LabelMultiLineInfoFatXml.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLineInfoFatXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LabelMultiLineInfoFatXml.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMultiLineInfoFatXml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMultiLineInfoFatXml.Location = New System.Drawing.Point(3, 29)
        Me.LabelMultiLineInfoFatXml.Name = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.Size = New System.Drawing.Size(493, 101)
        Me.LabelMultiLineInfoFatXml.TabIndex = 540
        Me.LabelMultiLineInfoFatXml.TabStop = False
        Me.LabelMultiLineInfoFatXml.zBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMultiLineInfoFatXml.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.LabelMultiLineInfoFatXml.zText = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'pFattureRicevute
        '
        Me.pFattureRicevute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pFattureRicevute.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pFattureRicevute.ForeColor = System.Drawing.Color.Blue
        Me.pFattureRicevute.Location = New System.Drawing.Point(59, 281)
        Me.pFattureRicevute.Name = "pFattureRicevute"
        Me.pFattureRicevute.Size = New System.Drawing.Size(374, 39)
        Me.pFattureRicevute.TabIndex = 537
        Me.pFattureRicevute.Text = "Fatture ricevute"
        Me.pFattureRicevute.UseCompatibleTextRendering = True
        Me.pFattureRicevute.UseVisualStyleBackColor = True
        '
        'pImpostazioni
        '
        Me.pImpostazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pImpostazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImpostazioni.ForeColor = System.Drawing.Color.Blue
        Me.pImpostazioni.Location = New System.Drawing.Point(633, 265)
        Me.pImpostazioni.Name = "pImpostazioni"
        Me.pImpostazioni.Size = New System.Drawing.Size(208, 39)
        Me.pImpostazioni.TabIndex = 113
        Me.pImpostazioni.Text = "impostazioni"
        Me.pImpostazioni.UseCompatibleTextRendering = True
        Me.pImpostazioni.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(502, 3)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(437, 57)
        Me.InfoLicN1.TabIndex = 534
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Chr(13) & Chr(10) & "'Fatture, dd" & _
            "t, ordini e movimen..." & Chr(13) & Chr(10)
        '
        'pOrdina
        '
        Me.pOrdina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pOrdina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pOrdina.ForeColor = System.Drawing.Color.Blue
        Me.pOrdina.Location = New System.Drawing.Point(633, 175)
        Me.pOrdina.Name = "pOrdina"
        Me.pOrdina.Size = New System.Drawing.Size(208, 39)
        Me.pOrdina.TabIndex = 112
        Me.pOrdina.Text = "acquista, rinnova o estendi ad altra/altre partite iva il servizio"
        Me.pOrdina.UseCompatibleTextRendering = True
        Me.pOrdina.UseVisualStyleBackColor = True
        '
        'pFattureInviate
        '
        Me.pFattureInviate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pFattureInviate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pFattureInviate.ForeColor = System.Drawing.Color.Blue
        Me.pFattureInviate.Location = New System.Drawing.Point(59, 219)
        Me.pFattureInviate.Name = "pFattureInviate"
        Me.pFattureInviate.Size = New System.Drawing.Size(374, 39)
        Me.pFattureInviate.TabIndex = 536
        Me.pFattureInviate.Text = "Fatture inviate"
        Me.pFattureInviate.UseCompatibleTextRendering = True
        Me.pFattureInviate.UseVisualStyleBackColor = True
        '
        'pPortaleWeb
        '
        Me.pPortaleWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pPortaleWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pPortaleWeb.ForeColor = System.Drawing.Color.Blue
        Me.pPortaleWeb.Location = New System.Drawing.Point(633, 220)
        Me.pPortaleWeb.Name = "pPortaleWeb"
        Me.pPortaleWeb.Size = New System.Drawing.Size(208, 39)
        Me.pPortaleWeb.TabIndex = 110
        Me.pPortaleWeb.Text = "consulta fatture dal portale web della tua piattaforma"
        Me.pPortaleWeb.UseCompatibleTextRendering = True
        Me.pPortaleWeb.UseVisualStyleBackColor = True
        '
        'pFattureDaInviare
        '
        Me.pFattureDaInviare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pFattureDaInviare.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pFattureDaInviare.ForeColor = System.Drawing.Color.Blue
        Me.pFattureDaInviare.Location = New System.Drawing.Point(59, 162)
        Me.pFattureDaInviare.Name = "pFattureDaInviare"
        Me.pFattureDaInviare.Size = New System.Drawing.Size(374, 39)
        Me.pFattureDaInviare.TabIndex = 0
        Me.pFattureDaInviare.Text = "Fatture da inviare"
        Me.pFattureDaInviare.UseCompatibleTextRendering = True
        Me.pFattureDaInviare.UseVisualStyleBackColor = True
        '
        'McTabFattureRicevuteOld
        '
        Me.McTabFattureRicevuteOld.Controls.Add(Me.btnInviate)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.Label1)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.pIndietro4)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.GrFatRicOld)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.pScaricaFattureRicevuteOld)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.pDanoiPulisci)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.DtUltimoScarico)
        Me.McTabFattureRicevuteOld.Controls.Add(Me.CkAncheGiaContabilizzateOld)
        Me.McTabFattureRicevuteOld.Location = New System.Drawing.Point(2, 24)
        Me.McTabFattureRicevuteOld.Name = "McTabFattureRicevuteOld"
        Me.McTabFattureRicevuteOld.Size = New System.Drawing.Size(956, 449)
        Me.McTabFattureRicevuteOld.TabIndex = 4
        Me.McTabFattureRicevuteOld.zEnabled = True
        Me.McTabFattureRicevuteOld.zText = ""
        Me.McTabFattureRicevuteOld.zVisible = True
        '
        'btnInviate
        '
        Me.btnInviate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInviate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInviate.ForeColor = System.Drawing.Color.Blue
        Me.btnInviate.Location = New System.Drawing.Point(511, 406)
        Me.btnInviate.Name = "btnInviate"
        Me.btnInviate.Size = New System.Drawing.Size(88, 23)
        Me.btnInviate.TabIndex = 130
        Me.btnInviate.Text = "Aggiorna"
        Me.btnInviate.UseCompatibleTextRendering = True
        Me.btnInviate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(299, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(437, 17)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "per visualizzare una fattura doppio click sulla griglia sotto "
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'pIndietro4
        '
        Me.pIndietro4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pIndietro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro4.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro4.Location = New System.Drawing.Point(12, 20)
        Me.pIndietro4.Name = "pIndietro4"
        Me.pIndietro4.Size = New System.Drawing.Size(79, 24)
        Me.pIndietro4.TabIndex = 121
        Me.pIndietro4.Text = "<-- Indietro"
        Me.pIndietro4.UseCompatibleTextRendering = True
        Me.pIndietro4.UseVisualStyleBackColor = True
        '
        'GrFatRicOld
        '
        Me.GrFatRicOld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatRicOld.Location = New System.Drawing.Point(37, 72)
        Me.GrFatRicOld.Name = "GrFatRicOld"
        Me.GrFatRicOld.Size = New System.Drawing.Size(899, 328)
        Me.GrFatRicOld.TabIndex = 117
        Me.GrFatRicOld.zAbilitaCerca = True
        Me.GrFatRicOld.zAbilitaFiltra = False
        Me.GrFatRicOld.zAdattaColonneAlTitolo = False
        Me.GrFatRicOld.zAlternateColor = True
        Me.GrFatRicOld.zBackColorCells = System.Drawing.Color.White
        Me.GrFatRicOld.zCaption = ""
        Me.GrFatRicOld.zColoreLabel = System.Drawing.Color.Blue
        Me.GrFatRicOld.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatRicOld.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrFatRicOld.zNomeCampoIngresso = Nothing
        Me.GrFatRicOld.ZOrderBy = "DtRic"
        Me.GrFatRicOld.zOrdineDescrescente = True
        Me.GrFatRicOld.ZRecordSource = Nothing
        Me.GrFatRicOld.zSelezBluConAspRiga = True
        Me.GrFatRicOld.zSpessoreBordo = 1
        Me.GrFatRicOld.ZTabTemp = ""
        Me.GrFatRicOld.zTred = False
        Me.GrFatRicOld.zValoreIniziale = Nothing
        '
        'pScaricaFattureRicevuteOld
        '
        Me.pScaricaFattureRicevuteOld.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pScaricaFattureRicevuteOld.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pScaricaFattureRicevuteOld.ForeColor = System.Drawing.Color.Blue
        Me.pScaricaFattureRicevuteOld.Location = New System.Drawing.Point(702, 20)
        Me.pScaricaFattureRicevuteOld.Name = "pScaricaFattureRicevuteOld"
        Me.pScaricaFattureRicevuteOld.Size = New System.Drawing.Size(234, 28)
        Me.pScaricaFattureRicevuteOld.TabIndex = 116
        Me.pScaricaFattureRicevuteOld.Text = "Scarica nuove fatture ricevute"
        Me.pScaricaFattureRicevuteOld.UseCompatibleTextRendering = True
        Me.pScaricaFattureRicevuteOld.UseVisualStyleBackColor = True
        '
        'pDanoiPulisci
        '
        Me.pDanoiPulisci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pDanoiPulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDanoiPulisci.ForeColor = System.Drawing.Color.Blue
        Me.pDanoiPulisci.Location = New System.Drawing.Point(338, 17)
        Me.pDanoiPulisci.Name = "pDanoiPulisci"
        Me.pDanoiPulisci.Size = New System.Drawing.Size(95, 27)
        Me.pDanoiPulisci.TabIndex = 119
        Me.pDanoiPulisci.TabStop = False
        Me.pDanoiPulisci.Text = "pDanoiPulisci"
        Me.pDanoiPulisci.UseCompatibleTextRendering = True
        Me.pDanoiPulisci.UseVisualStyleBackColor = True
        '
        'DtUltimoScarico
        '
        Me.DtUltimoScarico.BackColor = System.Drawing.Color.Transparent
        Me.DtUltimoScarico.Location = New System.Drawing.Point(534, 24)
        Me.DtUltimoScarico.Name = "DtUltimoScarico"
        Me.DtUltimoScarico.Size = New System.Drawing.Size(162, 24)
        Me.DtUltimoScarico.TabIndex = 118
        Me.DtUltimoScarico.Value = ""
        Me.DtUltimoScarico.zAllineaDx = False
        Me.DtUltimoScarico.zCaption = "Data ultimo scarico"
        Me.DtUltimoScarico.zColoreBlu = False
        Me.DtUltimoScarico.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtUltimoScarico.zLunLabel = 100
        Me.DtUltimoScarico.zMaiuscolo = False
        Me.DtUltimoScarico.zMaxDecimali = -1
        Me.DtUltimoScarico.zMaxLength = 32767
        Me.DtUltimoScarico.zMultiLine = False
        Me.DtUltimoScarico.zNomeCampoField = Nothing
        Me.DtUltimoScarico.zNumDecimali = 2
        Me.DtUltimoScarico.zPriorita = 0
        Me.DtUltimoScarico.zRsData = ""
        Me.DtUltimoScarico.zTipo = GetType(Date)
        Me.DtUltimoScarico.zToolTipDescrizione = Nothing
        '
        'CkAncheGiaContabilizzateOld
        '
        Me.CkAncheGiaContabilizzateOld.AutoSize = True
        Me.CkAncheGiaContabilizzateOld.Location = New System.Drawing.Point(753, 56)
        Me.CkAncheGiaContabilizzateOld.Name = "CkAncheGiaContabilizzateOld"
        Me.CkAncheGiaContabilizzateOld.Size = New System.Drawing.Size(174, 17)
        Me.CkAncheGiaContabilizzateOld.TabIndex = 120
        Me.CkAncheGiaContabilizzateOld.Text = "Anche fatture già contabilizzate"
        Me.CkAncheGiaContabilizzateOld.UseVisualStyleBackColor = True
        '
        'McTabFattureInviate
        '
        Me.McTabFattureInviate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.McTabFattureInviate.Controls.Add(Me.LabelInRosso)
        Me.McTabFattureInviate.Controls.Add(Me.LeggoRicevuteConsegnaWeldefenDaDirLocale)
        Me.McTabFattureInviate.Controls.Add(Me.OptDtInvio)
        Me.McTabFattureInviate.Controls.Add(Me.OptNumDoc)
        Me.McTabFattureInviate.Controls.Add(Me.Label8)
        Me.McTabFattureInviate.Controls.Add(Me.SoloTipoDocY)
        Me.McTabFattureInviate.Controls.Add(Me.Anno)
        Me.McTabFattureInviate.Controls.Add(Me.LabelAvanzamentoFatInv)
        Me.McTabFattureInviate.Controls.Add(Me.Label3)
        Me.McTabFattureInviate.Controls.Add(Me.pIndietro2)
        Me.McTabFattureInviate.Controls.Add(Me.GrFatInviate)
        Me.McTabFattureInviate.Controls.Add(Me.pRefreshFattureInviate)
        Me.McTabFattureInviate.Location = New System.Drawing.Point(2, 24)
        Me.McTabFattureInviate.Name = "McTabFattureInviate"
        Me.McTabFattureInviate.Size = New System.Drawing.Size(956, 449)
        Me.McTabFattureInviate.TabIndex = 2
        Me.McTabFattureInviate.zEnabled = True
        Me.McTabFattureInviate.zText = "Fatture Inviate"
        Me.McTabFattureInviate.zVisible = True
        '
        'LabelInRosso
        '
        Me.LabelInRosso.AutoSize = True
        Me.LabelInRosso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelInRosso.ForeColor = System.Drawing.Color.Red
        Me.LabelInRosso.Location = New System.Drawing.Point(320, 57)
        Me.LabelInRosso.Name = "LabelInRosso"
        Me.LabelInRosso.Size = New System.Drawing.Size(245, 17)
        Me.LabelInRosso.TabIndex = 549
        Me.LabelInRosso.Text = "Esistono 99 fatture scartate o rifiutate"
        Me.LabelInRosso.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'LeggoRicevuteConsegnaWeldefenDaDirLocale
        '
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.AutoSize = True
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Location = New System.Drawing.Point(721, 57)
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Name = "LeggoRicevuteConsegnaWeldefenDaDirLocale"
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Size = New System.Drawing.Size(206, 16)
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.TabIndex = 548
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Text = "LeggoRicevuteConsegnaWeldefenDaDirLocale"
        Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.UseVisualStyleBackColor = True
        '
        'OptDtInvio
        '
        Me.OptDtInvio.AutoSize = True
        Me.OptDtInvio.Checked = True
        Me.OptDtInvio.Location = New System.Drawing.Point(563, 87)
        Me.OptDtInvio.Name = "OptDtInvio"
        Me.OptDtInvio.Size = New System.Drawing.Size(71, 17)
        Me.OptDtInvio.TabIndex = 545
        Me.OptDtInvio.TabStop = True
        Me.OptDtInvio.Text = "data invio"
        Me.OptDtInvio.UseVisualStyleBackColor = True
        '
        'OptNumDoc
        '
        Me.OptNumDoc.AutoSize = True
        Me.OptNumDoc.Location = New System.Drawing.Point(464, 87)
        Me.OptNumDoc.Name = "OptNumDoc"
        Me.OptNumDoc.Size = New System.Drawing.Size(101, 17)
        Me.OptNumDoc.TabIndex = 544
        Me.OptNumDoc.Text = "tipodoc+numero"
        Me.OptNumDoc.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(397, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 547
        Me.Label8.Text = "ordinamento:"
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'SoloTipoDocY
        '
        Me.SoloTipoDocY.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDocY.Location = New System.Drawing.Point(215, 19)
        Me.SoloTipoDocY.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDocY.Name = "SoloTipoDocY"
        Me.SoloTipoDocY.Size = New System.Drawing.Size(419, 23)
        Me.SoloTipoDocY.TabIndex = 543
        Me.SoloTipoDocY.Value = ""
        Me.SoloTipoDocY.zAllineaDx = False
        Me.SoloTipoDocY.zCaption = "Solo tipo documento"
        Me.SoloTipoDocY.zColoreBlu = False
        Me.SoloTipoDocY.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloTipoDocY.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDocY.zEventoBinocolo = False
        Me.SoloTipoDocY.zINIfile = ""
        Me.SoloTipoDocY.zLunCod = 40
        Me.SoloTipoDocY.zLunLabel = 105
        Me.SoloTipoDocY.zMaiuscolo = True
        Me.SoloTipoDocY.zMaxLength = 32767
        Me.SoloTipoDocY.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDocY.zNomeCampoDescr1 = ""
        Me.SoloTipoDocY.zNomeCampoField = ""
        Me.SoloTipoDocY.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDocY.zObbligatorio = False
        Me.SoloTipoDocY.zOrderBy = "cod"
        Me.SoloTipoDocY.zOrdineDescrescente = False
        Me.SoloTipoDocY.zPriorita = 0
        Me.SoloTipoDocY.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDocY.zRsData = ""
        Me.SoloTipoDocY.zSt = Nothing
        Me.SoloTipoDocY.zTipo = GetType(String)
        Me.SoloTipoDocY.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.SoloTipoDocY.zToolTipDescrizione = Nothing
        Me.SoloTipoDocY.zTrePt = False
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Location = New System.Drawing.Point(103, 18)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(105, 23)
        Me.Anno.TabIndex = 542
        Me.Anno.Value = ""
        Me.Anno.zAllineaDx = False
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Anno.zEsceAncheSeNonEsiste = False
        Me.Anno.zEventoBinocolo = False
        Me.Anno.zINIfile = ""
        Me.Anno.zLunCod = 40
        Me.Anno.zLunLabel = 40
        Me.Anno.zMaiuscolo = True
        Me.Anno.zMaxLength = 32767
        Me.Anno.zNomeCampoDescr = "anno"
        Me.Anno.zNomeCampoDescr1 = ""
        Me.Anno.zNomeCampoField = ""
        Me.Anno.zNomeCampoIngresso = "anno"
        Me.Anno.zObbligatorio = True
        Me.Anno.zOrderBy = "anno"
        Me.Anno.zOrdineDescrescente = False
        Me.Anno.zPriorita = 0
        Me.Anno.zRecordSource = "select * from zanni"
        Me.Anno.zRsData = ""
        Me.Anno.zSt = Nothing
        Me.Anno.zTipo = GetType(Short)
        Me.Anno.zTitolo = "Inrerrogazione anni"
        Me.Anno.zToolTipDescrizione = Nothing
        Me.Anno.zTrePt = False
        '
        'LabelAvanzamentoFatInv
        '
        Me.LabelAvanzamentoFatInv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelAvanzamentoFatInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelAvanzamentoFatInv.Location = New System.Drawing.Point(201, 234)
        Me.LabelAvanzamentoFatInv.Name = "LabelAvanzamentoFatInv"
        Me.LabelAvanzamentoFatInv.Size = New System.Drawing.Size(562, 20)
        Me.LabelAvanzamentoFatInv.TabIndex = 541
        Me.LabelAvanzamentoFatInv.Text = "LabelAvanzamentoFatInv"
        Me.LabelAvanzamentoFatInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelAvanzamentoFatInv.Visible = False
        Me.LabelAvanzamentoFatInv.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(25, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(484, 21)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "per visualizzare le notifiche doppio click sulla griglia sotto "
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'pIndietro2
        '
        Me.pIndietro2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pIndietro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro2.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro2.Location = New System.Drawing.Point(1, 18)
        Me.pIndietro2.Name = "pIndietro2"
        Me.pIndietro2.Size = New System.Drawing.Size(78, 24)
        Me.pIndietro2.TabIndex = 119
        Me.pIndietro2.Text = "<-- Indietro"
        Me.pIndietro2.UseCompatibleTextRendering = True
        Me.pIndietro2.UseVisualStyleBackColor = True
        '
        'GrFatInviate
        '
        Me.GrFatInviate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatInviate.Location = New System.Drawing.Point(28, 108)
        Me.GrFatInviate.Name = "GrFatInviate"
        Me.GrFatInviate.Size = New System.Drawing.Size(899, 317)
        Me.GrFatInviate.TabIndex = 116
        Me.GrFatInviate.zAbilitaCerca = True
        Me.GrFatInviate.zAbilitaFiltra = False
        Me.GrFatInviate.zAdattaColonneAlTitolo = False
        Me.GrFatInviate.zAlternateColor = True
        Me.GrFatInviate.zBackColorCells = System.Drawing.Color.White
        Me.GrFatInviate.zCaption = ""
        Me.GrFatInviate.zColoreLabel = System.Drawing.Color.Blue
        Me.GrFatInviate.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatInviate.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrFatInviate.zNomeCampoIngresso = Nothing
        Me.GrFatInviate.ZOrderBy = ""
        Me.GrFatInviate.zOrdineDescrescente = True
        Me.GrFatInviate.ZRecordSource = Nothing
        Me.GrFatInviate.zSelezBluConAspRiga = True
        Me.GrFatInviate.zSpessoreBordo = 1
        Me.GrFatInviate.ZTabTemp = ""
        Me.GrFatInviate.zTred = False
        Me.GrFatInviate.zValoreIniziale = Nothing
        '
        'pRefreshFattureInviate
        '
        Me.pRefreshFattureInviate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pRefreshFattureInviate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRefreshFattureInviate.ForeColor = System.Drawing.Color.Blue
        Me.pRefreshFattureInviate.Location = New System.Drawing.Point(730, 79)
        Me.pRefreshFattureInviate.Name = "pRefreshFattureInviate"
        Me.pRefreshFattureInviate.Size = New System.Drawing.Size(197, 28)
        Me.pRefreshFattureInviate.TabIndex = 117
        Me.pRefreshFattureInviate.Text = "Aggiorna stato fatture"
        Me.pRefreshFattureInviate.UseCompatibleTextRendering = True
        Me.pRefreshFattureInviate.UseVisualStyleBackColor = True
        '
        'McTabFattureDaInviare
        '
        Me.McTabFattureDaInviare.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.McTabFattureDaInviare.Controls.Add(Me.pInvioManuale)
        Me.McTabFattureDaInviare.Controls.Add(Me.pLeggeSuSelnoraFattureEmesse)
        Me.McTabFattureDaInviare.Controls.Add(Me.LabelAvanzamentoFatDaInv)
        Me.McTabFattureDaInviare.Controls.Add(Me.Label2)
        Me.McTabFattureDaInviare.Controls.Add(Me.pIndietro1)
        Me.McTabFattureDaInviare.Controls.Add(Me.pRefreshFattureDaInviare)
        Me.McTabFattureDaInviare.Controls.Add(Me.AnnoX)
        Me.McTabFattureDaInviare.Controls.Add(Me.GrFatDainviare)
        Me.McTabFattureDaInviare.Controls.Add(Me.TipoDocX)
        Me.McTabFattureDaInviare.Controls.Add(Me.DaNoiCkAncheInStato1000)
        Me.McTabFattureDaInviare.Controls.Add(Me.PInvio)
        Me.McTabFattureDaInviare.Controls.Add(Me.SelezionaFattDaInviareCheck)
        Me.McTabFattureDaInviare.Location = New System.Drawing.Point(2, 24)
        Me.McTabFattureDaInviare.Name = "McTabFattureDaInviare"
        Me.McTabFattureDaInviare.Size = New System.Drawing.Size(956, 449)
        Me.McTabFattureDaInviare.TabIndex = 1
        Me.McTabFattureDaInviare.zEnabled = True
        Me.McTabFattureDaInviare.zText = "Fatture da inviare"
        Me.McTabFattureDaInviare.zVisible = True
        '
        'pInvioManuale
        '
        Me.pInvioManuale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pInvioManuale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pInvioManuale.ForeColor = System.Drawing.Color.Blue
        Me.pInvioManuale.Location = New System.Drawing.Point(465, 385)
        Me.pInvioManuale.Name = "pInvioManuale"
        Me.pInvioManuale.Size = New System.Drawing.Size(208, 36)
        Me.pInvioManuale.TabIndex = 543
        Me.pInvioManuale.Text = "Imposta stato 9999=Invio Manuale sulle fatture selezionate"
        Me.pInvioManuale.UseCompatibleTextRendering = True
        Me.pInvioManuale.UseVisualStyleBackColor = True
        '
        'pLeggeSuSelnoraFattureEmesse
        '
        Me.pLeggeSuSelnoraFattureEmesse.Location = New System.Drawing.Point(853, 3)
        Me.pLeggeSuSelnoraFattureEmesse.Name = "pLeggeSuSelnoraFattureEmesse"
        Me.pLeggeSuSelnoraFattureEmesse.Size = New System.Drawing.Size(75, 23)
        Me.pLeggeSuSelnoraFattureEmesse.TabIndex = 542
        Me.pLeggeSuSelnoraFattureEmesse.Text = "pLeggeSuSelnoraFattureEmesse"
        Me.pLeggeSuSelnoraFattureEmesse.UseVisualStyleBackColor = True
        '
        'LabelAvanzamentoFatDaInv
        '
        Me.LabelAvanzamentoFatDaInv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelAvanzamentoFatDaInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelAvanzamentoFatDaInv.Location = New System.Drawing.Point(212, 209)
        Me.LabelAvanzamentoFatDaInv.Name = "LabelAvanzamentoFatDaInv"
        Me.LabelAvanzamentoFatDaInv.Size = New System.Drawing.Size(555, 20)
        Me.LabelAvanzamentoFatDaInv.TabIndex = 541
        Me.LabelAvanzamentoFatDaInv.Text = "LabelAvanzamentoFatDaInv"
        Me.LabelAvanzamentoFatDaInv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelAvanzamentoFatDaInv.Visible = False
        Me.LabelAvanzamentoFatDaInv.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(30, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(437, 17)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "per selezionare le fatture da inviare doppio click sulla griglia sotto "
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'pIndietro1
        '
        Me.pIndietro1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pIndietro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pIndietro1.ForeColor = System.Drawing.Color.Blue
        Me.pIndietro1.Location = New System.Drawing.Point(3, 15)
        Me.pIndietro1.Name = "pIndietro1"
        Me.pIndietro1.Size = New System.Drawing.Size(78, 24)
        Me.pIndietro1.TabIndex = 118
        Me.pIndietro1.Text = "<-- Indietro"
        Me.pIndietro1.UseCompatibleTextRendering = True
        Me.pIndietro1.UseVisualStyleBackColor = True
        '
        'pRefreshFattureDaInviare
        '
        Me.pRefreshFattureDaInviare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pRefreshFattureDaInviare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRefreshFattureDaInviare.ForeColor = System.Drawing.Color.Blue
        Me.pRefreshFattureDaInviare.Location = New System.Drawing.Point(875, 54)
        Me.pRefreshFattureDaInviare.Name = "pRefreshFattureDaInviare"
        Me.pRefreshFattureDaInviare.Size = New System.Drawing.Size(53, 22)
        Me.pRefreshFattureDaInviare.TabIndex = 117
        Me.pRefreshFattureDaInviare.Text = "refresh"
        Me.pRefreshFattureDaInviare.UseCompatibleTextRendering = True
        Me.pRefreshFattureDaInviare.UseVisualStyleBackColor = True
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(103, 35)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(105, 23)
        Me.AnnoX.TabIndex = 113
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        'GrFatDainviare
        '
        Me.GrFatDainviare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatDainviare.Location = New System.Drawing.Point(29, 82)
        Me.GrFatDainviare.Name = "GrFatDainviare"
        Me.GrFatDainviare.Size = New System.Drawing.Size(899, 297)
        Me.GrFatDainviare.TabIndex = 112
        Me.GrFatDainviare.zAbilitaCerca = True
        Me.GrFatDainviare.zAbilitaFiltra = False
        Me.GrFatDainviare.zAdattaColonneAlTitolo = False
        Me.GrFatDainviare.zAlternateColor = True
        Me.GrFatDainviare.zBackColorCells = System.Drawing.Color.White
        Me.GrFatDainviare.zCaption = ""
        Me.GrFatDainviare.zColoreLabel = System.Drawing.Color.Blue
        Me.GrFatDainviare.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrFatDainviare.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrFatDainviare.zNomeCampoIngresso = Nothing
        Me.GrFatDainviare.ZOrderBy = "NProt"
        Me.GrFatDainviare.zOrdineDescrescente = True
        Me.GrFatDainviare.ZRecordSource = Nothing
        Me.GrFatDainviare.zSelezBluConAspRiga = True
        Me.GrFatDainviare.zSpessoreBordo = 1
        Me.GrFatDainviare.ZTabTemp = ""
        Me.GrFatDainviare.zTred = False
        Me.GrFatDainviare.zValoreIniziale = Nothing
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(215, 35)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(419, 23)
        Me.TipoDocX.TabIndex = 111
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Solo tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TipoDocX.zEsceAncheSeNonEsiste = False
        Me.TipoDocX.zEventoBinocolo = False
        Me.TipoDocX.zINIfile = ""
        Me.TipoDocX.zLunCod = 40
        Me.TipoDocX.zLunLabel = 105
        Me.TipoDocX.zMaiuscolo = True
        Me.TipoDocX.zMaxLength = 32767
        Me.TipoDocX.zNomeCampoDescr = "Descrizione"
        Me.TipoDocX.zNomeCampoDescr1 = ""
        Me.TipoDocX.zNomeCampoField = ""
        Me.TipoDocX.zNomeCampoIngresso = "Cod"
        Me.TipoDocX.zObbligatorio = False
        Me.TipoDocX.zOrderBy = "cod"
        Me.TipoDocX.zOrdineDescrescente = False
        Me.TipoDocX.zPriorita = 0
        Me.TipoDocX.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDocX.zRsData = ""
        Me.TipoDocX.zSt = Nothing
        Me.TipoDocX.zTipo = GetType(String)
        Me.TipoDocX.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.TipoDocX.zToolTipDescrizione = Nothing
        Me.TipoDocX.zTrePt = False
        '
        'DaNoiCkAncheInStato1000
        '
        Me.DaNoiCkAncheInStato1000.AutoSize = True
        Me.DaNoiCkAncheInStato1000.Location = New System.Drawing.Point(245, 382)
        Me.DaNoiCkAncheInStato1000.Name = "DaNoiCkAncheInStato1000"
        Me.DaNoiCkAncheInStato1000.Size = New System.Drawing.Size(158, 17)
        Me.DaNoiCkAncheInStato1000.TabIndex = 116
        Me.DaNoiCkAncheInStato1000.Text = "DaNoiCkAncheInStato1000"
        Me.DaNoiCkAncheInStato1000.UseVisualStyleBackColor = True
        '
        'PInvio
        '
        Me.PInvio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PInvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PInvio.ForeColor = System.Drawing.Color.Blue
        Me.PInvio.Location = New System.Drawing.Point(694, 385)
        Me.PInvio.Name = "PInvio"
        Me.PInvio.Size = New System.Drawing.Size(234, 36)
        Me.PInvio.TabIndex = 115
        Me.PInvio.Text = "Invia fatture selezionate"
        Me.PInvio.UseCompatibleTextRendering = True
        Me.PInvio.UseVisualStyleBackColor = True
        '
        'SelezionaFattDaInviareCheck
        '
        Me.SelezionaFattDaInviareCheck.BackColor = System.Drawing.Color.Transparent
        Me.SelezionaFattDaInviareCheck.Location = New System.Drawing.Point(29, 376)
        Me.SelezionaFattDaInviareCheck.Name = "SelezionaFattDaInviareCheck"
        Me.SelezionaFattDaInviareCheck.Size = New System.Drawing.Size(194, 23)
        Me.SelezionaFattDaInviareCheck.TabIndex = 114
        Me.SelezionaFattDaInviareCheck.Value = ""
        Me.SelezionaFattDaInviareCheck.XPosizione = 0
        Me.SelezionaFattDaInviareCheck.XSuGriglia = False
        Me.SelezionaFattDaInviareCheck.zAllineaDx = False
        Me.SelezionaFattDaInviareCheck.zCaption = "Seleziona/deseleziona tutto"
        Me.SelezionaFattDaInviareCheck.zColoreBlu = False
        Me.SelezionaFattDaInviareCheck.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SelezionaFattDaInviareCheck.zLunLabel = 100
        Me.SelezionaFattDaInviareCheck.zMaiuscolo = False
        Me.SelezionaFattDaInviareCheck.zMaxDecimali = -1
        Me.SelezionaFattDaInviareCheck.zMaxLength = 32767
        Me.SelezionaFattDaInviareCheck.zMultiLine = False
        Me.SelezionaFattDaInviareCheck.zNomeCampoField = Nothing
        Me.SelezionaFattDaInviareCheck.zNumDecimali = 2
        Me.SelezionaFattDaInviareCheck.zPriorita = 0
        Me.SelezionaFattDaInviareCheck.zRsData = ""
        Me.SelezionaFattDaInviareCheck.zTipo = GetType(Boolean)
        Me.SelezionaFattDaInviareCheck.zToolTipDescrizione = Nothing
        '
        'PanelSelnoraWinCoge
        '
        Me.PanelSelnoraWinCoge.Controls.Add(Me.OptWinCogeSDI)
        Me.PanelSelnoraWinCoge.Controls.Add(Me.OptSelnora)
        Me.PanelSelnoraWinCoge.Location = New System.Drawing.Point(654, 10)
        Me.PanelSelnoraWinCoge.Name = "PanelSelnoraWinCoge"
        Me.PanelSelnoraWinCoge.Size = New System.Drawing.Size(210, 35)
        Me.PanelSelnoraWinCoge.TabIndex = 543
        '
        'OptWinCogeSDI
        '
        Me.OptWinCogeSDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptWinCogeSDI.Location = New System.Drawing.Point(92, 7)
        Me.OptWinCogeSDI.Name = "OptWinCogeSDI"
        Me.OptWinCogeSDI.Size = New System.Drawing.Size(104, 21)
        Me.OptWinCogeSDI.TabIndex = 1
        Me.OptWinCogeSDI.TabStop = True
        Me.OptWinCogeSDI.Text = "WinCogeSDI"
        Me.OptWinCogeSDI.UseVisualStyleBackColor = True
        '
        'OptSelnora
        '
        Me.OptSelnora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSelnora.Location = New System.Drawing.Point(20, 7)
        Me.OptSelnora.Name = "OptSelnora"
        Me.OptSelnora.Size = New System.Drawing.Size(66, 21)
        Me.OptSelnora.TabIndex = 0
        Me.OptSelnora.TabStop = True
        Me.OptSelnora.Text = "Selnora"
        Me.OptSelnora.UseVisualStyleBackColor = True
        '
        'InvioRicezione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(965, 545)
        Me.Controls.Add(Me.PanelSelnoraWinCoge)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelPivaDitta2)
        Me.Controls.Add(Me.DtPartenzaServizio)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.McTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InvioRicezione"
        Me.Text = "Servizio integrato di invio e ricezione fatture elettroniche"
        Me.McTab1.ResumeLayout(False)
        Me.McTabFattureRicevute.ResumeLayout(False)
        Me.McTabFattureRicevute.PerformLayout()
        Me.PanelFiltroRicSdi.ResumeLayout(False)
        Me.McTabHome.ResumeLayout(False)
        Me.McTabFattureRicevuteOld.ResumeLayout(False)
        Me.McTabFattureRicevuteOld.PerformLayout()
        Me.McTabFattureInviate.ResumeLayout(False)
        Me.McTabFattureInviate.PerformLayout()
        Me.McTabFattureDaInviare.ResumeLayout(False)
        Me.McTabFattureDaInviare.PerformLayout()
        Me.PanelSelnoraWinCoge.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
