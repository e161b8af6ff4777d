Partial Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComunLiqIvaDLL))
        Me.Tab3 = New BrariZa.McTabPage(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.L3Metodo = New BrariZa.iDatiText()
        Me.L3NumeroModulo = New BrariZa.iDatiText()
        Me.L3Trimestre = New BrariZa.iDatiText()
        Me.L3Acconto = New BrariZa.iDatiText()
        Me.L3InteressiDovuti = New BrariZa.iDatiText()
        Me.L3CreditiImposta = New BrariZa.iDatiText()
        Me.L3VersamentiAutoUE = New BrariZa.iDatiText()
        Me.L3Mese = New BrariZa.iDatiText()
        Me.L3CreditoAnnoPrecedente = New BrariZa.iDatiText()
        Me.L3IvaDetratta = New BrariZa.iDatiText()
        Me.L3CreditoPeriodoPrecedente = New BrariZa.iDatiText()
        Me.L3Subfornitura = New BrariZa.iDatiText()
        Me.L3DebitoPrecedente = New BrariZa.iDatiText()
        Me.L3EventiEccezionali = New BrariZa.iDatiText()
        Me.L3IvaCredito = New BrariZa.iDatiText()
        Me.L3TotaleOperazioniAttive = New BrariZa.iDatiText()
        Me.L3IvaDovuta = New BrariZa.iDatiText()
        Me.L3TotaleOperazioniPassive = New BrariZa.iDatiText()
        Me.L3IvaEsigibile = New BrariZa.iDatiText()
        Me.L3ImportoACredito = New BrariZa.iDatiText()
        Me.L3ImportoDaVersare = New BrariZa.iDatiText()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.L2Trimestre = New BrariZa.iDatiText()
        Me.L2Acconto = New BrariZa.iDatiText()
        Me.L2InteressiDovuti = New BrariZa.iDatiText()
        Me.L2CreditiImposta = New BrariZa.iDatiText()
        Me.L2VersamentiAutoUE = New BrariZa.iDatiText()
        Me.L2Mese = New BrariZa.iDatiText()
        Me.L2CreditoAnnoPrecedente = New BrariZa.iDatiText()
        Me.LabelMultiLine4 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.L1Metodo = New BrariZa.iDatiText()
        Me.L1NumeroModulo = New BrariZa.iDatiText()
        Me.L1Trimestre = New BrariZa.iDatiText()
        Me.L1Acconto = New BrariZa.iDatiText()
        Me.L1InteressiDovuti = New BrariZa.iDatiText()
        Me.L1CreditiImposta = New BrariZa.iDatiText()
        Me.L1VersamentiAutoUE = New BrariZa.iDatiText()
        Me.L1Mese = New BrariZa.iDatiText()
        Me.L1CreditoAnnoPrecedente = New BrariZa.iDatiText()
        Me.L1IvaDetratta = New BrariZa.iDatiText()
        Me.L1CreditoPeriodoPrecedente = New BrariZa.iDatiText()
        Me.L1Subfornitura = New BrariZa.iDatiText()
        Me.L1DebitoPrecedente = New BrariZa.iDatiText()
        Me.L1EventiEccezionali = New BrariZa.iDatiText()
        Me.L1IvaCredito = New BrariZa.iDatiText()
        Me.L1TotaleOperazioniAttive = New BrariZa.iDatiText()
        Me.L1IvaDovuta = New BrariZa.iDatiText()
        Me.L1TotaleOperazioniPassive = New BrariZa.iDatiText()
        Me.L1IvaEsigibile = New BrariZa.iDatiText()
        Me.L1ImportoACredito = New BrariZa.iDatiText()
        Me.L1ImportoDaVersare = New BrariZa.iDatiText()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.L2IvaDetratta = New BrariZa.iDatiText()
        Me.L2CreditoPeriodoPrecedente = New BrariZa.iDatiText()
        Me.L2Subfornitura = New BrariZa.iDatiText()
        Me.L2EventiEccezionali = New BrariZa.iDatiText()
        Me.LabelMultiLine5 = New BrariZa.LabelMultiLine()
        Me.L2DebitoPrecedente = New BrariZa.iDatiText()
        Me.L2IvaCredito = New BrariZa.iDatiText()
        Me.L2TotaleOperazioniAttive = New BrariZa.iDatiText()
        Me.L2IvaDovuta = New BrariZa.iDatiText()
        Me.L2TotaleOperazioniPassive = New BrariZa.iDatiText()
        Me.L2IvaEsigibile = New BrariZa.iDatiText()
        Me.L2ImportoDaVersare = New BrariZa.iDatiText()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.L2ImportoACredito = New BrariZa.iDatiText()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.L2Metodo = New BrariZa.iDatiText()
        Me.L2NumeroModulo = New BrariZa.iDatiText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pLinkAgenziaEntrate = New System.Windows.Forms.Button()
        Me.Licenza = New System.Windows.Forms.Label()
        Me.pCreaFile = New System.Windows.Forms.Button()
        Me.Tab0 = New BrariZa.McTabPage(Me.components)
        Me.pImporta = New System.Windows.Forms.Button()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.pSalvaDati = New System.Windows.Forms.Button()
        Me.Panel0 = New System.Windows.Forms.Panel()
        Me.LabelMultiLine7 = New BrariZa.LabelMultiLine()
        Me.FlagConferma = New BrariZa.iDatiText()
        Me.LabelMultiLine6 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.IdSistema = New BrariZa.iDatiText()
        Me.IdentificativoProdSoftware = New BrariZa.iDatiText()
        Me.CodiceFornitura = New BrariZa.iDatiText()
        Me.PCaricaDatiDaCsv = New System.Windows.Forms.Button()
        Me.pAbilitoDichiarante = New System.Windows.Forms.Button()
        Me.FirmaDichiarazione = New BrariZa.iDatiText()
        Me.LiquidazioneGruppo = New BrariZa.iDatiText()
        Me.FirmaIntermediario = New BrariZa.iDatiText()
        Me.CodiceCarica = New BrariZa.iDatiText()
        Me.CodiceFiscaleDichiarante = New BrariZa.iDatiText()
        Me.DataImpegno = New BrariZa.iDatiText()
        Me.ImpegnoPresentazione = New BrariZa.iDatiText()
        Me.CFIntermediario = New BrariZa.iDatiText()
        Me.CodiceCaricaDichiarante = New BrariZa.iDatiText()
        Me.CodiceFiscaleSocieta = New BrariZa.iDatiText()
        Me.CFDichiarante = New BrariZa.iDatiText()
        Me.PartitaIVA = New BrariZa.iDatiText()
        Me.UltimoMese = New BrariZa.iDatiText()
        Me.PIVAControllante = New BrariZa.iDatiText()
        Me.AnnoImposta = New BrariZa.iDatiText()
        Me.CodiceFiscale = New BrariZa.iDatiText()
        Me.PictureBox0 = New System.Windows.Forms.PictureBox()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.pCaricaDati = New System.Windows.Forms.Button()
        Me.LabelTitolo = New System.Windows.Forms.Label()
        Me.ProgressivoUnivocoFileLiqIva = New BrariZa.iDatiText()
        Me.CartComunLiqIva = New BrariZa.iDatiText()
        Me.pSfoglia = New System.Windows.Forms.Button()
        Me.Tab2 = New BrariZa.McTabPage(Me.components)
        Me.pChiudi = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.TabControl1 = New BrariZa.McTab()
        Me.Tab1 = New BrariZa.McTabPage(Me.components)
        Me.LabelMultiLine10 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine9 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine8 = New BrariZa.LabelMultiLine()
        Me.LabelIstruzioni = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckNoControlli = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tab3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Tab0.SuspendLayout()
        Me.Panel0.SuspendLayout()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab3
        '
        Me.Tab3.BackColor = System.Drawing.SystemColors.Control
        Me.Tab3.Controls.Add(Me.Panel3)
        Me.Tab3.Location = New System.Drawing.Point(2, 22)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Size = New System.Drawing.Size(876, 541)
        Me.Tab3.TabIndex = 3
        Me.Tab3.zEnabled = True
        Me.Tab3.zText = "Liquidaz.Periodica Modulo 3"
        Me.Tab3.zVisible = True
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.L3Metodo)
        Me.Panel3.Controls.Add(Me.L3NumeroModulo)
        Me.Panel3.Controls.Add(Me.L3Trimestre)
        Me.Panel3.Controls.Add(Me.L3Acconto)
        Me.Panel3.Controls.Add(Me.L3InteressiDovuti)
        Me.Panel3.Controls.Add(Me.L3CreditiImposta)
        Me.Panel3.Controls.Add(Me.L3VersamentiAutoUE)
        Me.Panel3.Controls.Add(Me.L3Mese)
        Me.Panel3.Controls.Add(Me.L3CreditoAnnoPrecedente)
        Me.Panel3.Controls.Add(Me.L3IvaDetratta)
        Me.Panel3.Controls.Add(Me.L3CreditoPeriodoPrecedente)
        Me.Panel3.Controls.Add(Me.L3Subfornitura)
        Me.Panel3.Controls.Add(Me.L3DebitoPrecedente)
        Me.Panel3.Controls.Add(Me.L3EventiEccezionali)
        Me.Panel3.Controls.Add(Me.L3IvaCredito)
        Me.Panel3.Controls.Add(Me.L3TotaleOperazioniAttive)
        Me.Panel3.Controls.Add(Me.L3IvaDovuta)
        Me.Panel3.Controls.Add(Me.L3TotaleOperazioniPassive)
        Me.Panel3.Controls.Add(Me.L3IvaEsigibile)
        Me.Panel3.Controls.Add(Me.L3ImportoACredito)
        Me.Panel3.Controls.Add(Me.L3ImportoDaVersare)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Location = New System.Drawing.Point(21, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(731, 533)
        Me.Panel3.TabIndex = 536
        '
        'L3Metodo
        '
        Me.L3Metodo.BackColor = System.Drawing.Color.Transparent
        Me.L3Metodo.Location = New System.Drawing.Point(495, 449)
        Me.L3Metodo.Name = "L3Metodo"
        Me.L3Metodo.Size = New System.Drawing.Size(78, 23)
        Me.L3Metodo.TabIndex = 108
        Me.L3Metodo.Value = ""
        Me.L3Metodo.zAllineaDx = False
        Me.L3Metodo.zCaption = "Metodo"
        Me.L3Metodo.zColoreBlu = False
        Me.L3Metodo.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3Metodo.zLunLabel = 55
        Me.L3Metodo.zMaiuscolo = False
        Me.L3Metodo.zMaxDecimali = -1
        Me.L3Metodo.zMaxLength = 2
        Me.L3Metodo.zMultiLine = False
        Me.L3Metodo.zNomeCampoField = "iv:Metodo"
        Me.L3Metodo.zNumDecimali = 2
        Me.L3Metodo.zPriorita = 0
        Me.L3Metodo.zRsData = ""
        Me.L3Metodo.zTipo = GetType(String)
        '
        'L3NumeroModulo
        '
        Me.L3NumeroModulo.BackColor = System.Drawing.Color.Transparent
        Me.L3NumeroModulo.Enabled = False
        Me.L3NumeroModulo.Location = New System.Drawing.Point(579, 15)
        Me.L3NumeroModulo.Name = "L3NumeroModulo"
        Me.L3NumeroModulo.Size = New System.Drawing.Size(26, 20)
        Me.L3NumeroModulo.TabIndex = 106
        Me.L3NumeroModulo.Value = ""
        Me.L3NumeroModulo.zAllineaDx = False
        Me.L3NumeroModulo.zCaption = "L3NumeroModulo"
        Me.L3NumeroModulo.zColoreBlu = False
        Me.L3NumeroModulo.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L3NumeroModulo.zLunLabel = 0
        Me.L3NumeroModulo.zMaiuscolo = False
        Me.L3NumeroModulo.zMaxDecimali = -1
        Me.L3NumeroModulo.zMaxLength = 2
        Me.L3NumeroModulo.zMultiLine = False
        Me.L3NumeroModulo.zNomeCampoField = "iv:NumeroModulo"
        Me.L3NumeroModulo.zNumDecimali = 2
        Me.L3NumeroModulo.zPriorita = 0
        Me.L3NumeroModulo.zRsData = ""
        Me.L3NumeroModulo.zTipo = GetType(String)
        '
        'L3Trimestre
        '
        Me.L3Trimestre.BackColor = System.Drawing.Color.Transparent
        Me.L3Trimestre.Location = New System.Drawing.Point(289, 65)
        Me.L3Trimestre.Name = "L3Trimestre"
        Me.L3Trimestre.Size = New System.Drawing.Size(23, 24)
        Me.L3Trimestre.TabIndex = 94
        Me.L3Trimestre.Value = ""
        Me.L3Trimestre.zAllineaDx = False
        Me.L3Trimestre.zCaption = "L3Trimestre"
        Me.L3Trimestre.zColoreBlu = False
        Me.L3Trimestre.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L3Trimestre.zLunLabel = 0
        Me.L3Trimestre.zMaiuscolo = False
        Me.L3Trimestre.zMaxDecimali = -1
        Me.L3Trimestre.zMaxLength = 1
        Me.L3Trimestre.zMultiLine = False
        Me.L3Trimestre.zNomeCampoField = "iv:Trimestre"
        Me.L3Trimestre.zNumDecimali = 2
        Me.L3Trimestre.zPriorita = 0
        Me.L3Trimestre.zRsData = ""
        Me.L3Trimestre.zTipo = GetType(String)
        '
        'L3Acconto
        '
        Me.L3Acconto.BackColor = System.Drawing.Color.Transparent
        Me.L3Acconto.Location = New System.Drawing.Point(579, 449)
        Me.L3Acconto.Name = "L3Acconto"
        Me.L3Acconto.Size = New System.Drawing.Size(131, 23)
        Me.L3Acconto.TabIndex = 102
        Me.L3Acconto.Value = ""
        Me.L3Acconto.zAllineaDx = False
        Me.L3Acconto.zCaption = "L3Acconto"
        Me.L3Acconto.zColoreBlu = False
        Me.L3Acconto.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3Acconto.zLunLabel = 0
        Me.L3Acconto.zMaiuscolo = False
        Me.L3Acconto.zMaxDecimali = -1
        Me.L3Acconto.zMaxLength = 16
        Me.L3Acconto.zMultiLine = False
        Me.L3Acconto.zNomeCampoField = "iv:Acconto"
        Me.L3Acconto.zNumDecimali = 2
        Me.L3Acconto.zPriorita = 0
        Me.L3Acconto.zRsData = ""
        Me.L3Acconto.zTipo = GetType(Decimal)
        '
        'L3InteressiDovuti
        '
        Me.L3InteressiDovuti.BackColor = System.Drawing.Color.Transparent
        Me.L3InteressiDovuti.Location = New System.Drawing.Point(389, 417)
        Me.L3InteressiDovuti.Name = "L3InteressiDovuti"
        Me.L3InteressiDovuti.Size = New System.Drawing.Size(131, 23)
        Me.L3InteressiDovuti.TabIndex = 101
        Me.L3InteressiDovuti.Value = ""
        Me.L3InteressiDovuti.zAllineaDx = False
        Me.L3InteressiDovuti.zCaption = "L3InteressiDovuti"
        Me.L3InteressiDovuti.zColoreBlu = False
        Me.L3InteressiDovuti.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3InteressiDovuti.zLunLabel = 0
        Me.L3InteressiDovuti.zMaiuscolo = False
        Me.L3InteressiDovuti.zMaxDecimali = -1
        Me.L3InteressiDovuti.zMaxLength = 16
        Me.L3InteressiDovuti.zMultiLine = False
        Me.L3InteressiDovuti.zNomeCampoField = "iv:InteressiDovuti"
        Me.L3InteressiDovuti.zNumDecimali = 2
        Me.L3InteressiDovuti.zPriorita = 0
        Me.L3InteressiDovuti.zRsData = ""
        Me.L3InteressiDovuti.zTipo = GetType(Decimal)
        '
        'L3CreditiImposta
        '
        Me.L3CreditiImposta.BackColor = System.Drawing.Color.Transparent
        Me.L3CreditiImposta.Location = New System.Drawing.Point(579, 384)
        Me.L3CreditiImposta.Name = "L3CreditiImposta"
        Me.L3CreditiImposta.Size = New System.Drawing.Size(131, 23)
        Me.L3CreditiImposta.TabIndex = 100
        Me.L3CreditiImposta.Value = ""
        Me.L3CreditiImposta.zAllineaDx = False
        Me.L3CreditiImposta.zCaption = "L3CreditiImposta"
        Me.L3CreditiImposta.zColoreBlu = False
        Me.L3CreditiImposta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3CreditiImposta.zLunLabel = 0
        Me.L3CreditiImposta.zMaiuscolo = False
        Me.L3CreditiImposta.zMaxDecimali = -1
        Me.L3CreditiImposta.zMaxLength = 16
        Me.L3CreditiImposta.zMultiLine = False
        Me.L3CreditiImposta.zNomeCampoField = "iv:CreditiImposta"
        Me.L3CreditiImposta.zNumDecimali = 2
        Me.L3CreditiImposta.zPriorita = 0
        Me.L3CreditiImposta.zRsData = ""
        Me.L3CreditiImposta.zTipo = GetType(Decimal)
        '
        'L3VersamentiAutoUE
        '
        Me.L3VersamentiAutoUE.BackColor = System.Drawing.Color.Transparent
        Me.L3VersamentiAutoUE.Location = New System.Drawing.Point(579, 353)
        Me.L3VersamentiAutoUE.Name = "L3VersamentiAutoUE"
        Me.L3VersamentiAutoUE.Size = New System.Drawing.Size(131, 23)
        Me.L3VersamentiAutoUE.TabIndex = 99
        Me.L3VersamentiAutoUE.Value = ""
        Me.L3VersamentiAutoUE.zAllineaDx = False
        Me.L3VersamentiAutoUE.zCaption = "L3VersamentiAutoUE"
        Me.L3VersamentiAutoUE.zColoreBlu = False
        Me.L3VersamentiAutoUE.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3VersamentiAutoUE.zLunLabel = 0
        Me.L3VersamentiAutoUE.zMaiuscolo = False
        Me.L3VersamentiAutoUE.zMaxDecimali = -1
        Me.L3VersamentiAutoUE.zMaxLength = 16
        Me.L3VersamentiAutoUE.zMultiLine = False
        Me.L3VersamentiAutoUE.zNomeCampoField = "iv:VersamentiAutoUE"
        Me.L3VersamentiAutoUE.zNumDecimali = 2
        Me.L3VersamentiAutoUE.zPriorita = 0
        Me.L3VersamentiAutoUE.zRsData = ""
        Me.L3VersamentiAutoUE.zTipo = GetType(Decimal)
        '
        'L3Mese
        '
        Me.L3Mese.BackColor = System.Drawing.Color.Transparent
        Me.L3Mese.Location = New System.Drawing.Point(179, 65)
        Me.L3Mese.Name = "L3Mese"
        Me.L3Mese.Size = New System.Drawing.Size(26, 24)
        Me.L3Mese.TabIndex = 96
        Me.L3Mese.Value = ""
        Me.L3Mese.zAllineaDx = False
        Me.L3Mese.zCaption = "L3Mese"
        Me.L3Mese.zColoreBlu = False
        Me.L3Mese.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L3Mese.zLunLabel = 0
        Me.L3Mese.zMaiuscolo = False
        Me.L3Mese.zMaxDecimali = -1
        Me.L3Mese.zMaxLength = 2
        Me.L3Mese.zMultiLine = False
        Me.L3Mese.zNomeCampoField = "iv:Mese"
        Me.L3Mese.zNumDecimali = 2
        Me.L3Mese.zPriorita = 0
        Me.L3Mese.zRsData = ""
        Me.L3Mese.zTipo = GetType(String)
        '
        'L3CreditoAnnoPrecedente
        '
        Me.L3CreditoAnnoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L3CreditoAnnoPrecedente.Location = New System.Drawing.Point(579, 321)
        Me.L3CreditoAnnoPrecedente.Name = "L3CreditoAnnoPrecedente"
        Me.L3CreditoAnnoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L3CreditoAnnoPrecedente.TabIndex = 98
        Me.L3CreditoAnnoPrecedente.Value = ""
        Me.L3CreditoAnnoPrecedente.zAllineaDx = False
        Me.L3CreditoAnnoPrecedente.zCaption = "L3CreditoAnnoPrecedente"
        Me.L3CreditoAnnoPrecedente.zColoreBlu = False
        Me.L3CreditoAnnoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3CreditoAnnoPrecedente.zLunLabel = 0
        Me.L3CreditoAnnoPrecedente.zMaiuscolo = False
        Me.L3CreditoAnnoPrecedente.zMaxDecimali = -1
        Me.L3CreditoAnnoPrecedente.zMaxLength = 16
        Me.L3CreditoAnnoPrecedente.zMultiLine = False
        Me.L3CreditoAnnoPrecedente.zNomeCampoField = "iv:CreditoAnnoPrecedente"
        Me.L3CreditoAnnoPrecedente.zNumDecimali = 2
        Me.L3CreditoAnnoPrecedente.zPriorita = 0
        Me.L3CreditoAnnoPrecedente.zRsData = ""
        Me.L3CreditoAnnoPrecedente.zTipo = GetType(Decimal)
        '
        'L3IvaDetratta
        '
        Me.L3IvaDetratta.BackColor = System.Drawing.Color.Transparent
        Me.L3IvaDetratta.Location = New System.Drawing.Point(581, 194)
        Me.L3IvaDetratta.Name = "L3IvaDetratta"
        Me.L3IvaDetratta.Size = New System.Drawing.Size(131, 23)
        Me.L3IvaDetratta.TabIndex = 85
        Me.L3IvaDetratta.Value = ""
        Me.L3IvaDetratta.zAllineaDx = False
        Me.L3IvaDetratta.zCaption = "L3IvaDetratta"
        Me.L3IvaDetratta.zColoreBlu = False
        Me.L3IvaDetratta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3IvaDetratta.zLunLabel = 0
        Me.L3IvaDetratta.zMaiuscolo = False
        Me.L3IvaDetratta.zMaxDecimali = -1
        Me.L3IvaDetratta.zMaxLength = 16
        Me.L3IvaDetratta.zMultiLine = False
        Me.L3IvaDetratta.zNomeCampoField = "iv:IvaDetratta"
        Me.L3IvaDetratta.zNumDecimali = 2
        Me.L3IvaDetratta.zPriorita = 0
        Me.L3IvaDetratta.zRsData = ""
        Me.L3IvaDetratta.zTipo = GetType(Decimal)
        '
        'L3CreditoPeriodoPrecedente
        '
        Me.L3CreditoPeriodoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L3CreditoPeriodoPrecedente.Location = New System.Drawing.Point(579, 289)
        Me.L3CreditoPeriodoPrecedente.Name = "L3CreditoPeriodoPrecedente"
        Me.L3CreditoPeriodoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L3CreditoPeriodoPrecedente.TabIndex = 97
        Me.L3CreditoPeriodoPrecedente.Value = ""
        Me.L3CreditoPeriodoPrecedente.zAllineaDx = False
        Me.L3CreditoPeriodoPrecedente.zCaption = "L3CreditoPeriodoPrecedente"
        Me.L3CreditoPeriodoPrecedente.zColoreBlu = False
        Me.L3CreditoPeriodoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3CreditoPeriodoPrecedente.zLunLabel = 0
        Me.L3CreditoPeriodoPrecedente.zMaiuscolo = False
        Me.L3CreditoPeriodoPrecedente.zMaxDecimali = -1
        Me.L3CreditoPeriodoPrecedente.zMaxLength = 16
        Me.L3CreditoPeriodoPrecedente.zMultiLine = False
        Me.L3CreditoPeriodoPrecedente.zNomeCampoField = "iv:CreditoPeriodoPrecedente"
        Me.L3CreditoPeriodoPrecedente.zNumDecimali = 2
        Me.L3CreditoPeriodoPrecedente.zPriorita = 0
        Me.L3CreditoPeriodoPrecedente.zRsData = ""
        Me.L3CreditoPeriodoPrecedente.zTipo = GetType(Decimal)
        '
        'L3Subfornitura
        '
        Me.L3Subfornitura.BackColor = System.Drawing.Color.Transparent
        Me.L3Subfornitura.Location = New System.Drawing.Point(430, 69)
        Me.L3Subfornitura.Name = "L3Subfornitura"
        Me.L3Subfornitura.Size = New System.Drawing.Size(14, 20)
        Me.L3Subfornitura.TabIndex = 87
        Me.L3Subfornitura.Value = ""
        Me.L3Subfornitura.zAllineaDx = False
        Me.L3Subfornitura.zCaption = "L3Subfornitura"
        Me.L3Subfornitura.zColoreBlu = False
        Me.L3Subfornitura.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L3Subfornitura.zLunLabel = 0
        Me.L3Subfornitura.zMaiuscolo = False
        Me.L3Subfornitura.zMaxDecimali = -1
        Me.L3Subfornitura.zMaxLength = 16
        Me.L3Subfornitura.zMultiLine = False
        Me.L3Subfornitura.zNomeCampoField = "iv:Subfornitura"
        Me.L3Subfornitura.zNumDecimali = 2
        Me.L3Subfornitura.zPriorita = 0
        Me.L3Subfornitura.zRsData = ""
        Me.L3Subfornitura.zTipo = GetType(Boolean)
        '
        'L3DebitoPrecedente
        '
        Me.L3DebitoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L3DebitoPrecedente.Location = New System.Drawing.Point(389, 257)
        Me.L3DebitoPrecedente.Name = "L3DebitoPrecedente"
        Me.L3DebitoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L3DebitoPrecedente.TabIndex = 95
        Me.L3DebitoPrecedente.Value = ""
        Me.L3DebitoPrecedente.zAllineaDx = False
        Me.L3DebitoPrecedente.zCaption = "L3DebitoPrecedente"
        Me.L3DebitoPrecedente.zColoreBlu = False
        Me.L3DebitoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3DebitoPrecedente.zLunLabel = 0
        Me.L3DebitoPrecedente.zMaiuscolo = False
        Me.L3DebitoPrecedente.zMaxDecimali = -1
        Me.L3DebitoPrecedente.zMaxLength = 16
        Me.L3DebitoPrecedente.zMultiLine = False
        Me.L3DebitoPrecedente.zNomeCampoField = "iv:DebitoPrecedente"
        Me.L3DebitoPrecedente.zNumDecimali = 2
        Me.L3DebitoPrecedente.zPriorita = 0
        Me.L3DebitoPrecedente.zRsData = ""
        Me.L3DebitoPrecedente.zTipo = GetType(Decimal)
        '
        'L3EventiEccezionali
        '
        Me.L3EventiEccezionali.BackColor = System.Drawing.Color.Transparent
        Me.L3EventiEccezionali.Location = New System.Drawing.Point(592, 69)
        Me.L3EventiEccezionali.Name = "L3EventiEccezionali"
        Me.L3EventiEccezionali.Size = New System.Drawing.Size(23, 20)
        Me.L3EventiEccezionali.TabIndex = 88
        Me.L3EventiEccezionali.Value = ""
        Me.L3EventiEccezionali.zAllineaDx = False
        Me.L3EventiEccezionali.zCaption = "L3EventiEccezionali"
        Me.L3EventiEccezionali.zColoreBlu = False
        Me.L3EventiEccezionali.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L3EventiEccezionali.zLunLabel = 0
        Me.L3EventiEccezionali.zMaiuscolo = False
        Me.L3EventiEccezionali.zMaxDecimali = -1
        Me.L3EventiEccezionali.zMaxLength = 2
        Me.L3EventiEccezionali.zMultiLine = False
        Me.L3EventiEccezionali.zNomeCampoField = "iv:EventiEccezionali"
        Me.L3EventiEccezionali.zNumDecimali = 2
        Me.L3EventiEccezionali.zPriorita = 0
        Me.L3EventiEccezionali.zRsData = ""
        Me.L3EventiEccezionali.zTipo = GetType(String)
        '
        'L3IvaCredito
        '
        Me.L3IvaCredito.BackColor = System.Drawing.Color.Transparent
        Me.L3IvaCredito.Location = New System.Drawing.Point(579, 226)
        Me.L3IvaCredito.Name = "L3IvaCredito"
        Me.L3IvaCredito.Size = New System.Drawing.Size(131, 23)
        Me.L3IvaCredito.TabIndex = 93
        Me.L3IvaCredito.Value = ""
        Me.L3IvaCredito.zAllineaDx = False
        Me.L3IvaCredito.zCaption = "L3IvaCredito"
        Me.L3IvaCredito.zColoreBlu = False
        Me.L3IvaCredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3IvaCredito.zLunLabel = 0
        Me.L3IvaCredito.zMaiuscolo = False
        Me.L3IvaCredito.zMaxDecimali = -1
        Me.L3IvaCredito.zMaxLength = 16
        Me.L3IvaCredito.zMultiLine = False
        Me.L3IvaCredito.zNomeCampoField = "iv:IvaCredito"
        Me.L3IvaCredito.zNumDecimali = 2
        Me.L3IvaCredito.zPriorita = 0
        Me.L3IvaCredito.zRsData = ""
        Me.L3IvaCredito.zTipo = GetType(Decimal)
        '
        'L3TotaleOperazioniAttive
        '
        Me.L3TotaleOperazioniAttive.BackColor = System.Drawing.Color.Transparent
        Me.L3TotaleOperazioniAttive.Location = New System.Drawing.Point(390, 98)
        Me.L3TotaleOperazioniAttive.Name = "L3TotaleOperazioniAttive"
        Me.L3TotaleOperazioniAttive.Size = New System.Drawing.Size(131, 23)
        Me.L3TotaleOperazioniAttive.TabIndex = 89
        Me.L3TotaleOperazioniAttive.Value = ""
        Me.L3TotaleOperazioniAttive.zAllineaDx = False
        Me.L3TotaleOperazioniAttive.zCaption = "L3TotaleOperazioniAttive"
        Me.L3TotaleOperazioniAttive.zColoreBlu = False
        Me.L3TotaleOperazioniAttive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3TotaleOperazioniAttive.zLunLabel = 0
        Me.L3TotaleOperazioniAttive.zMaiuscolo = False
        Me.L3TotaleOperazioniAttive.zMaxDecimali = -1
        Me.L3TotaleOperazioniAttive.zMaxLength = 16
        Me.L3TotaleOperazioniAttive.zMultiLine = False
        Me.L3TotaleOperazioniAttive.zNomeCampoField = "iv:TotaleOperazioniAttive"
        Me.L3TotaleOperazioniAttive.zNumDecimali = 2
        Me.L3TotaleOperazioniAttive.zPriorita = 0
        Me.L3TotaleOperazioniAttive.zRsData = ""
        Me.L3TotaleOperazioniAttive.zTipo = GetType(Decimal)
        '
        'L3IvaDovuta
        '
        Me.L3IvaDovuta.BackColor = System.Drawing.Color.Transparent
        Me.L3IvaDovuta.Location = New System.Drawing.Point(389, 226)
        Me.L3IvaDovuta.Name = "L3IvaDovuta"
        Me.L3IvaDovuta.Size = New System.Drawing.Size(131, 23)
        Me.L3IvaDovuta.TabIndex = 92
        Me.L3IvaDovuta.Value = ""
        Me.L3IvaDovuta.zAllineaDx = False
        Me.L3IvaDovuta.zCaption = "L3IvaDovuta"
        Me.L3IvaDovuta.zColoreBlu = False
        Me.L3IvaDovuta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3IvaDovuta.zLunLabel = 0
        Me.L3IvaDovuta.zMaiuscolo = False
        Me.L3IvaDovuta.zMaxDecimali = -1
        Me.L3IvaDovuta.zMaxLength = 16
        Me.L3IvaDovuta.zMultiLine = False
        Me.L3IvaDovuta.zNomeCampoField = "iv:IvaDovuta"
        Me.L3IvaDovuta.zNumDecimali = 2
        Me.L3IvaDovuta.zPriorita = 0
        Me.L3IvaDovuta.zRsData = ""
        Me.L3IvaDovuta.zTipo = GetType(Decimal)
        '
        'L3TotaleOperazioniPassive
        '
        Me.L3TotaleOperazioniPassive.BackColor = System.Drawing.Color.Transparent
        Me.L3TotaleOperazioniPassive.Location = New System.Drawing.Point(581, 130)
        Me.L3TotaleOperazioniPassive.Name = "L3TotaleOperazioniPassive"
        Me.L3TotaleOperazioniPassive.Size = New System.Drawing.Size(131, 23)
        Me.L3TotaleOperazioniPassive.TabIndex = 90
        Me.L3TotaleOperazioniPassive.Value = ""
        Me.L3TotaleOperazioniPassive.zAllineaDx = False
        Me.L3TotaleOperazioniPassive.zCaption = "L3TotaleOperazioniPassive"
        Me.L3TotaleOperazioniPassive.zColoreBlu = False
        Me.L3TotaleOperazioniPassive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3TotaleOperazioniPassive.zLunLabel = 0
        Me.L3TotaleOperazioniPassive.zMaiuscolo = False
        Me.L3TotaleOperazioniPassive.zMaxDecimali = -1
        Me.L3TotaleOperazioniPassive.zMaxLength = 16
        Me.L3TotaleOperazioniPassive.zMultiLine = False
        Me.L3TotaleOperazioniPassive.zNomeCampoField = "iv:TotaleOperazioniPassive"
        Me.L3TotaleOperazioniPassive.zNumDecimali = 2
        Me.L3TotaleOperazioniPassive.zPriorita = 0
        Me.L3TotaleOperazioniPassive.zRsData = ""
        Me.L3TotaleOperazioniPassive.zTipo = GetType(Decimal)
        '
        'L3IvaEsigibile
        '
        Me.L3IvaEsigibile.BackColor = System.Drawing.Color.Transparent
        Me.L3IvaEsigibile.Location = New System.Drawing.Point(389, 164)
        Me.L3IvaEsigibile.Name = "L3IvaEsigibile"
        Me.L3IvaEsigibile.Size = New System.Drawing.Size(131, 23)
        Me.L3IvaEsigibile.TabIndex = 91
        Me.L3IvaEsigibile.Value = ""
        Me.L3IvaEsigibile.zAllineaDx = False
        Me.L3IvaEsigibile.zCaption = "L3IvaEsigibile"
        Me.L3IvaEsigibile.zColoreBlu = False
        Me.L3IvaEsigibile.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3IvaEsigibile.zLunLabel = 0
        Me.L3IvaEsigibile.zMaiuscolo = False
        Me.L3IvaEsigibile.zMaxDecimali = -1
        Me.L3IvaEsigibile.zMaxLength = 16
        Me.L3IvaEsigibile.zMultiLine = False
        Me.L3IvaEsigibile.zNomeCampoField = "iv:IvaEsigibile"
        Me.L3IvaEsigibile.zNumDecimali = 2
        Me.L3IvaEsigibile.zPriorita = 0
        Me.L3IvaEsigibile.zRsData = ""
        Me.L3IvaEsigibile.zTipo = GetType(Decimal)
        '
        'L3ImportoACredito
        '
        Me.L3ImportoACredito.BackColor = System.Drawing.Color.Transparent
        Me.L3ImportoACredito.Location = New System.Drawing.Point(579, 481)
        Me.L3ImportoACredito.Name = "L3ImportoACredito"
        Me.L3ImportoACredito.Size = New System.Drawing.Size(131, 23)
        Me.L3ImportoACredito.TabIndex = 104
        Me.L3ImportoACredito.Value = ""
        Me.L3ImportoACredito.zAllineaDx = False
        Me.L3ImportoACredito.zCaption = "L3ImportoACredito"
        Me.L3ImportoACredito.zColoreBlu = False
        Me.L3ImportoACredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3ImportoACredito.zLunLabel = 0
        Me.L3ImportoACredito.zMaiuscolo = False
        Me.L3ImportoACredito.zMaxDecimali = -1
        Me.L3ImportoACredito.zMaxLength = 16
        Me.L3ImportoACredito.zMultiLine = False
        Me.L3ImportoACredito.zNomeCampoField = "iv:ImportoACredito"
        Me.L3ImportoACredito.zNumDecimali = 2
        Me.L3ImportoACredito.zPriorita = 0
        Me.L3ImportoACredito.zRsData = ""
        Me.L3ImportoACredito.zTipo = GetType(Decimal)
        '
        'L3ImportoDaVersare
        '
        Me.L3ImportoDaVersare.BackColor = System.Drawing.Color.Transparent
        Me.L3ImportoDaVersare.Location = New System.Drawing.Point(390, 481)
        Me.L3ImportoDaVersare.Name = "L3ImportoDaVersare"
        Me.L3ImportoDaVersare.Size = New System.Drawing.Size(131, 23)
        Me.L3ImportoDaVersare.TabIndex = 103
        Me.L3ImportoDaVersare.Value = ""
        Me.L3ImportoDaVersare.zAllineaDx = False
        Me.L3ImportoDaVersare.zCaption = "L3ImportoDaVersare"
        Me.L3ImportoDaVersare.zColoreBlu = False
        Me.L3ImportoDaVersare.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L3ImportoDaVersare.zLunLabel = 0
        Me.L3ImportoDaVersare.zMaiuscolo = False
        Me.L3ImportoDaVersare.zMaxDecimali = -1
        Me.L3ImportoDaVersare.zMaxLength = 16
        Me.L3ImportoDaVersare.zMultiLine = False
        Me.L3ImportoDaVersare.zNomeCampoField = "iv:ImportoDaVersare"
        Me.L3ImportoDaVersare.zNumDecimali = 2
        Me.L3ImportoDaVersare.zPriorita = 0
        Me.L3ImportoDaVersare.zRsData = ""
        Me.L3ImportoDaVersare.zTipo = GetType(Decimal)
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.ComunicazioneLiquidazioneIvaDati
        Me.PictureBox3.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(724, 526)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 105
        Me.PictureBox3.TabStop = False
        '
        'L2Trimestre
        '
        Me.L2Trimestre.BackColor = System.Drawing.Color.Transparent
        Me.L2Trimestre.Location = New System.Drawing.Point(289, 65)
        Me.L2Trimestre.Name = "L2Trimestre"
        Me.L2Trimestre.Size = New System.Drawing.Size(23, 24)
        Me.L2Trimestre.TabIndex = 94
        Me.L2Trimestre.Value = ""
        Me.L2Trimestre.zAllineaDx = False
        Me.L2Trimestre.zCaption = "L2Trimestre"
        Me.L2Trimestre.zColoreBlu = False
        Me.L2Trimestre.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L2Trimestre.zLunLabel = 0
        Me.L2Trimestre.zMaiuscolo = False
        Me.L2Trimestre.zMaxDecimali = -1
        Me.L2Trimestre.zMaxLength = 1
        Me.L2Trimestre.zMultiLine = False
        Me.L2Trimestre.zNomeCampoField = "iv:Trimestre"
        Me.L2Trimestre.zNumDecimali = 2
        Me.L2Trimestre.zPriorita = 0
        Me.L2Trimestre.zRsData = ""
        Me.L2Trimestre.zTipo = GetType(String)
        '
        'L2Acconto
        '
        Me.L2Acconto.BackColor = System.Drawing.Color.Transparent
        Me.L2Acconto.Location = New System.Drawing.Point(579, 449)
        Me.L2Acconto.Name = "L2Acconto"
        Me.L2Acconto.Size = New System.Drawing.Size(131, 23)
        Me.L2Acconto.TabIndex = 102
        Me.L2Acconto.Value = ""
        Me.L2Acconto.zAllineaDx = False
        Me.L2Acconto.zCaption = "L2Acconto"
        Me.L2Acconto.zColoreBlu = False
        Me.L2Acconto.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2Acconto.zLunLabel = 0
        Me.L2Acconto.zMaiuscolo = False
        Me.L2Acconto.zMaxDecimali = -1
        Me.L2Acconto.zMaxLength = 16
        Me.L2Acconto.zMultiLine = False
        Me.L2Acconto.zNomeCampoField = "iv:Acconto"
        Me.L2Acconto.zNumDecimali = 2
        Me.L2Acconto.zPriorita = 0
        Me.L2Acconto.zRsData = ""
        Me.L2Acconto.zTipo = GetType(Decimal)
        '
        'L2InteressiDovuti
        '
        Me.L2InteressiDovuti.BackColor = System.Drawing.Color.Transparent
        Me.L2InteressiDovuti.Location = New System.Drawing.Point(389, 417)
        Me.L2InteressiDovuti.Name = "L2InteressiDovuti"
        Me.L2InteressiDovuti.Size = New System.Drawing.Size(131, 23)
        Me.L2InteressiDovuti.TabIndex = 101
        Me.L2InteressiDovuti.Value = ""
        Me.L2InteressiDovuti.zAllineaDx = False
        Me.L2InteressiDovuti.zCaption = "L2InteressiDovuti"
        Me.L2InteressiDovuti.zColoreBlu = False
        Me.L2InteressiDovuti.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2InteressiDovuti.zLunLabel = 0
        Me.L2InteressiDovuti.zMaiuscolo = False
        Me.L2InteressiDovuti.zMaxDecimali = -1
        Me.L2InteressiDovuti.zMaxLength = 16
        Me.L2InteressiDovuti.zMultiLine = False
        Me.L2InteressiDovuti.zNomeCampoField = "iv:InteressiDovuti"
        Me.L2InteressiDovuti.zNumDecimali = 2
        Me.L2InteressiDovuti.zPriorita = 0
        Me.L2InteressiDovuti.zRsData = ""
        Me.L2InteressiDovuti.zTipo = GetType(Decimal)
        '
        'L2CreditiImposta
        '
        Me.L2CreditiImposta.BackColor = System.Drawing.Color.Transparent
        Me.L2CreditiImposta.Location = New System.Drawing.Point(579, 385)
        Me.L2CreditiImposta.Name = "L2CreditiImposta"
        Me.L2CreditiImposta.Size = New System.Drawing.Size(131, 23)
        Me.L2CreditiImposta.TabIndex = 100
        Me.L2CreditiImposta.Value = ""
        Me.L2CreditiImposta.zAllineaDx = False
        Me.L2CreditiImposta.zCaption = "L2CreditiImposta"
        Me.L2CreditiImposta.zColoreBlu = False
        Me.L2CreditiImposta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2CreditiImposta.zLunLabel = 0
        Me.L2CreditiImposta.zMaiuscolo = False
        Me.L2CreditiImposta.zMaxDecimali = -1
        Me.L2CreditiImposta.zMaxLength = 16
        Me.L2CreditiImposta.zMultiLine = False
        Me.L2CreditiImposta.zNomeCampoField = "iv:CreditiImposta"
        Me.L2CreditiImposta.zNumDecimali = 2
        Me.L2CreditiImposta.zPriorita = 0
        Me.L2CreditiImposta.zRsData = ""
        Me.L2CreditiImposta.zTipo = GetType(Decimal)
        '
        'L2VersamentiAutoUE
        '
        Me.L2VersamentiAutoUE.BackColor = System.Drawing.Color.Transparent
        Me.L2VersamentiAutoUE.Location = New System.Drawing.Point(579, 354)
        Me.L2VersamentiAutoUE.Name = "L2VersamentiAutoUE"
        Me.L2VersamentiAutoUE.Size = New System.Drawing.Size(131, 23)
        Me.L2VersamentiAutoUE.TabIndex = 99
        Me.L2VersamentiAutoUE.Value = ""
        Me.L2VersamentiAutoUE.zAllineaDx = False
        Me.L2VersamentiAutoUE.zCaption = "L2VersamentiAutoUE"
        Me.L2VersamentiAutoUE.zColoreBlu = False
        Me.L2VersamentiAutoUE.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2VersamentiAutoUE.zLunLabel = 0
        Me.L2VersamentiAutoUE.zMaiuscolo = False
        Me.L2VersamentiAutoUE.zMaxDecimali = -1
        Me.L2VersamentiAutoUE.zMaxLength = 16
        Me.L2VersamentiAutoUE.zMultiLine = False
        Me.L2VersamentiAutoUE.zNomeCampoField = "iv:VersamentiAutoUE"
        Me.L2VersamentiAutoUE.zNumDecimali = 2
        Me.L2VersamentiAutoUE.zPriorita = 0
        Me.L2VersamentiAutoUE.zRsData = ""
        Me.L2VersamentiAutoUE.zTipo = GetType(Decimal)
        '
        'L2Mese
        '
        Me.L2Mese.BackColor = System.Drawing.Color.Transparent
        Me.L2Mese.Location = New System.Drawing.Point(179, 65)
        Me.L2Mese.Name = "L2Mese"
        Me.L2Mese.Size = New System.Drawing.Size(26, 24)
        Me.L2Mese.TabIndex = 96
        Me.L2Mese.Value = ""
        Me.L2Mese.zAllineaDx = False
        Me.L2Mese.zCaption = "L2Mese"
        Me.L2Mese.zColoreBlu = False
        Me.L2Mese.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L2Mese.zLunLabel = 0
        Me.L2Mese.zMaiuscolo = False
        Me.L2Mese.zMaxDecimali = -1
        Me.L2Mese.zMaxLength = 2
        Me.L2Mese.zMultiLine = False
        Me.L2Mese.zNomeCampoField = "iv:Mese"
        Me.L2Mese.zNumDecimali = 2
        Me.L2Mese.zPriorita = 0
        Me.L2Mese.zRsData = ""
        Me.L2Mese.zTipo = GetType(String)
        '
        'L2CreditoAnnoPrecedente
        '
        Me.L2CreditoAnnoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L2CreditoAnnoPrecedente.Location = New System.Drawing.Point(579, 322)
        Me.L2CreditoAnnoPrecedente.Name = "L2CreditoAnnoPrecedente"
        Me.L2CreditoAnnoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L2CreditoAnnoPrecedente.TabIndex = 98
        Me.L2CreditoAnnoPrecedente.Value = ""
        Me.L2CreditoAnnoPrecedente.zAllineaDx = False
        Me.L2CreditoAnnoPrecedente.zCaption = "L2CreditoAnnoPrecedente"
        Me.L2CreditoAnnoPrecedente.zColoreBlu = False
        Me.L2CreditoAnnoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2CreditoAnnoPrecedente.zLunLabel = 0
        Me.L2CreditoAnnoPrecedente.zMaiuscolo = False
        Me.L2CreditoAnnoPrecedente.zMaxDecimali = -1
        Me.L2CreditoAnnoPrecedente.zMaxLength = 16
        Me.L2CreditoAnnoPrecedente.zMultiLine = False
        Me.L2CreditoAnnoPrecedente.zNomeCampoField = "iv:CreditoAnnoPrecedente"
        Me.L2CreditoAnnoPrecedente.zNumDecimali = 2
        Me.L2CreditoAnnoPrecedente.zPriorita = 0
        Me.L2CreditoAnnoPrecedente.zRsData = ""
        Me.L2CreditoAnnoPrecedente.zTipo = GetType(Decimal)
        '
        'LabelMultiLine4
        '
        Me.LabelMultiLine4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine4.Location = New System.Drawing.Point(741, 330)
        Me.LabelMultiLine4.Name = "LabelMultiLine4"
        Me.LabelMultiLine4.Size = New System.Drawing.Size(134, 121)
        Me.LabelMultiLine4.TabIndex = 538
        Me.LabelMultiLine4.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine4.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine4.zText = "Iva da versare:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(VP6, col. 1 + VP7 + VP12) – (VP6, col. 2 + VP8 + VP9 + VP10 + VP11 + VP13)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Iva a credito:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(VP6, col. 2 + VP8 + VP9 + VP10 + VP11 + VP13) – (VP6, col. 1 + VP7 + VP12) "
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(744, 9)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(134, 85)
        Me.LabelMultiLine3.TabIndex = 537
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine3.zText = "Gli elementi Mese e Trimestre sono tra loro alternativi, ma uno deve essere pres" & _
            "ente;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mese: da 1 a 12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "trimestre: da 1 a 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.L1Metodo)
        Me.Panel1.Controls.Add(Me.L1NumeroModulo)
        Me.Panel1.Controls.Add(Me.L1Trimestre)
        Me.Panel1.Controls.Add(Me.L1Acconto)
        Me.Panel1.Controls.Add(Me.L1InteressiDovuti)
        Me.Panel1.Controls.Add(Me.L1CreditiImposta)
        Me.Panel1.Controls.Add(Me.L1VersamentiAutoUE)
        Me.Panel1.Controls.Add(Me.L1Mese)
        Me.Panel1.Controls.Add(Me.L1CreditoAnnoPrecedente)
        Me.Panel1.Controls.Add(Me.L1IvaDetratta)
        Me.Panel1.Controls.Add(Me.L1CreditoPeriodoPrecedente)
        Me.Panel1.Controls.Add(Me.L1Subfornitura)
        Me.Panel1.Controls.Add(Me.L1DebitoPrecedente)
        Me.Panel1.Controls.Add(Me.L1EventiEccezionali)
        Me.Panel1.Controls.Add(Me.L1IvaCredito)
        Me.Panel1.Controls.Add(Me.L1TotaleOperazioniAttive)
        Me.Panel1.Controls.Add(Me.L1IvaDovuta)
        Me.Panel1.Controls.Add(Me.L1TotaleOperazioniPassive)
        Me.Panel1.Controls.Add(Me.L1IvaEsigibile)
        Me.Panel1.Controls.Add(Me.L1ImportoACredito)
        Me.Panel1.Controls.Add(Me.L1ImportoDaVersare)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(10, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 535)
        Me.Panel1.TabIndex = 534
        '
        'L1Metodo
        '
        Me.L1Metodo.BackColor = System.Drawing.Color.Transparent
        Me.L1Metodo.Location = New System.Drawing.Point(487, 449)
        Me.L1Metodo.Name = "L1Metodo"
        Me.L1Metodo.Size = New System.Drawing.Size(78, 23)
        Me.L1Metodo.TabIndex = 107
        Me.L1Metodo.Value = ""
        Me.L1Metodo.zAllineaDx = False
        Me.L1Metodo.zCaption = "Metodo"
        Me.L1Metodo.zColoreBlu = False
        Me.L1Metodo.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1Metodo.zLunLabel = 55
        Me.L1Metodo.zMaiuscolo = False
        Me.L1Metodo.zMaxDecimali = -1
        Me.L1Metodo.zMaxLength = 2
        Me.L1Metodo.zMultiLine = False
        Me.L1Metodo.zNomeCampoField = "iv:Metodo"
        Me.L1Metodo.zNumDecimali = 2
        Me.L1Metodo.zPriorita = 0
        Me.L1Metodo.zRsData = ""
        Me.L1Metodo.zTipo = GetType(String)
        '
        'L1NumeroModulo
        '
        Me.L1NumeroModulo.BackColor = System.Drawing.Color.Transparent
        Me.L1NumeroModulo.Enabled = False
        Me.L1NumeroModulo.Location = New System.Drawing.Point(576, 14)
        Me.L1NumeroModulo.Name = "L1NumeroModulo"
        Me.L1NumeroModulo.Size = New System.Drawing.Size(26, 20)
        Me.L1NumeroModulo.TabIndex = 106
        Me.L1NumeroModulo.Value = ""
        Me.L1NumeroModulo.zAllineaDx = False
        Me.L1NumeroModulo.zCaption = "L1NumeroModulo"
        Me.L1NumeroModulo.zColoreBlu = False
        Me.L1NumeroModulo.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L1NumeroModulo.zLunLabel = 0
        Me.L1NumeroModulo.zMaiuscolo = False
        Me.L1NumeroModulo.zMaxDecimali = -1
        Me.L1NumeroModulo.zMaxLength = 2
        Me.L1NumeroModulo.zMultiLine = False
        Me.L1NumeroModulo.zNomeCampoField = "iv:NumeroModulo"
        Me.L1NumeroModulo.zNumDecimali = 2
        Me.L1NumeroModulo.zPriorita = 0
        Me.L1NumeroModulo.zRsData = ""
        Me.L1NumeroModulo.zTipo = GetType(String)
        '
        'L1Trimestre
        '
        Me.L1Trimestre.BackColor = System.Drawing.Color.Transparent
        Me.L1Trimestre.Location = New System.Drawing.Point(288, 65)
        Me.L1Trimestre.Name = "L1Trimestre"
        Me.L1Trimestre.Size = New System.Drawing.Size(23, 24)
        Me.L1Trimestre.TabIndex = 94
        Me.L1Trimestre.Value = ""
        Me.L1Trimestre.zAllineaDx = False
        Me.L1Trimestre.zCaption = "L1Trimestre"
        Me.L1Trimestre.zColoreBlu = False
        Me.L1Trimestre.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L1Trimestre.zLunLabel = 0
        Me.L1Trimestre.zMaiuscolo = False
        Me.L1Trimestre.zMaxDecimali = -1
        Me.L1Trimestre.zMaxLength = 1
        Me.L1Trimestre.zMultiLine = False
        Me.L1Trimestre.zNomeCampoField = "iv:Trimestre"
        Me.L1Trimestre.zNumDecimali = 2
        Me.L1Trimestre.zPriorita = 0
        Me.L1Trimestre.zRsData = ""
        Me.L1Trimestre.zTipo = GetType(String)
        '
        'L1Acconto
        '
        Me.L1Acconto.BackColor = System.Drawing.Color.Transparent
        Me.L1Acconto.Location = New System.Drawing.Point(580, 449)
        Me.L1Acconto.Name = "L1Acconto"
        Me.L1Acconto.Size = New System.Drawing.Size(131, 23)
        Me.L1Acconto.TabIndex = 102
        Me.L1Acconto.Value = ""
        Me.L1Acconto.zAllineaDx = False
        Me.L1Acconto.zCaption = "L1Acconto"
        Me.L1Acconto.zColoreBlu = False
        Me.L1Acconto.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1Acconto.zLunLabel = 0
        Me.L1Acconto.zMaiuscolo = False
        Me.L1Acconto.zMaxDecimali = -1
        Me.L1Acconto.zMaxLength = 16
        Me.L1Acconto.zMultiLine = False
        Me.L1Acconto.zNomeCampoField = "iv:Acconto"
        Me.L1Acconto.zNumDecimali = 2
        Me.L1Acconto.zPriorita = 0
        Me.L1Acconto.zRsData = ""
        Me.L1Acconto.zTipo = GetType(Decimal)
        '
        'L1InteressiDovuti
        '
        Me.L1InteressiDovuti.BackColor = System.Drawing.Color.Transparent
        Me.L1InteressiDovuti.Location = New System.Drawing.Point(389, 417)
        Me.L1InteressiDovuti.Name = "L1InteressiDovuti"
        Me.L1InteressiDovuti.Size = New System.Drawing.Size(131, 23)
        Me.L1InteressiDovuti.TabIndex = 101
        Me.L1InteressiDovuti.Value = ""
        Me.L1InteressiDovuti.zAllineaDx = False
        Me.L1InteressiDovuti.zCaption = "L1InteressiDovuti"
        Me.L1InteressiDovuti.zColoreBlu = False
        Me.L1InteressiDovuti.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1InteressiDovuti.zLunLabel = 0
        Me.L1InteressiDovuti.zMaiuscolo = False
        Me.L1InteressiDovuti.zMaxDecimali = -1
        Me.L1InteressiDovuti.zMaxLength = 16
        Me.L1InteressiDovuti.zMultiLine = False
        Me.L1InteressiDovuti.zNomeCampoField = "iv:InteressiDovuti"
        Me.L1InteressiDovuti.zNumDecimali = 2
        Me.L1InteressiDovuti.zPriorita = 0
        Me.L1InteressiDovuti.zRsData = ""
        Me.L1InteressiDovuti.zTipo = GetType(Decimal)
        '
        'L1CreditiImposta
        '
        Me.L1CreditiImposta.BackColor = System.Drawing.Color.Transparent
        Me.L1CreditiImposta.Location = New System.Drawing.Point(580, 386)
        Me.L1CreditiImposta.Name = "L1CreditiImposta"
        Me.L1CreditiImposta.Size = New System.Drawing.Size(131, 23)
        Me.L1CreditiImposta.TabIndex = 100
        Me.L1CreditiImposta.Value = ""
        Me.L1CreditiImposta.zAllineaDx = False
        Me.L1CreditiImposta.zCaption = "L1CreditiImposta"
        Me.L1CreditiImposta.zColoreBlu = False
        Me.L1CreditiImposta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1CreditiImposta.zLunLabel = 0
        Me.L1CreditiImposta.zMaiuscolo = False
        Me.L1CreditiImposta.zMaxDecimali = -1
        Me.L1CreditiImposta.zMaxLength = 16
        Me.L1CreditiImposta.zMultiLine = False
        Me.L1CreditiImposta.zNomeCampoField = "iv:CreditiImposta"
        Me.L1CreditiImposta.zNumDecimali = 2
        Me.L1CreditiImposta.zPriorita = 0
        Me.L1CreditiImposta.zRsData = ""
        Me.L1CreditiImposta.zTipo = GetType(Decimal)
        '
        'L1VersamentiAutoUE
        '
        Me.L1VersamentiAutoUE.BackColor = System.Drawing.Color.Transparent
        Me.L1VersamentiAutoUE.Location = New System.Drawing.Point(580, 353)
        Me.L1VersamentiAutoUE.Name = "L1VersamentiAutoUE"
        Me.L1VersamentiAutoUE.Size = New System.Drawing.Size(131, 23)
        Me.L1VersamentiAutoUE.TabIndex = 99
        Me.L1VersamentiAutoUE.Value = ""
        Me.L1VersamentiAutoUE.zAllineaDx = False
        Me.L1VersamentiAutoUE.zCaption = "L1VersamentiAutoUE"
        Me.L1VersamentiAutoUE.zColoreBlu = False
        Me.L1VersamentiAutoUE.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1VersamentiAutoUE.zLunLabel = 0
        Me.L1VersamentiAutoUE.zMaiuscolo = False
        Me.L1VersamentiAutoUE.zMaxDecimali = -1
        Me.L1VersamentiAutoUE.zMaxLength = 16
        Me.L1VersamentiAutoUE.zMultiLine = False
        Me.L1VersamentiAutoUE.zNomeCampoField = "iv:VersamentiAutoUE"
        Me.L1VersamentiAutoUE.zNumDecimali = 2
        Me.L1VersamentiAutoUE.zPriorita = 0
        Me.L1VersamentiAutoUE.zRsData = ""
        Me.L1VersamentiAutoUE.zTipo = GetType(Decimal)
        '
        'L1Mese
        '
        Me.L1Mese.BackColor = System.Drawing.Color.Transparent
        Me.L1Mese.Location = New System.Drawing.Point(178, 65)
        Me.L1Mese.Name = "L1Mese"
        Me.L1Mese.Size = New System.Drawing.Size(26, 24)
        Me.L1Mese.TabIndex = 96
        Me.L1Mese.Value = ""
        Me.L1Mese.zAllineaDx = False
        Me.L1Mese.zCaption = "L1Mese"
        Me.L1Mese.zColoreBlu = False
        Me.L1Mese.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.L1Mese.zLunLabel = 0
        Me.L1Mese.zMaiuscolo = False
        Me.L1Mese.zMaxDecimali = -1
        Me.L1Mese.zMaxLength = 2
        Me.L1Mese.zMultiLine = False
        Me.L1Mese.zNomeCampoField = "iv:Mese"
        Me.L1Mese.zNumDecimali = 2
        Me.L1Mese.zPriorita = 0
        Me.L1Mese.zRsData = ""
        Me.L1Mese.zTipo = GetType(String)
        '
        'L1CreditoAnnoPrecedente
        '
        Me.L1CreditoAnnoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L1CreditoAnnoPrecedente.Location = New System.Drawing.Point(580, 321)
        Me.L1CreditoAnnoPrecedente.Name = "L1CreditoAnnoPrecedente"
        Me.L1CreditoAnnoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L1CreditoAnnoPrecedente.TabIndex = 98
        Me.L1CreditoAnnoPrecedente.Value = ""
        Me.L1CreditoAnnoPrecedente.zAllineaDx = False
        Me.L1CreditoAnnoPrecedente.zCaption = "L1CreditoAnnoPrecedente"
        Me.L1CreditoAnnoPrecedente.zColoreBlu = False
        Me.L1CreditoAnnoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1CreditoAnnoPrecedente.zLunLabel = 0
        Me.L1CreditoAnnoPrecedente.zMaiuscolo = False
        Me.L1CreditoAnnoPrecedente.zMaxDecimali = -1
        Me.L1CreditoAnnoPrecedente.zMaxLength = 16
        Me.L1CreditoAnnoPrecedente.zMultiLine = False
        Me.L1CreditoAnnoPrecedente.zNomeCampoField = "iv:CreditoAnnoPrecedente"
        Me.L1CreditoAnnoPrecedente.zNumDecimali = 2
        Me.L1CreditoAnnoPrecedente.zPriorita = 0
        Me.L1CreditoAnnoPrecedente.zRsData = ""
        Me.L1CreditoAnnoPrecedente.zTipo = GetType(Decimal)
        '
        'L1IvaDetratta
        '
        Me.L1IvaDetratta.BackColor = System.Drawing.Color.Transparent
        Me.L1IvaDetratta.Location = New System.Drawing.Point(581, 194)
        Me.L1IvaDetratta.Name = "L1IvaDetratta"
        Me.L1IvaDetratta.Size = New System.Drawing.Size(131, 23)
        Me.L1IvaDetratta.TabIndex = 85
        Me.L1IvaDetratta.Value = ""
        Me.L1IvaDetratta.zAllineaDx = False
        Me.L1IvaDetratta.zCaption = "L1IvaDetratta"
        Me.L1IvaDetratta.zColoreBlu = False
        Me.L1IvaDetratta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1IvaDetratta.zLunLabel = 0
        Me.L1IvaDetratta.zMaiuscolo = False
        Me.L1IvaDetratta.zMaxDecimali = -1
        Me.L1IvaDetratta.zMaxLength = 16
        Me.L1IvaDetratta.zMultiLine = False
        Me.L1IvaDetratta.zNomeCampoField = "iv:IvaDetratta"
        Me.L1IvaDetratta.zNumDecimali = 2
        Me.L1IvaDetratta.zPriorita = 0
        Me.L1IvaDetratta.zRsData = ""
        Me.L1IvaDetratta.zTipo = GetType(Decimal)
        '
        'L1CreditoPeriodoPrecedente
        '
        Me.L1CreditoPeriodoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L1CreditoPeriodoPrecedente.Location = New System.Drawing.Point(579, 290)
        Me.L1CreditoPeriodoPrecedente.Name = "L1CreditoPeriodoPrecedente"
        Me.L1CreditoPeriodoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L1CreditoPeriodoPrecedente.TabIndex = 97
        Me.L1CreditoPeriodoPrecedente.Value = ""
        Me.L1CreditoPeriodoPrecedente.zAllineaDx = False
        Me.L1CreditoPeriodoPrecedente.zCaption = "L1CreditoPeriodoPrecedente"
        Me.L1CreditoPeriodoPrecedente.zColoreBlu = False
        Me.L1CreditoPeriodoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1CreditoPeriodoPrecedente.zLunLabel = 0
        Me.L1CreditoPeriodoPrecedente.zMaiuscolo = False
        Me.L1CreditoPeriodoPrecedente.zMaxDecimali = -1
        Me.L1CreditoPeriodoPrecedente.zMaxLength = 16
        Me.L1CreditoPeriodoPrecedente.zMultiLine = False
        Me.L1CreditoPeriodoPrecedente.zNomeCampoField = "iv:CreditoPeriodoPrecedente"
        Me.L1CreditoPeriodoPrecedente.zNumDecimali = 2
        Me.L1CreditoPeriodoPrecedente.zPriorita = 0
        Me.L1CreditoPeriodoPrecedente.zRsData = ""
        Me.L1CreditoPeriodoPrecedente.zTipo = GetType(Decimal)
        '
        'L1Subfornitura
        '
        Me.L1Subfornitura.BackColor = System.Drawing.Color.Transparent
        Me.L1Subfornitura.Location = New System.Drawing.Point(430, 68)
        Me.L1Subfornitura.Name = "L1Subfornitura"
        Me.L1Subfornitura.Size = New System.Drawing.Size(14, 20)
        Me.L1Subfornitura.TabIndex = 87
        Me.L1Subfornitura.Value = ""
        Me.L1Subfornitura.zAllineaDx = False
        Me.L1Subfornitura.zCaption = "L1Subfornitura"
        Me.L1Subfornitura.zColoreBlu = False
        Me.L1Subfornitura.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L1Subfornitura.zLunLabel = 0
        Me.L1Subfornitura.zMaiuscolo = False
        Me.L1Subfornitura.zMaxDecimali = -1
        Me.L1Subfornitura.zMaxLength = 16
        Me.L1Subfornitura.zMultiLine = False
        Me.L1Subfornitura.zNomeCampoField = "iv:Subfornitura"
        Me.L1Subfornitura.zNumDecimali = 2
        Me.L1Subfornitura.zPriorita = 0
        Me.L1Subfornitura.zRsData = ""
        Me.L1Subfornitura.zTipo = GetType(Boolean)
        '
        'L1DebitoPrecedente
        '
        Me.L1DebitoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L1DebitoPrecedente.Location = New System.Drawing.Point(389, 257)
        Me.L1DebitoPrecedente.Name = "L1DebitoPrecedente"
        Me.L1DebitoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L1DebitoPrecedente.TabIndex = 95
        Me.L1DebitoPrecedente.Value = ""
        Me.L1DebitoPrecedente.zAllineaDx = False
        Me.L1DebitoPrecedente.zCaption = "L1DebitoPrecedente"
        Me.L1DebitoPrecedente.zColoreBlu = False
        Me.L1DebitoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1DebitoPrecedente.zLunLabel = 0
        Me.L1DebitoPrecedente.zMaiuscolo = False
        Me.L1DebitoPrecedente.zMaxDecimali = -1
        Me.L1DebitoPrecedente.zMaxLength = 16
        Me.L1DebitoPrecedente.zMultiLine = False
        Me.L1DebitoPrecedente.zNomeCampoField = "iv:DebitoPrecedente"
        Me.L1DebitoPrecedente.zNumDecimali = 2
        Me.L1DebitoPrecedente.zPriorita = 0
        Me.L1DebitoPrecedente.zRsData = ""
        Me.L1DebitoPrecedente.zTipo = GetType(Decimal)
        '
        'L1EventiEccezionali
        '
        Me.L1EventiEccezionali.BackColor = System.Drawing.Color.Transparent
        Me.L1EventiEccezionali.Location = New System.Drawing.Point(591, 69)
        Me.L1EventiEccezionali.Name = "L1EventiEccezionali"
        Me.L1EventiEccezionali.Size = New System.Drawing.Size(23, 20)
        Me.L1EventiEccezionali.TabIndex = 88
        Me.L1EventiEccezionali.Value = ""
        Me.L1EventiEccezionali.zAllineaDx = False
        Me.L1EventiEccezionali.zCaption = "L1EventiEccezionali"
        Me.L1EventiEccezionali.zColoreBlu = False
        Me.L1EventiEccezionali.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L1EventiEccezionali.zLunLabel = 0
        Me.L1EventiEccezionali.zMaiuscolo = False
        Me.L1EventiEccezionali.zMaxDecimali = -1
        Me.L1EventiEccezionali.zMaxLength = 2
        Me.L1EventiEccezionali.zMultiLine = False
        Me.L1EventiEccezionali.zNomeCampoField = "iv:EventiEccezionali"
        Me.L1EventiEccezionali.zNumDecimali = 2
        Me.L1EventiEccezionali.zPriorita = 0
        Me.L1EventiEccezionali.zRsData = ""
        Me.L1EventiEccezionali.zTipo = GetType(String)
        '
        'L1IvaCredito
        '
        Me.L1IvaCredito.BackColor = System.Drawing.Color.Transparent
        Me.L1IvaCredito.Location = New System.Drawing.Point(580, 226)
        Me.L1IvaCredito.Name = "L1IvaCredito"
        Me.L1IvaCredito.Size = New System.Drawing.Size(131, 23)
        Me.L1IvaCredito.TabIndex = 93
        Me.L1IvaCredito.Value = ""
        Me.L1IvaCredito.zAllineaDx = False
        Me.L1IvaCredito.zCaption = "L1IvaCredito"
        Me.L1IvaCredito.zColoreBlu = False
        Me.L1IvaCredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1IvaCredito.zLunLabel = 0
        Me.L1IvaCredito.zMaiuscolo = False
        Me.L1IvaCredito.zMaxDecimali = -1
        Me.L1IvaCredito.zMaxLength = 16
        Me.L1IvaCredito.zMultiLine = False
        Me.L1IvaCredito.zNomeCampoField = "iv:IvaCredito"
        Me.L1IvaCredito.zNumDecimali = 2
        Me.L1IvaCredito.zPriorita = 0
        Me.L1IvaCredito.zRsData = ""
        Me.L1IvaCredito.zTipo = GetType(Decimal)
        '
        'L1TotaleOperazioniAttive
        '
        Me.L1TotaleOperazioniAttive.BackColor = System.Drawing.Color.Transparent
        Me.L1TotaleOperazioniAttive.Location = New System.Drawing.Point(389, 98)
        Me.L1TotaleOperazioniAttive.Name = "L1TotaleOperazioniAttive"
        Me.L1TotaleOperazioniAttive.Size = New System.Drawing.Size(131, 23)
        Me.L1TotaleOperazioniAttive.TabIndex = 89
        Me.L1TotaleOperazioniAttive.Value = ""
        Me.L1TotaleOperazioniAttive.zAllineaDx = False
        Me.L1TotaleOperazioniAttive.zCaption = "L1TotaleOperazioniAttive"
        Me.L1TotaleOperazioniAttive.zColoreBlu = False
        Me.L1TotaleOperazioniAttive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1TotaleOperazioniAttive.zLunLabel = 0
        Me.L1TotaleOperazioniAttive.zMaiuscolo = False
        Me.L1TotaleOperazioniAttive.zMaxDecimali = -1
        Me.L1TotaleOperazioniAttive.zMaxLength = 16
        Me.L1TotaleOperazioniAttive.zMultiLine = False
        Me.L1TotaleOperazioniAttive.zNomeCampoField = "iv:TotaleOperazioniAttive"
        Me.L1TotaleOperazioniAttive.zNumDecimali = 2
        Me.L1TotaleOperazioniAttive.zPriorita = 0
        Me.L1TotaleOperazioniAttive.zRsData = ""
        Me.L1TotaleOperazioniAttive.zTipo = GetType(Decimal)
        '
        'L1IvaDovuta
        '
        Me.L1IvaDovuta.BackColor = System.Drawing.Color.Transparent
        Me.L1IvaDovuta.Location = New System.Drawing.Point(389, 226)
        Me.L1IvaDovuta.Name = "L1IvaDovuta"
        Me.L1IvaDovuta.Size = New System.Drawing.Size(131, 23)
        Me.L1IvaDovuta.TabIndex = 92
        Me.L1IvaDovuta.Value = ""
        Me.L1IvaDovuta.zAllineaDx = False
        Me.L1IvaDovuta.zCaption = "L1IvaDovuta"
        Me.L1IvaDovuta.zColoreBlu = False
        Me.L1IvaDovuta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1IvaDovuta.zLunLabel = 0
        Me.L1IvaDovuta.zMaiuscolo = False
        Me.L1IvaDovuta.zMaxDecimali = -1
        Me.L1IvaDovuta.zMaxLength = 16
        Me.L1IvaDovuta.zMultiLine = False
        Me.L1IvaDovuta.zNomeCampoField = "iv:IvaDovuta"
        Me.L1IvaDovuta.zNumDecimali = 2
        Me.L1IvaDovuta.zPriorita = 0
        Me.L1IvaDovuta.zRsData = ""
        Me.L1IvaDovuta.zTipo = GetType(Decimal)
        '
        'L1TotaleOperazioniPassive
        '
        Me.L1TotaleOperazioniPassive.BackColor = System.Drawing.Color.Transparent
        Me.L1TotaleOperazioniPassive.Location = New System.Drawing.Point(580, 130)
        Me.L1TotaleOperazioniPassive.Name = "L1TotaleOperazioniPassive"
        Me.L1TotaleOperazioniPassive.Size = New System.Drawing.Size(131, 23)
        Me.L1TotaleOperazioniPassive.TabIndex = 90
        Me.L1TotaleOperazioniPassive.Value = ""
        Me.L1TotaleOperazioniPassive.zAllineaDx = False
        Me.L1TotaleOperazioniPassive.zCaption = "L1TotaleOperazioniPassive"
        Me.L1TotaleOperazioniPassive.zColoreBlu = False
        Me.L1TotaleOperazioniPassive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1TotaleOperazioniPassive.zLunLabel = 0
        Me.L1TotaleOperazioniPassive.zMaiuscolo = False
        Me.L1TotaleOperazioniPassive.zMaxDecimali = -1
        Me.L1TotaleOperazioniPassive.zMaxLength = 16
        Me.L1TotaleOperazioniPassive.zMultiLine = False
        Me.L1TotaleOperazioniPassive.zNomeCampoField = "iv:TotaleOperazioniPassive"
        Me.L1TotaleOperazioniPassive.zNumDecimali = 2
        Me.L1TotaleOperazioniPassive.zPriorita = 0
        Me.L1TotaleOperazioniPassive.zRsData = ""
        Me.L1TotaleOperazioniPassive.zTipo = GetType(Decimal)
        '
        'L1IvaEsigibile
        '
        Me.L1IvaEsigibile.BackColor = System.Drawing.Color.Transparent
        Me.L1IvaEsigibile.Location = New System.Drawing.Point(390, 165)
        Me.L1IvaEsigibile.Name = "L1IvaEsigibile"
        Me.L1IvaEsigibile.Size = New System.Drawing.Size(131, 24)
        Me.L1IvaEsigibile.TabIndex = 91
        Me.L1IvaEsigibile.Value = ""
        Me.L1IvaEsigibile.zAllineaDx = False
        Me.L1IvaEsigibile.zCaption = "L1IvaEsigibile"
        Me.L1IvaEsigibile.zColoreBlu = False
        Me.L1IvaEsigibile.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1IvaEsigibile.zLunLabel = 0
        Me.L1IvaEsigibile.zMaiuscolo = False
        Me.L1IvaEsigibile.zMaxDecimali = -1
        Me.L1IvaEsigibile.zMaxLength = 16
        Me.L1IvaEsigibile.zMultiLine = False
        Me.L1IvaEsigibile.zNomeCampoField = "iv:IvaEsigibile"
        Me.L1IvaEsigibile.zNumDecimali = 2
        Me.L1IvaEsigibile.zPriorita = 0
        Me.L1IvaEsigibile.zRsData = ""
        Me.L1IvaEsigibile.zTipo = GetType(Decimal)
        '
        'L1ImportoACredito
        '
        Me.L1ImportoACredito.BackColor = System.Drawing.Color.Transparent
        Me.L1ImportoACredito.Location = New System.Drawing.Point(580, 481)
        Me.L1ImportoACredito.Name = "L1ImportoACredito"
        Me.L1ImportoACredito.Size = New System.Drawing.Size(131, 23)
        Me.L1ImportoACredito.TabIndex = 104
        Me.L1ImportoACredito.Value = ""
        Me.L1ImportoACredito.zAllineaDx = False
        Me.L1ImportoACredito.zCaption = "L1ImportoACredito"
        Me.L1ImportoACredito.zColoreBlu = False
        Me.L1ImportoACredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1ImportoACredito.zLunLabel = 0
        Me.L1ImportoACredito.zMaiuscolo = False
        Me.L1ImportoACredito.zMaxDecimali = -1
        Me.L1ImportoACredito.zMaxLength = 16
        Me.L1ImportoACredito.zMultiLine = False
        Me.L1ImportoACredito.zNomeCampoField = "iv:ImportoACredito"
        Me.L1ImportoACredito.zNumDecimali = 2
        Me.L1ImportoACredito.zPriorita = 0
        Me.L1ImportoACredito.zRsData = ""
        Me.L1ImportoACredito.zTipo = GetType(Decimal)
        '
        'L1ImportoDaVersare
        '
        Me.L1ImportoDaVersare.BackColor = System.Drawing.Color.Transparent
        Me.L1ImportoDaVersare.Location = New System.Drawing.Point(390, 481)
        Me.L1ImportoDaVersare.Name = "L1ImportoDaVersare"
        Me.L1ImportoDaVersare.Size = New System.Drawing.Size(131, 23)
        Me.L1ImportoDaVersare.TabIndex = 103
        Me.L1ImportoDaVersare.Value = ""
        Me.L1ImportoDaVersare.zAllineaDx = False
        Me.L1ImportoDaVersare.zCaption = "L1ImportoDaVersare"
        Me.L1ImportoDaVersare.zColoreBlu = False
        Me.L1ImportoDaVersare.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L1ImportoDaVersare.zLunLabel = 0
        Me.L1ImportoDaVersare.zMaiuscolo = False
        Me.L1ImportoDaVersare.zMaxDecimali = -1
        Me.L1ImportoDaVersare.zMaxLength = 16
        Me.L1ImportoDaVersare.zMultiLine = False
        Me.L1ImportoDaVersare.zNomeCampoField = "iv:ImportoDaVersare"
        Me.L1ImportoDaVersare.zNumDecimali = 2
        Me.L1ImportoDaVersare.zPriorita = 0
        Me.L1ImportoDaVersare.zRsData = ""
        Me.L1ImportoDaVersare.zTipo = GetType(Decimal)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ComunicazioneLiquidazioneIvaDati
        Me.PictureBox1.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(724, 526)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'L2IvaDetratta
        '
        Me.L2IvaDetratta.BackColor = System.Drawing.Color.Transparent
        Me.L2IvaDetratta.Location = New System.Drawing.Point(581, 194)
        Me.L2IvaDetratta.Name = "L2IvaDetratta"
        Me.L2IvaDetratta.Size = New System.Drawing.Size(131, 23)
        Me.L2IvaDetratta.TabIndex = 85
        Me.L2IvaDetratta.Value = ""
        Me.L2IvaDetratta.zAllineaDx = False
        Me.L2IvaDetratta.zCaption = "L2IvaDetratta"
        Me.L2IvaDetratta.zColoreBlu = False
        Me.L2IvaDetratta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2IvaDetratta.zLunLabel = 0
        Me.L2IvaDetratta.zMaiuscolo = False
        Me.L2IvaDetratta.zMaxDecimali = -1
        Me.L2IvaDetratta.zMaxLength = 16
        Me.L2IvaDetratta.zMultiLine = False
        Me.L2IvaDetratta.zNomeCampoField = "iv:IvaDetratta"
        Me.L2IvaDetratta.zNumDecimali = 2
        Me.L2IvaDetratta.zPriorita = 0
        Me.L2IvaDetratta.zRsData = ""
        Me.L2IvaDetratta.zTipo = GetType(Decimal)
        '
        'L2CreditoPeriodoPrecedente
        '
        Me.L2CreditoPeriodoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L2CreditoPeriodoPrecedente.Location = New System.Drawing.Point(579, 290)
        Me.L2CreditoPeriodoPrecedente.Name = "L2CreditoPeriodoPrecedente"
        Me.L2CreditoPeriodoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L2CreditoPeriodoPrecedente.TabIndex = 97
        Me.L2CreditoPeriodoPrecedente.Value = ""
        Me.L2CreditoPeriodoPrecedente.zAllineaDx = False
        Me.L2CreditoPeriodoPrecedente.zCaption = "L2CreditoPeriodoPrecedente"
        Me.L2CreditoPeriodoPrecedente.zColoreBlu = False
        Me.L2CreditoPeriodoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2CreditoPeriodoPrecedente.zLunLabel = 0
        Me.L2CreditoPeriodoPrecedente.zMaiuscolo = False
        Me.L2CreditoPeriodoPrecedente.zMaxDecimali = -1
        Me.L2CreditoPeriodoPrecedente.zMaxLength = 16
        Me.L2CreditoPeriodoPrecedente.zMultiLine = False
        Me.L2CreditoPeriodoPrecedente.zNomeCampoField = "iv:CreditoPeriodoPrecedente"
        Me.L2CreditoPeriodoPrecedente.zNumDecimali = 2
        Me.L2CreditoPeriodoPrecedente.zPriorita = 0
        Me.L2CreditoPeriodoPrecedente.zRsData = ""
        Me.L2CreditoPeriodoPrecedente.zTipo = GetType(Decimal)
        '
        'L2Subfornitura
        '
        Me.L2Subfornitura.BackColor = System.Drawing.Color.Transparent
        Me.L2Subfornitura.Location = New System.Drawing.Point(430, 69)
        Me.L2Subfornitura.Name = "L2Subfornitura"
        Me.L2Subfornitura.Size = New System.Drawing.Size(14, 20)
        Me.L2Subfornitura.TabIndex = 87
        Me.L2Subfornitura.Value = ""
        Me.L2Subfornitura.zAllineaDx = False
        Me.L2Subfornitura.zCaption = "L2Subfornitura"
        Me.L2Subfornitura.zColoreBlu = False
        Me.L2Subfornitura.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L2Subfornitura.zLunLabel = 0
        Me.L2Subfornitura.zMaiuscolo = False
        Me.L2Subfornitura.zMaxDecimali = -1
        Me.L2Subfornitura.zMaxLength = 16
        Me.L2Subfornitura.zMultiLine = False
        Me.L2Subfornitura.zNomeCampoField = "iv:Subfornitura"
        Me.L2Subfornitura.zNumDecimali = 2
        Me.L2Subfornitura.zPriorita = 0
        Me.L2Subfornitura.zRsData = ""
        Me.L2Subfornitura.zTipo = GetType(Boolean)
        '
        'L2EventiEccezionali
        '
        Me.L2EventiEccezionali.BackColor = System.Drawing.Color.Transparent
        Me.L2EventiEccezionali.Location = New System.Drawing.Point(592, 69)
        Me.L2EventiEccezionali.Name = "L2EventiEccezionali"
        Me.L2EventiEccezionali.Size = New System.Drawing.Size(23, 20)
        Me.L2EventiEccezionali.TabIndex = 88
        Me.L2EventiEccezionali.Value = ""
        Me.L2EventiEccezionali.zAllineaDx = False
        Me.L2EventiEccezionali.zCaption = "L2EventiEccezionali"
        Me.L2EventiEccezionali.zColoreBlu = False
        Me.L2EventiEccezionali.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L2EventiEccezionali.zLunLabel = 0
        Me.L2EventiEccezionali.zMaiuscolo = False
        Me.L2EventiEccezionali.zMaxDecimali = -1
        Me.L2EventiEccezionali.zMaxLength = 2
        Me.L2EventiEccezionali.zMultiLine = False
        Me.L2EventiEccezionali.zNomeCampoField = "iv:EventiEccezionali"
        Me.L2EventiEccezionali.zNumDecimali = 2
        Me.L2EventiEccezionali.zPriorita = 0
        Me.L2EventiEccezionali.zRsData = ""
        Me.L2EventiEccezionali.zTipo = GetType(String)
        '
        'LabelMultiLine5
        '
        Me.LabelMultiLine5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine5.Location = New System.Drawing.Point(743, 286)
        Me.LabelMultiLine5.Name = "LabelMultiLine5"
        Me.LabelMultiLine5.Size = New System.Drawing.Size(134, 48)
        Me.LabelMultiLine5.TabIndex = 539
        Me.LabelMultiLine5.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine5.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine5.zText = "Iva dovuta o Iva a credito = iva esigibile - iva detratta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'L2DebitoPrecedente
        '
        Me.L2DebitoPrecedente.BackColor = System.Drawing.Color.Transparent
        Me.L2DebitoPrecedente.Location = New System.Drawing.Point(389, 257)
        Me.L2DebitoPrecedente.Name = "L2DebitoPrecedente"
        Me.L2DebitoPrecedente.Size = New System.Drawing.Size(131, 23)
        Me.L2DebitoPrecedente.TabIndex = 95
        Me.L2DebitoPrecedente.Value = ""
        Me.L2DebitoPrecedente.zAllineaDx = False
        Me.L2DebitoPrecedente.zCaption = "L2DebitoPrecedente"
        Me.L2DebitoPrecedente.zColoreBlu = False
        Me.L2DebitoPrecedente.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2DebitoPrecedente.zLunLabel = 0
        Me.L2DebitoPrecedente.zMaiuscolo = False
        Me.L2DebitoPrecedente.zMaxDecimali = -1
        Me.L2DebitoPrecedente.zMaxLength = 16
        Me.L2DebitoPrecedente.zMultiLine = False
        Me.L2DebitoPrecedente.zNomeCampoField = "iv:DebitoPrecedente"
        Me.L2DebitoPrecedente.zNumDecimali = 2
        Me.L2DebitoPrecedente.zPriorita = 0
        Me.L2DebitoPrecedente.zRsData = ""
        Me.L2DebitoPrecedente.zTipo = GetType(Decimal)
        '
        'L2IvaCredito
        '
        Me.L2IvaCredito.BackColor = System.Drawing.Color.Transparent
        Me.L2IvaCredito.Location = New System.Drawing.Point(579, 226)
        Me.L2IvaCredito.Name = "L2IvaCredito"
        Me.L2IvaCredito.Size = New System.Drawing.Size(131, 23)
        Me.L2IvaCredito.TabIndex = 93
        Me.L2IvaCredito.Value = ""
        Me.L2IvaCredito.zAllineaDx = False
        Me.L2IvaCredito.zCaption = "L2IvaCredito"
        Me.L2IvaCredito.zColoreBlu = False
        Me.L2IvaCredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2IvaCredito.zLunLabel = 0
        Me.L2IvaCredito.zMaiuscolo = False
        Me.L2IvaCredito.zMaxDecimali = -1
        Me.L2IvaCredito.zMaxLength = 16
        Me.L2IvaCredito.zMultiLine = False
        Me.L2IvaCredito.zNomeCampoField = "iv:IvaCredito"
        Me.L2IvaCredito.zNumDecimali = 2
        Me.L2IvaCredito.zPriorita = 0
        Me.L2IvaCredito.zRsData = ""
        Me.L2IvaCredito.zTipo = GetType(Decimal)
        '
        'L2TotaleOperazioniAttive
        '
        Me.L2TotaleOperazioniAttive.BackColor = System.Drawing.Color.Transparent
        Me.L2TotaleOperazioniAttive.Location = New System.Drawing.Point(390, 98)
        Me.L2TotaleOperazioniAttive.Name = "L2TotaleOperazioniAttive"
        Me.L2TotaleOperazioniAttive.Size = New System.Drawing.Size(131, 23)
        Me.L2TotaleOperazioniAttive.TabIndex = 89
        Me.L2TotaleOperazioniAttive.Value = ""
        Me.L2TotaleOperazioniAttive.zAllineaDx = False
        Me.L2TotaleOperazioniAttive.zCaption = "L2TotaleOperazioniAttive"
        Me.L2TotaleOperazioniAttive.zColoreBlu = False
        Me.L2TotaleOperazioniAttive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2TotaleOperazioniAttive.zLunLabel = 0
        Me.L2TotaleOperazioniAttive.zMaiuscolo = False
        Me.L2TotaleOperazioniAttive.zMaxDecimali = -1
        Me.L2TotaleOperazioniAttive.zMaxLength = 16
        Me.L2TotaleOperazioniAttive.zMultiLine = False
        Me.L2TotaleOperazioniAttive.zNomeCampoField = "iv:TotaleOperazioniAttive"
        Me.L2TotaleOperazioniAttive.zNumDecimali = 2
        Me.L2TotaleOperazioniAttive.zPriorita = 0
        Me.L2TotaleOperazioniAttive.zRsData = ""
        Me.L2TotaleOperazioniAttive.zTipo = GetType(Decimal)
        '
        'L2IvaDovuta
        '
        Me.L2IvaDovuta.BackColor = System.Drawing.Color.Transparent
        Me.L2IvaDovuta.Location = New System.Drawing.Point(389, 225)
        Me.L2IvaDovuta.Name = "L2IvaDovuta"
        Me.L2IvaDovuta.Size = New System.Drawing.Size(131, 23)
        Me.L2IvaDovuta.TabIndex = 92
        Me.L2IvaDovuta.Value = ""
        Me.L2IvaDovuta.zAllineaDx = False
        Me.L2IvaDovuta.zCaption = "L2IvaDovuta"
        Me.L2IvaDovuta.zColoreBlu = False
        Me.L2IvaDovuta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2IvaDovuta.zLunLabel = 0
        Me.L2IvaDovuta.zMaiuscolo = False
        Me.L2IvaDovuta.zMaxDecimali = -1
        Me.L2IvaDovuta.zMaxLength = 16
        Me.L2IvaDovuta.zMultiLine = False
        Me.L2IvaDovuta.zNomeCampoField = "iv:IvaDovuta"
        Me.L2IvaDovuta.zNumDecimali = 2
        Me.L2IvaDovuta.zPriorita = 0
        Me.L2IvaDovuta.zRsData = ""
        Me.L2IvaDovuta.zTipo = GetType(Decimal)
        '
        'L2TotaleOperazioniPassive
        '
        Me.L2TotaleOperazioniPassive.BackColor = System.Drawing.Color.Transparent
        Me.L2TotaleOperazioniPassive.Location = New System.Drawing.Point(580, 130)
        Me.L2TotaleOperazioniPassive.Name = "L2TotaleOperazioniPassive"
        Me.L2TotaleOperazioniPassive.Size = New System.Drawing.Size(131, 23)
        Me.L2TotaleOperazioniPassive.TabIndex = 90
        Me.L2TotaleOperazioniPassive.Value = ""
        Me.L2TotaleOperazioniPassive.zAllineaDx = False
        Me.L2TotaleOperazioniPassive.zCaption = "L2TotaleOperazioniPassive"
        Me.L2TotaleOperazioniPassive.zColoreBlu = False
        Me.L2TotaleOperazioniPassive.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2TotaleOperazioniPassive.zLunLabel = 0
        Me.L2TotaleOperazioniPassive.zMaiuscolo = False
        Me.L2TotaleOperazioniPassive.zMaxDecimali = -1
        Me.L2TotaleOperazioniPassive.zMaxLength = 16
        Me.L2TotaleOperazioniPassive.zMultiLine = False
        Me.L2TotaleOperazioniPassive.zNomeCampoField = "iv:TotaleOperazioniPassive"
        Me.L2TotaleOperazioniPassive.zNumDecimali = 2
        Me.L2TotaleOperazioniPassive.zPriorita = 0
        Me.L2TotaleOperazioniPassive.zRsData = ""
        Me.L2TotaleOperazioniPassive.zTipo = GetType(Decimal)
        '
        'L2IvaEsigibile
        '
        Me.L2IvaEsigibile.BackColor = System.Drawing.Color.Transparent
        Me.L2IvaEsigibile.Location = New System.Drawing.Point(389, 164)
        Me.L2IvaEsigibile.Name = "L2IvaEsigibile"
        Me.L2IvaEsigibile.Size = New System.Drawing.Size(131, 23)
        Me.L2IvaEsigibile.TabIndex = 91
        Me.L2IvaEsigibile.Value = ""
        Me.L2IvaEsigibile.zAllineaDx = False
        Me.L2IvaEsigibile.zCaption = "L2IvaEsigibile"
        Me.L2IvaEsigibile.zColoreBlu = False
        Me.L2IvaEsigibile.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2IvaEsigibile.zLunLabel = 0
        Me.L2IvaEsigibile.zMaiuscolo = False
        Me.L2IvaEsigibile.zMaxDecimali = -1
        Me.L2IvaEsigibile.zMaxLength = 16
        Me.L2IvaEsigibile.zMultiLine = False
        Me.L2IvaEsigibile.zNomeCampoField = "iv:IvaEsigibile"
        Me.L2IvaEsigibile.zNumDecimali = 2
        Me.L2IvaEsigibile.zPriorita = 0
        Me.L2IvaEsigibile.zRsData = ""
        Me.L2IvaEsigibile.zTipo = GetType(Decimal)
        '
        'L2ImportoDaVersare
        '
        Me.L2ImportoDaVersare.BackColor = System.Drawing.Color.Transparent
        Me.L2ImportoDaVersare.Location = New System.Drawing.Point(390, 481)
        Me.L2ImportoDaVersare.Name = "L2ImportoDaVersare"
        Me.L2ImportoDaVersare.Size = New System.Drawing.Size(131, 23)
        Me.L2ImportoDaVersare.TabIndex = 103
        Me.L2ImportoDaVersare.Value = ""
        Me.L2ImportoDaVersare.zAllineaDx = False
        Me.L2ImportoDaVersare.zCaption = "L2ImportoDaVersare"
        Me.L2ImportoDaVersare.zColoreBlu = False
        Me.L2ImportoDaVersare.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2ImportoDaVersare.zLunLabel = 0
        Me.L2ImportoDaVersare.zMaiuscolo = False
        Me.L2ImportoDaVersare.zMaxDecimali = -1
        Me.L2ImportoDaVersare.zMaxLength = 16
        Me.L2ImportoDaVersare.zMultiLine = False
        Me.L2ImportoDaVersare.zNomeCampoField = "iv:ImportoDaVersare"
        Me.L2ImportoDaVersare.zNumDecimali = 2
        Me.L2ImportoDaVersare.zPriorita = 0
        Me.L2ImportoDaVersare.zRsData = ""
        Me.L2ImportoDaVersare.zTipo = GetType(Decimal)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.ComunicazioneLiquidazioneIvaDati
        Me.PictureBox2.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(724, 526)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 105
        Me.PictureBox2.TabStop = False
        '
        'L2ImportoACredito
        '
        Me.L2ImportoACredito.BackColor = System.Drawing.Color.Transparent
        Me.L2ImportoACredito.Location = New System.Drawing.Point(579, 481)
        Me.L2ImportoACredito.Name = "L2ImportoACredito"
        Me.L2ImportoACredito.Size = New System.Drawing.Size(131, 23)
        Me.L2ImportoACredito.TabIndex = 104
        Me.L2ImportoACredito.Value = ""
        Me.L2ImportoACredito.zAllineaDx = False
        Me.L2ImportoACredito.zCaption = "L2ImportoACredito"
        Me.L2ImportoACredito.zColoreBlu = False
        Me.L2ImportoACredito.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2ImportoACredito.zLunLabel = 0
        Me.L2ImportoACredito.zMaiuscolo = False
        Me.L2ImportoACredito.zMaxDecimali = -1
        Me.L2ImportoACredito.zMaxLength = 16
        Me.L2ImportoACredito.zMultiLine = False
        Me.L2ImportoACredito.zNomeCampoField = "iv:ImportoACredito"
        Me.L2ImportoACredito.zNumDecimali = 2
        Me.L2ImportoACredito.zPriorita = 0
        Me.L2ImportoACredito.zRsData = ""
        Me.L2ImportoACredito.zTipo = GetType(Decimal)
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.L2Metodo)
        Me.Panel2.Controls.Add(Me.L2NumeroModulo)
        Me.Panel2.Controls.Add(Me.L2Trimestre)
        Me.Panel2.Controls.Add(Me.L2Acconto)
        Me.Panel2.Controls.Add(Me.L2InteressiDovuti)
        Me.Panel2.Controls.Add(Me.L2CreditiImposta)
        Me.Panel2.Controls.Add(Me.L2VersamentiAutoUE)
        Me.Panel2.Controls.Add(Me.L2Mese)
        Me.Panel2.Controls.Add(Me.L2CreditoAnnoPrecedente)
        Me.Panel2.Controls.Add(Me.L2IvaDetratta)
        Me.Panel2.Controls.Add(Me.L2CreditoPeriodoPrecedente)
        Me.Panel2.Controls.Add(Me.L2Subfornitura)
        Me.Panel2.Controls.Add(Me.L2DebitoPrecedente)
        Me.Panel2.Controls.Add(Me.L2EventiEccezionali)
        Me.Panel2.Controls.Add(Me.L2IvaCredito)
        Me.Panel2.Controls.Add(Me.L2TotaleOperazioniAttive)
        Me.Panel2.Controls.Add(Me.L2IvaDovuta)
        Me.Panel2.Controls.Add(Me.L2TotaleOperazioniPassive)
        Me.Panel2.Controls.Add(Me.L2IvaEsigibile)
        Me.Panel2.Controls.Add(Me.L2ImportoACredito)
        Me.Panel2.Controls.Add(Me.L2ImportoDaVersare)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(16, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(731, 532)
        Me.Panel2.TabIndex = 535
        '
        'L2Metodo
        '
        Me.L2Metodo.BackColor = System.Drawing.Color.Transparent
        Me.L2Metodo.Location = New System.Drawing.Point(495, 449)
        Me.L2Metodo.Name = "L2Metodo"
        Me.L2Metodo.Size = New System.Drawing.Size(78, 23)
        Me.L2Metodo.TabIndex = 108
        Me.L2Metodo.Value = ""
        Me.L2Metodo.zAllineaDx = False
        Me.L2Metodo.zCaption = "Metodo"
        Me.L2Metodo.zColoreBlu = False
        Me.L2Metodo.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.L2Metodo.zLunLabel = 55
        Me.L2Metodo.zMaiuscolo = False
        Me.L2Metodo.zMaxDecimali = -1
        Me.L2Metodo.zMaxLength = 2
        Me.L2Metodo.zMultiLine = False
        Me.L2Metodo.zNomeCampoField = "iv:Metodo"
        Me.L2Metodo.zNumDecimali = 2
        Me.L2Metodo.zPriorita = 0
        Me.L2Metodo.zRsData = ""
        Me.L2Metodo.zTipo = GetType(String)
        '
        'L2NumeroModulo
        '
        Me.L2NumeroModulo.BackColor = System.Drawing.Color.Transparent
        Me.L2NumeroModulo.Enabled = False
        Me.L2NumeroModulo.Location = New System.Drawing.Point(579, 14)
        Me.L2NumeroModulo.Name = "L2NumeroModulo"
        Me.L2NumeroModulo.Size = New System.Drawing.Size(26, 20)
        Me.L2NumeroModulo.TabIndex = 106
        Me.L2NumeroModulo.Value = ""
        Me.L2NumeroModulo.zAllineaDx = False
        Me.L2NumeroModulo.zCaption = "L2NumeroModulo"
        Me.L2NumeroModulo.zColoreBlu = False
        Me.L2NumeroModulo.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.L2NumeroModulo.zLunLabel = 0
        Me.L2NumeroModulo.zMaiuscolo = False
        Me.L2NumeroModulo.zMaxDecimali = -1
        Me.L2NumeroModulo.zMaxLength = 2
        Me.L2NumeroModulo.zMultiLine = False
        Me.L2NumeroModulo.zNomeCampoField = "iv:NumeroModulo"
        Me.L2NumeroModulo.zNumDecimali = 2
        Me.L2NumeroModulo.zPriorita = 0
        Me.L2NumeroModulo.zRsData = ""
        Me.L2NumeroModulo.zTipo = GetType(String)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(112, 632)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 583
        '
        'pLinkAgenziaEntrate
        '
        Me.pLinkAgenziaEntrate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pLinkAgenziaEntrate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pLinkAgenziaEntrate.Location = New System.Drawing.Point(755, 1)
        Me.pLinkAgenziaEntrate.Name = "pLinkAgenziaEntrate"
        Me.pLinkAgenziaEntrate.Size = New System.Drawing.Size(124, 54)
        Me.pLinkAgenziaEntrate.TabIndex = 572
        Me.pLinkAgenziaEntrate.Text = "ISTRUZIONI PER LA COMPILAZIONE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Agenzia delle Entrate"
        Me.pLinkAgenziaEntrate.UseVisualStyleBackColor = True
        '
        'Licenza
        '
        Me.Licenza.AutoSize = True
        Me.Licenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Licenza.ForeColor = System.Drawing.Color.Black
        Me.Licenza.Location = New System.Drawing.Point(664, 1)
        Me.Licenza.Name = "Licenza"
        Me.Licenza.Size = New System.Drawing.Size(37, 12)
        Me.Licenza.TabIndex = 582
        Me.Licenza.Text = "Licenza"
        '
        'pCreaFile
        '
        Me.pCreaFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCreaFile.ForeColor = System.Drawing.Color.Blue
        Me.pCreaFile.Location = New System.Drawing.Point(524, 632)
        Me.pCreaFile.Name = "pCreaFile"
        Me.pCreaFile.Size = New System.Drawing.Size(359, 36)
        Me.pCreaFile.TabIndex = 574
        Me.pCreaFile.Text = "Crea FILE XML comunicazione liquidazioni IVA e stampa"
        Me.pCreaFile.UseVisualStyleBackColor = True
        '
        'Tab0
        '
        Me.Tab0.BackColor = System.Drawing.SystemColors.Control
        Me.Tab0.Controls.Add(Me.pImporta)
        Me.Tab0.Controls.Add(Me.btnOpenFile)
        Me.Tab0.Controls.Add(Me.pSalvaDati)
        Me.Tab0.Controls.Add(Me.Panel0)
        Me.Tab0.Controls.Add(Me.pCaricaDati)
        Me.Tab0.Location = New System.Drawing.Point(2, 22)
        Me.Tab0.Name = "Tab0"
        Me.Tab0.Size = New System.Drawing.Size(876, 541)
        Me.Tab0.TabIndex = 1
        Me.Tab0.zEnabled = True
        Me.Tab0.zText = "Frontespizio"
        Me.Tab0.zVisible = True
        '
        'pImporta
        '
        Me.pImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImporta.Location = New System.Drawing.Point(612, 510)
        Me.pImporta.Name = "pImporta"
        Me.pImporta.Size = New System.Drawing.Size(106, 23)
        Me.pImporta.TabIndex = 569
        Me.pImporta.Text = "Importa da file csv"
        Me.pImporta.UseVisualStyleBackColor = True
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenFile.ForeColor = System.Drawing.Color.Blue
        Me.btnOpenFile.Location = New System.Drawing.Point(9, 509)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(326, 23)
        Me.btnOpenFile.TabIndex = 543
        Me.btnOpenFile.Text = "Carica dati da file xml precedentemente salvato"
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'pSalvaDati
        '
        Me.pSalvaDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSalvaDati.Location = New System.Drawing.Point(479, 510)
        Me.pSalvaDati.Name = "pSalvaDati"
        Me.pSalvaDati.Size = New System.Drawing.Size(127, 22)
        Me.pSalvaDati.TabIndex = 540
        Me.pSalvaDati.Text = "salva dati contribuente"
        Me.pSalvaDati.UseVisualStyleBackColor = True
        '
        'Panel0
        '
        Me.Panel0.AutoScroll = True
        Me.Panel0.BackColor = System.Drawing.SystemColors.Control
        Me.Panel0.Controls.Add(Me.LabelMultiLine7)
        Me.Panel0.Controls.Add(Me.FlagConferma)
        Me.Panel0.Controls.Add(Me.LabelMultiLine6)
        Me.Panel0.Controls.Add(Me.LabelMultiLine2)
        Me.Panel0.Controls.Add(Me.IdSistema)
        Me.Panel0.Controls.Add(Me.IdentificativoProdSoftware)
        Me.Panel0.Controls.Add(Me.CodiceFornitura)
        Me.Panel0.Controls.Add(Me.PCaricaDatiDaCsv)
        Me.Panel0.Controls.Add(Me.pAbilitoDichiarante)
        Me.Panel0.Controls.Add(Me.FirmaDichiarazione)
        Me.Panel0.Controls.Add(Me.LiquidazioneGruppo)
        Me.Panel0.Controls.Add(Me.FirmaIntermediario)
        Me.Panel0.Controls.Add(Me.CodiceCarica)
        Me.Panel0.Controls.Add(Me.CodiceFiscaleDichiarante)
        Me.Panel0.Controls.Add(Me.DataImpegno)
        Me.Panel0.Controls.Add(Me.ImpegnoPresentazione)
        Me.Panel0.Controls.Add(Me.CFIntermediario)
        Me.Panel0.Controls.Add(Me.CodiceCaricaDichiarante)
        Me.Panel0.Controls.Add(Me.CodiceFiscaleSocieta)
        Me.Panel0.Controls.Add(Me.CFDichiarante)
        Me.Panel0.Controls.Add(Me.PartitaIVA)
        Me.Panel0.Controls.Add(Me.UltimoMese)
        Me.Panel0.Controls.Add(Me.PIVAControllante)
        Me.Panel0.Controls.Add(Me.AnnoImposta)
        Me.Panel0.Controls.Add(Me.CodiceFiscale)
        Me.Panel0.Controls.Add(Me.PictureBox0)
        Me.Panel0.Controls.Add(Me.LabelMultiLine1)
        Me.Panel0.Location = New System.Drawing.Point(9, 6)
        Me.Panel0.Name = "Panel0"
        Me.Panel0.Size = New System.Drawing.Size(864, 497)
        Me.Panel0.TabIndex = 535
        '
        'LabelMultiLine7
        '
        Me.LabelMultiLine7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine7.Location = New System.Drawing.Point(707, 14)
        Me.LabelMultiLine7.Name = "LabelMultiLine7"
        Me.LabelMultiLine7.Size = New System.Drawing.Size(154, 83)
        Me.LabelMultiLine7.TabIndex = 539
        Me.LabelMultiLine7.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine7.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine7.zText = "Se codice fiscale di 11 caratteri bisogna compilare anche il codice fiscale nella " & _
            "sezione 'dichiarante (se diverso dal contribuente)' ed il codice carica."
        '
        'FlagConferma
        '
        Me.FlagConferma.BackColor = System.Drawing.Color.Transparent
        Me.FlagConferma.Location = New System.Drawing.Point(5, 462)
        Me.FlagConferma.Name = "FlagConferma"
        Me.FlagConferma.Size = New System.Drawing.Size(243, 20)
        Me.FlagConferma.TabIndex = 96
        Me.FlagConferma.Value = ""
        Me.FlagConferma.zAllineaDx = False
        Me.FlagConferma.zCaption = "Flag per trasmettere comunicazione con errori"
        Me.FlagConferma.zColoreBlu = False
        Me.FlagConferma.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.FlagConferma.zLunLabel = 120
        Me.FlagConferma.zMaiuscolo = False
        Me.FlagConferma.zMaxDecimali = -1
        Me.FlagConferma.zMaxLength = 16
        Me.FlagConferma.zMultiLine = False
        Me.FlagConferma.zNomeCampoField = "iv:FlagConferma"
        Me.FlagConferma.zNumDecimali = 2
        Me.FlagConferma.zPriorita = 0
        Me.FlagConferma.zRsData = ""
        Me.FlagConferma.zTipo = GetType(Boolean)
        '
        'LabelMultiLine6
        '
        Me.LabelMultiLine6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine6.Location = New System.Drawing.Point(569, 460)
        Me.LabelMultiLine6.Name = "LabelMultiLine6"
        Me.LabelMultiLine6.Size = New System.Drawing.Size(292, 34)
        Me.LabelMultiLine6.TabIndex = 538
        Me.LabelMultiLine6.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine6.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine6.zText = "* dati che l'Agenzia Entrate ha previsto sul file ma non sul modello. Si presume " & _
            "che possano essere lasciti in bianco."
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(707, 195)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(154, 81)
        Me.LabelMultiLine2.TabIndex = 537
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine2.zText = resources.GetString("LabelMultiLine2.zText")
        '
        'IdSistema
        '
        Me.IdSistema.BackColor = System.Drawing.Color.Transparent
        Me.IdSistema.Location = New System.Drawing.Point(465, 16)
        Me.IdSistema.Name = "IdSistema"
        Me.IdSistema.Size = New System.Drawing.Size(77, 18)
        Me.IdSistema.TabIndex = 536
        Me.IdSistema.Value = ""
        Me.IdSistema.Visible = False
        Me.IdSistema.zAllineaDx = False
        Me.IdSistema.zCaption = "IdSistema"
        Me.IdSistema.zColoreBlu = False
        Me.IdSistema.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.IdSistema.zLunLabel = 50
        Me.IdSistema.zMaiuscolo = True
        Me.IdSistema.zMaxDecimali = -1
        Me.IdSistema.zMaxLength = 16
        Me.IdSistema.zMultiLine = False
        Me.IdSistema.zNomeCampoField = "iv:IdSistema"
        Me.IdSistema.zNumDecimali = 2
        Me.IdSistema.zPriorita = 0
        Me.IdSistema.zRsData = ""
        Me.IdSistema.zTipo = GetType(String)
        '
        'IdentificativoProdSoftware
        '
        Me.IdentificativoProdSoftware.BackColor = System.Drawing.Color.Transparent
        Me.IdentificativoProdSoftware.Location = New System.Drawing.Point(581, 11)
        Me.IdentificativoProdSoftware.Name = "IdentificativoProdSoftware"
        Me.IdentificativoProdSoftware.Size = New System.Drawing.Size(89, 20)
        Me.IdentificativoProdSoftware.TabIndex = 97
        Me.IdentificativoProdSoftware.Value = ""
        Me.IdentificativoProdSoftware.Visible = False
        Me.IdentificativoProdSoftware.zAllineaDx = False
        Me.IdentificativoProdSoftware.zCaption = "SW"
        Me.IdentificativoProdSoftware.zColoreBlu = False
        Me.IdentificativoProdSoftware.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.IdentificativoProdSoftware.zLunLabel = 0
        Me.IdentificativoProdSoftware.zMaiuscolo = False
        Me.IdentificativoProdSoftware.zMaxDecimali = -1
        Me.IdentificativoProdSoftware.zMaxLength = 30
        Me.IdentificativoProdSoftware.zMultiLine = False
        Me.IdentificativoProdSoftware.zNomeCampoField = "iv:IdentificativoProdSoftware"
        Me.IdentificativoProdSoftware.zNumDecimali = 2
        Me.IdentificativoProdSoftware.zPriorita = 0
        Me.IdentificativoProdSoftware.zRsData = ""
        Me.IdentificativoProdSoftware.zTipo = GetType(String)
        '
        'CodiceFornitura
        '
        Me.CodiceFornitura.BackColor = System.Drawing.Color.Transparent
        Me.CodiceFornitura.Enabled = False
        Me.CodiceFornitura.Location = New System.Drawing.Point(413, 40)
        Me.CodiceFornitura.Name = "CodiceFornitura"
        Me.CodiceFornitura.Size = New System.Drawing.Size(116, 18)
        Me.CodiceFornitura.TabIndex = 98
        Me.CodiceFornitura.Value = ""
        Me.CodiceFornitura.Visible = False
        Me.CodiceFornitura.zAllineaDx = False
        Me.CodiceFornitura.zCaption = "CodiceFornitura"
        Me.CodiceFornitura.zColoreBlu = False
        Me.CodiceFornitura.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.CodiceFornitura.zLunLabel = 80
        Me.CodiceFornitura.zMaiuscolo = False
        Me.CodiceFornitura.zMaxDecimali = -1
        Me.CodiceFornitura.zMaxLength = 5
        Me.CodiceFornitura.zMultiLine = False
        Me.CodiceFornitura.zNomeCampoField = "iv:CodiceFornitura"
        Me.CodiceFornitura.zNumDecimali = 2
        Me.CodiceFornitura.zPriorita = 0
        Me.CodiceFornitura.zRsData = ""
        Me.CodiceFornitura.zTipo = GetType(String)
        '
        'PCaricaDatiDaCsv
        '
        Me.PCaricaDatiDaCsv.Location = New System.Drawing.Point(574, 37)
        Me.PCaricaDatiDaCsv.Name = "PCaricaDatiDaCsv"
        Me.PCaricaDatiDaCsv.Size = New System.Drawing.Size(127, 23)
        Me.PCaricaDatiDaCsv.TabIndex = 102
        Me.PCaricaDatiDaCsv.Text = "PCaricaDatiDaCsv"
        Me.PCaricaDatiDaCsv.UseVisualStyleBackColor = True
        Me.PCaricaDatiDaCsv.Visible = False
        '
        'pAbilitoDichiarante
        '
        Me.pAbilitoDichiarante.BackColor = System.Drawing.Color.AliceBlue
        Me.pAbilitoDichiarante.FlatAppearance.BorderSize = 0
        Me.pAbilitoDichiarante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pAbilitoDichiarante.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAbilitoDichiarante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pAbilitoDichiarante.Location = New System.Drawing.Point(20, 205)
        Me.pAbilitoDichiarante.Name = "pAbilitoDichiarante"
        Me.pAbilitoDichiarante.Size = New System.Drawing.Size(89, 49)
        Me.pAbilitoDichiarante.TabIndex = 101
        Me.pAbilitoDichiarante.Text = "abilito campi p.iva controllante e cf soc.dichiarante"
        Me.pAbilitoDichiarante.UseVisualStyleBackColor = False
        '
        'FirmaDichiarazione
        '
        Me.FirmaDichiarazione.BackColor = System.Drawing.Color.Transparent
        Me.FirmaDichiarazione.Location = New System.Drawing.Point(350, 293)
        Me.FirmaDichiarazione.Name = "FirmaDichiarazione"
        Me.FirmaDichiarazione.Size = New System.Drawing.Size(16, 23)
        Me.FirmaDichiarazione.TabIndex = 92
        Me.FirmaDichiarazione.Value = ""
        Me.FirmaDichiarazione.zAllineaDx = False
        Me.FirmaDichiarazione.zCaption = "FirmaDichiarazione"
        Me.FirmaDichiarazione.zColoreBlu = False
        Me.FirmaDichiarazione.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.FirmaDichiarazione.zLunLabel = 120
        Me.FirmaDichiarazione.zMaiuscolo = False
        Me.FirmaDichiarazione.zMaxDecimali = -1
        Me.FirmaDichiarazione.zMaxLength = 16
        Me.FirmaDichiarazione.zMultiLine = False
        Me.FirmaDichiarazione.zNomeCampoField = "iv:FirmaDichiarazione"
        Me.FirmaDichiarazione.zNumDecimali = 2
        Me.FirmaDichiarazione.zPriorita = 0
        Me.FirmaDichiarazione.zRsData = ""
        Me.FirmaDichiarazione.zTipo = GetType(Boolean)
        '
        'LiquidazioneGruppo
        '
        Me.LiquidazioneGruppo.BackColor = System.Drawing.Color.Transparent
        Me.LiquidazioneGruppo.Enabled = False
        Me.LiquidazioneGruppo.Location = New System.Drawing.Point(675, 177)
        Me.LiquidazioneGruppo.Name = "LiquidazioneGruppo"
        Me.LiquidazioneGruppo.Size = New System.Drawing.Size(16, 20)
        Me.LiquidazioneGruppo.TabIndex = 90
        Me.LiquidazioneGruppo.Value = ""
        Me.LiquidazioneGruppo.zAllineaDx = False
        Me.LiquidazioneGruppo.zCaption = "  LiquidazioneGruppo"
        Me.LiquidazioneGruppo.zColoreBlu = False
        Me.LiquidazioneGruppo.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.LiquidazioneGruppo.zLunLabel = 0
        Me.LiquidazioneGruppo.zMaiuscolo = False
        Me.LiquidazioneGruppo.zMaxDecimali = -1
        Me.LiquidazioneGruppo.zMaxLength = 16
        Me.LiquidazioneGruppo.zMultiLine = False
        Me.LiquidazioneGruppo.zNomeCampoField = "iv:LiquidazioneGruppo"
        Me.LiquidazioneGruppo.zNumDecimali = 2
        Me.LiquidazioneGruppo.zPriorita = 0
        Me.LiquidazioneGruppo.zRsData = ""
        Me.LiquidazioneGruppo.zTipo = GetType(Boolean)
        '
        'FirmaIntermediario
        '
        Me.FirmaIntermediario.BackColor = System.Drawing.Color.Transparent
        Me.FirmaIntermediario.Location = New System.Drawing.Point(443, 424)
        Me.FirmaIntermediario.Name = "FirmaIntermediario"
        Me.FirmaIntermediario.Size = New System.Drawing.Size(16, 23)
        Me.FirmaIntermediario.TabIndex = 95
        Me.FirmaIntermediario.Value = ""
        Me.FirmaIntermediario.zAllineaDx = False
        Me.FirmaIntermediario.zCaption = "FirmaIntermediario"
        Me.FirmaIntermediario.zColoreBlu = False
        Me.FirmaIntermediario.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.FirmaIntermediario.zLunLabel = 120
        Me.FirmaIntermediario.zMaiuscolo = False
        Me.FirmaIntermediario.zMaxDecimali = -1
        Me.FirmaIntermediario.zMaxLength = 16
        Me.FirmaIntermediario.zMultiLine = False
        Me.FirmaIntermediario.zNomeCampoField = "iv:FirmaIntermediario"
        Me.FirmaIntermediario.zNumDecimali = 2
        Me.FirmaIntermediario.zPriorita = 0
        Me.FirmaIntermediario.zRsData = ""
        Me.FirmaIntermediario.zTipo = GetType(Boolean)
        '
        'CodiceCarica
        '
        Me.CodiceCarica.BackColor = System.Drawing.Color.Transparent
        Me.CodiceCarica.ForeColor = System.Drawing.Color.Black
        Me.CodiceCarica.Location = New System.Drawing.Point(465, 463)
        Me.CodiceCarica.Name = "CodiceCarica"
        Me.CodiceCarica.Size = New System.Drawing.Size(98, 20)
        Me.CodiceCarica.TabIndex = 99
        Me.CodiceCarica.Value = ""
        Me.CodiceCarica.zAllineaDx = True
        Me.CodiceCarica.zCaption = "* Codice Carica"
        Me.CodiceCarica.zColoreBlu = False
        Me.CodiceCarica.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.CodiceCarica.zLunLabel = 80
        Me.CodiceCarica.zMaiuscolo = False
        Me.CodiceCarica.zMaxDecimali = -1
        Me.CodiceCarica.zMaxLength = 2
        Me.CodiceCarica.zMultiLine = False
        Me.CodiceCarica.zNomeCampoField = "iv:CodiceCarica"
        Me.CodiceCarica.zNumDecimali = 2
        Me.CodiceCarica.zPriorita = 0
        Me.CodiceCarica.zRsData = ""
        Me.CodiceCarica.zTipo = GetType(String)
        '
        'CodiceFiscaleDichiarante
        '
        Me.CodiceFiscaleDichiarante.BackColor = System.Drawing.Color.Transparent
        Me.CodiceFiscaleDichiarante.ForeColor = System.Drawing.Color.Black
        Me.CodiceFiscaleDichiarante.Location = New System.Drawing.Point(243, 463)
        Me.CodiceFiscaleDichiarante.Name = "CodiceFiscaleDichiarante"
        Me.CodiceFiscaleDichiarante.Size = New System.Drawing.Size(216, 20)
        Me.CodiceFiscaleDichiarante.TabIndex = 100
        Me.CodiceFiscaleDichiarante.Value = ""
        Me.CodiceFiscaleDichiarante.zAllineaDx = True
        Me.CodiceFiscaleDichiarante.zCaption = "* Cod.Fisc. Dichiarante"
        Me.CodiceFiscaleDichiarante.zColoreBlu = False
        Me.CodiceFiscaleDichiarante.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.CodiceFiscaleDichiarante.zLunLabel = 120
        Me.CodiceFiscaleDichiarante.zMaiuscolo = True
        Me.CodiceFiscaleDichiarante.zMaxDecimali = -1
        Me.CodiceFiscaleDichiarante.zMaxLength = 16
        Me.CodiceFiscaleDichiarante.zMultiLine = False
        Me.CodiceFiscaleDichiarante.zNomeCampoField = "iv:CodiceFiscaleDichiarante"
        Me.CodiceFiscaleDichiarante.zNumDecimali = 2
        Me.CodiceFiscaleDichiarante.zPriorita = 0
        Me.CodiceFiscaleDichiarante.zRsData = ""
        Me.CodiceFiscaleDichiarante.zTipo = GetType(String)
        '
        'DataImpegno
        '
        Me.DataImpegno.BackColor = System.Drawing.Color.Transparent
        Me.DataImpegno.Location = New System.Drawing.Point(203, 426)
        Me.DataImpegno.Name = "DataImpegno"
        Me.DataImpegno.Size = New System.Drawing.Size(101, 23)
        Me.DataImpegno.TabIndex = 94
        Me.DataImpegno.Value = ""
        Me.DataImpegno.zAllineaDx = False
        Me.DataImpegno.zCaption = "DataImpegno"
        Me.DataImpegno.zColoreBlu = False
        Me.DataImpegno.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.DataImpegno.zLunLabel = 0
        Me.DataImpegno.zMaiuscolo = False
        Me.DataImpegno.zMaxDecimali = -1
        Me.DataImpegno.zMaxLength = 16
        Me.DataImpegno.zMultiLine = False
        Me.DataImpegno.zNomeCampoField = "iv:DataImpegno"
        Me.DataImpegno.zNumDecimali = 2
        Me.DataImpegno.zPriorita = 0
        Me.DataImpegno.zRsData = ""
        Me.DataImpegno.zTipo = GetType(Date)
        '
        'ImpegnoPresentazione
        '
        Me.ImpegnoPresentazione.BackColor = System.Drawing.Color.Transparent
        Me.ImpegnoPresentazione.Location = New System.Drawing.Point(229, 372)
        Me.ImpegnoPresentazione.Name = "ImpegnoPresentazione"
        Me.ImpegnoPresentazione.Size = New System.Drawing.Size(26, 23)
        Me.ImpegnoPresentazione.TabIndex = 93
        Me.ImpegnoPresentazione.Value = ""
        Me.ImpegnoPresentazione.zAllineaDx = False
        Me.ImpegnoPresentazione.zCaption = "ImpegnoPresentazione"
        Me.ImpegnoPresentazione.zColoreBlu = False
        Me.ImpegnoPresentazione.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.ImpegnoPresentazione.zLunLabel = 0
        Me.ImpegnoPresentazione.zMaiuscolo = False
        Me.ImpegnoPresentazione.zMaxDecimali = -1
        Me.ImpegnoPresentazione.zMaxLength = 1
        Me.ImpegnoPresentazione.zMultiLine = False
        Me.ImpegnoPresentazione.zNomeCampoField = "iv:ImpegnoPresentazione"
        Me.ImpegnoPresentazione.zNumDecimali = 2
        Me.ImpegnoPresentazione.zPriorita = 0
        Me.ImpegnoPresentazione.zRsData = ""
        Me.ImpegnoPresentazione.zTipo = GetType(String)
        '
        'CFIntermediario
        '
        Me.CFIntermediario.BackColor = System.Drawing.Color.Transparent
        Me.CFIntermediario.Location = New System.Drawing.Point(253, 333)
        Me.CFIntermediario.Name = "CFIntermediario"
        Me.CFIntermediario.Size = New System.Drawing.Size(292, 24)
        Me.CFIntermediario.TabIndex = 100
        Me.CFIntermediario.Value = ""
        Me.CFIntermediario.zAllineaDx = False
        Me.CFIntermediario.zCaption = "CFIntermediario"
        Me.CFIntermediario.zColoreBlu = False
        Me.CFIntermediario.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.CFIntermediario.zLunLabel = 0
        Me.CFIntermediario.zMaiuscolo = True
        Me.CFIntermediario.zMaxDecimali = -1
        Me.CFIntermediario.zMaxLength = 16
        Me.CFIntermediario.zMultiLine = False
        Me.CFIntermediario.zNomeCampoField = "iv:CFIntermediario"
        Me.CFIntermediario.zNumDecimali = 2
        Me.CFIntermediario.zPriorita = 0
        Me.CFIntermediario.zRsData = ""
        Me.CFIntermediario.zTipo = GetType(String)
        '
        'CodiceCaricaDichiarante
        '
        Me.CodiceCaricaDichiarante.BackColor = System.Drawing.Color.Transparent
        Me.CodiceCaricaDichiarante.Location = New System.Drawing.Point(675, 221)
        Me.CodiceCaricaDichiarante.Name = "CodiceCaricaDichiarante"
        Me.CodiceCaricaDichiarante.Size = New System.Drawing.Size(25, 24)
        Me.CodiceCaricaDichiarante.TabIndex = 85
        Me.CodiceCaricaDichiarante.Value = ""
        Me.CodiceCaricaDichiarante.zAllineaDx = False
        Me.CodiceCaricaDichiarante.zCaption = "CodiceCaricaDichiarante"
        Me.CodiceCaricaDichiarante.zColoreBlu = False
        Me.CodiceCaricaDichiarante.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.CodiceCaricaDichiarante.zLunLabel = 0
        Me.CodiceCaricaDichiarante.zMaiuscolo = False
        Me.CodiceCaricaDichiarante.zMaxDecimali = -1
        Me.CodiceCaricaDichiarante.zMaxLength = 2
        Me.CodiceCaricaDichiarante.zMultiLine = False
        Me.CodiceCaricaDichiarante.zNomeCampoField = "iv:CodiceCaricaDichiarante"
        Me.CodiceCaricaDichiarante.zNumDecimali = 2
        Me.CodiceCaricaDichiarante.zPriorita = 0
        Me.CodiceCaricaDichiarante.zRsData = ""
        Me.CodiceCaricaDichiarante.zTipo = GetType(String)
        '
        'CodiceFiscaleSocieta
        '
        Me.CodiceFiscaleSocieta.BackColor = System.Drawing.Color.Transparent
        Me.CodiceFiscaleSocieta.Enabled = False
        Me.CodiceFiscaleSocieta.Location = New System.Drawing.Point(214, 253)
        Me.CodiceFiscaleSocieta.Name = "CodiceFiscaleSocieta"
        Me.CodiceFiscaleSocieta.Size = New System.Drawing.Size(295, 23)
        Me.CodiceFiscaleSocieta.TabIndex = 99
        Me.CodiceFiscaleSocieta.Value = ""
        Me.CodiceFiscaleSocieta.zAllineaDx = False
        Me.CodiceFiscaleSocieta.zCaption = "CodiceFiscaleSocieta"
        Me.CodiceFiscaleSocieta.zColoreBlu = False
        Me.CodiceFiscaleSocieta.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.CodiceFiscaleSocieta.zLunLabel = 0
        Me.CodiceFiscaleSocieta.zMaiuscolo = True
        Me.CodiceFiscaleSocieta.zMaxDecimali = -1
        Me.CodiceFiscaleSocieta.zMaxLength = 16
        Me.CodiceFiscaleSocieta.zMultiLine = False
        Me.CodiceFiscaleSocieta.zNomeCampoField = "iv:CodiceFiscaleSocieta"
        Me.CodiceFiscaleSocieta.zNumDecimali = 2
        Me.CodiceFiscaleSocieta.zPriorita = 0
        Me.CodiceFiscaleSocieta.zRsData = ""
        Me.CodiceFiscaleSocieta.zTipo = GetType(String)
        '
        'CFDichiarante
        '
        Me.CFDichiarante.BackColor = System.Drawing.Color.Transparent
        Me.CFDichiarante.Location = New System.Drawing.Point(214, 222)
        Me.CFDichiarante.Name = "CFDichiarante"
        Me.CFDichiarante.Size = New System.Drawing.Size(295, 24)
        Me.CFDichiarante.TabIndex = 91
        Me.CFDichiarante.Value = ""
        Me.CFDichiarante.zAllineaDx = False
        Me.CFDichiarante.zCaption = "CFDichiarante"
        Me.CFDichiarante.zColoreBlu = False
        Me.CFDichiarante.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.CFDichiarante.zLunLabel = 0
        Me.CFDichiarante.zMaiuscolo = True
        Me.CFDichiarante.zMaxDecimali = -1
        Me.CFDichiarante.zMaxLength = 16
        Me.CFDichiarante.zMultiLine = False
        Me.CFDichiarante.zNomeCampoField = "iv:CFDichiarante"
        Me.CFDichiarante.zNumDecimali = 2
        Me.CFDichiarante.zPriorita = 0
        Me.CFDichiarante.zRsData = ""
        Me.CFDichiarante.zTipo = GetType(String)
        '
        'PartitaIVA
        '
        Me.PartitaIVA.BackColor = System.Drawing.Color.Transparent
        Me.PartitaIVA.Location = New System.Drawing.Point(243, 142)
        Me.PartitaIVA.Name = "PartitaIVA"
        Me.PartitaIVA.Size = New System.Drawing.Size(205, 24)
        Me.PartitaIVA.TabIndex = 87
        Me.PartitaIVA.Value = ""
        Me.PartitaIVA.zAllineaDx = False
        Me.PartitaIVA.zCaption = "PartitaIVA"
        Me.PartitaIVA.zColoreBlu = False
        Me.PartitaIVA.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.PartitaIVA.zLunLabel = 0
        Me.PartitaIVA.zMaiuscolo = True
        Me.PartitaIVA.zMaxDecimali = -1
        Me.PartitaIVA.zMaxLength = 11
        Me.PartitaIVA.zMultiLine = False
        Me.PartitaIVA.zNomeCampoField = "iv:PartitaIVA"
        Me.PartitaIVA.zNumDecimali = 2
        Me.PartitaIVA.zPriorita = 0
        Me.PartitaIVA.zRsData = ""
        Me.PartitaIVA.zTipo = GetType(String)
        '
        'UltimoMese
        '
        Me.UltimoMese.BackColor = System.Drawing.Color.Transparent
        Me.UltimoMese.Enabled = False
        Me.UltimoMese.Location = New System.Drawing.Point(528, 174)
        Me.UltimoMese.Name = "UltimoMese"
        Me.UltimoMese.Size = New System.Drawing.Size(35, 23)
        Me.UltimoMese.TabIndex = 89
        Me.UltimoMese.Value = ""
        Me.UltimoMese.zAllineaDx = False
        Me.UltimoMese.zCaption = "UltimoMese"
        Me.UltimoMese.zColoreBlu = False
        Me.UltimoMese.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.UltimoMese.zLunLabel = 0
        Me.UltimoMese.zMaiuscolo = False
        Me.UltimoMese.zMaxDecimali = -1
        Me.UltimoMese.zMaxLength = 2
        Me.UltimoMese.zMultiLine = False
        Me.UltimoMese.zNomeCampoField = "iv:UltimoMese"
        Me.UltimoMese.zNumDecimali = 2
        Me.UltimoMese.zPriorita = 0
        Me.UltimoMese.zRsData = ""
        Me.UltimoMese.zTipo = GetType(String)
        '
        'PIVAControllante
        '
        Me.PIVAControllante.BackColor = System.Drawing.Color.Transparent
        Me.PIVAControllante.Enabled = False
        Me.PIVAControllante.Location = New System.Drawing.Point(243, 174)
        Me.PIVAControllante.Name = "PIVAControllante"
        Me.PIVAControllante.Size = New System.Drawing.Size(205, 23)
        Me.PIVAControllante.TabIndex = 88
        Me.PIVAControllante.Value = ""
        Me.PIVAControllante.zAllineaDx = False
        Me.PIVAControllante.zCaption = "PIVAControllante"
        Me.PIVAControllante.zColoreBlu = False
        Me.PIVAControllante.zDimensione = BrariZa.Varie.Dimensioni.n100
        Me.PIVAControllante.zLunLabel = 0
        Me.PIVAControllante.zMaiuscolo = True
        Me.PIVAControllante.zMaxDecimali = -1
        Me.PIVAControllante.zMaxLength = 11
        Me.PIVAControllante.zMultiLine = False
        Me.PIVAControllante.zNomeCampoField = "iv:PIVAControllante"
        Me.PIVAControllante.zNumDecimali = 2
        Me.PIVAControllante.zPriorita = 0
        Me.PIVAControllante.zRsData = ""
        Me.PIVAControllante.zTipo = GetType(String)
        '
        'AnnoImposta
        '
        Me.AnnoImposta.BackColor = System.Drawing.Color.Transparent
        Me.AnnoImposta.Location = New System.Drawing.Point(199, 94)
        Me.AnnoImposta.Name = "AnnoImposta"
        Me.AnnoImposta.Size = New System.Drawing.Size(73, 24)
        Me.AnnoImposta.TabIndex = 98
        Me.AnnoImposta.Value = ""
        Me.AnnoImposta.zAllineaDx = False
        Me.AnnoImposta.zCaption = "AnnoImposta"
        Me.AnnoImposta.zColoreBlu = False
        Me.AnnoImposta.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.AnnoImposta.zLunLabel = 0
        Me.AnnoImposta.zMaiuscolo = False
        Me.AnnoImposta.zMaxDecimali = 0
        Me.AnnoImposta.zMaxLength = 4
        Me.AnnoImposta.zMultiLine = False
        Me.AnnoImposta.zNomeCampoField = "iv:AnnoImposta"
        Me.AnnoImposta.zNumDecimali = 2
        Me.AnnoImposta.zPriorita = 0
        Me.AnnoImposta.zRsData = ""
        Me.AnnoImposta.zTipo = GetType(Short)
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.BackColor = System.Drawing.Color.Transparent
        Me.CodiceFiscale.Location = New System.Drawing.Point(154, 34)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(224, 24)
        Me.CodiceFiscale.TabIndex = 86
        Me.CodiceFiscale.Value = ""
        Me.CodiceFiscale.zAllineaDx = False
        Me.CodiceFiscale.zCaption = "CodiceFiscale"
        Me.CodiceFiscale.zColoreBlu = False
        Me.CodiceFiscale.zDimensione = BrariZa.Varie.Dimensioni.n75
        Me.CodiceFiscale.zLunLabel = 0
        Me.CodiceFiscale.zMaiuscolo = True
        Me.CodiceFiscale.zMaxDecimali = -1
        Me.CodiceFiscale.zMaxLength = 16
        Me.CodiceFiscale.zMultiLine = False
        Me.CodiceFiscale.zNomeCampoField = "iv:CodiceFiscale"
        Me.CodiceFiscale.zNumDecimali = 2
        Me.CodiceFiscale.zPriorita = 0
        Me.CodiceFiscale.zRsData = ""
        Me.CodiceFiscale.zTipo = GetType(String)
        '
        'PictureBox0
        '
        Me.PictureBox0.Image = My.Resources.Resources.ComunicazioneLiquidazioneIvaFrontespizio
        Me.PictureBox0.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.Size = New System.Drawing.Size(702, 454)
        Me.PictureBox0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox0.TabIndex = 0
        Me.PictureBox0.TabStop = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(706, 319)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(155, 130)
        Me.LabelMultiLine1.TabIndex = 536
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine1.zText = "Se invio tramite commercialista:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "compilare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-codice fis" & _
            "cale incaricato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-impegno alla pres=1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-data i" & _
            "mpegno: data odierna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Altrimenti:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-codice fiscale incari" & _
            "cato in bianco"
        '
        'pCaricaDati
        '
        Me.pCaricaDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCaricaDati.Location = New System.Drawing.Point(341, 510)
        Me.pCaricaDati.Name = "pCaricaDati"
        Me.pCaricaDati.Size = New System.Drawing.Size(132, 22)
        Me.pCaricaDati.TabIndex = 541
        Me.pCaricaDati.Text = "carica dati contribuente"
        Me.pCaricaDati.UseVisualStyleBackColor = True
        '
        'LabelTitolo
        '
        Me.LabelTitolo.AutoSize = True
        Me.LabelTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelTitolo.Location = New System.Drawing.Point(138, 18)
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Size = New System.Drawing.Size(563, 18)
        Me.LabelTitolo.TabIndex = 580
        Me.LabelTitolo.Text = "Creazione file per trasmissione Comunicazione liquidazioni periodiche iva"
        '
        'ProgressivoUnivocoFileLiqIva
        '
        Me.ProgressivoUnivocoFileLiqIva.BackColor = System.Drawing.Color.Transparent
        Me.ProgressivoUnivocoFileLiqIva.Location = New System.Drawing.Point(367, 638)
        Me.ProgressivoUnivocoFileLiqIva.Name = "ProgressivoUnivocoFileLiqIva"
        Me.ProgressivoUnivocoFileLiqIva.Size = New System.Drawing.Size(92, 32)
        Me.ProgressivoUnivocoFileLiqIva.TabIndex = 577
        Me.ProgressivoUnivocoFileLiqIva.Value = ""
        Me.ProgressivoUnivocoFileLiqIva.zAllineaDx = False
        Me.ProgressivoUnivocoFileLiqIva.zCaption = "Progressivo univoco file"
        Me.ProgressivoUnivocoFileLiqIva.zColoreBlu = False
        Me.ProgressivoUnivocoFileLiqIva.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.ProgressivoUnivocoFileLiqIva.zLunLabel = 60
        Me.ProgressivoUnivocoFileLiqIva.zMaiuscolo = False
        Me.ProgressivoUnivocoFileLiqIva.zMaxDecimali = -1
        Me.ProgressivoUnivocoFileLiqIva.zMaxLength = 32767
        Me.ProgressivoUnivocoFileLiqIva.zMultiLine = False
        Me.ProgressivoUnivocoFileLiqIva.zNomeCampoField = Nothing
        Me.ProgressivoUnivocoFileLiqIva.zNumDecimali = 2
        Me.ProgressivoUnivocoFileLiqIva.zPriorita = 0
        Me.ProgressivoUnivocoFileLiqIva.zRsData = ""
        Me.ProgressivoUnivocoFileLiqIva.zTipo = GetType(Short)
        '
        'CartComunLiqIva
        '
        Me.CartComunLiqIva.BackColor = System.Drawing.Color.Transparent
        Me.CartComunLiqIva.Location = New System.Drawing.Point(87, 643)
        Me.CartComunLiqIva.Name = "CartComunLiqIva"
        Me.CartComunLiqIva.Size = New System.Drawing.Size(221, 20)
        Me.CartComunLiqIva.TabIndex = 575
        Me.CartComunLiqIva.Value = ""
        Me.CartComunLiqIva.zAllineaDx = False
        Me.CartComunLiqIva.zCaption = "cartella dove vengono salvati i file in formato xml"
        Me.CartComunLiqIva.zColoreBlu = False
        Me.CartComunLiqIva.zDimensione = BrariZa.Varie.Dimensioni.n50
        Me.CartComunLiqIva.zLunLabel = 0
        Me.CartComunLiqIva.zMaiuscolo = False
        Me.CartComunLiqIva.zMaxDecimali = -1
        Me.CartComunLiqIva.zMaxLength = 32767
        Me.CartComunLiqIva.zMultiLine = False
        Me.CartComunLiqIva.zNomeCampoField = Nothing
        Me.CartComunLiqIva.zNumDecimali = 2
        Me.CartComunLiqIva.zPriorita = 0
        Me.CartComunLiqIva.zRsData = ""
        Me.CartComunLiqIva.zTipo = GetType(String)
        '
        'pSfoglia
        '
        Me.pSfoglia.Location = New System.Drawing.Point(308, 641)
        Me.pSfoglia.Name = "pSfoglia"
        Me.pSfoglia.Size = New System.Drawing.Size(56, 23)
        Me.pSfoglia.TabIndex = 576
        Me.pSfoglia.Text = "sfoglia"
        Me.pSfoglia.UseVisualStyleBackColor = True
        '
        'Tab2
        '
        Me.Tab2.BackColor = System.Drawing.SystemColors.Control
        Me.Tab2.Controls.Add(Me.Panel2)
        Me.Tab2.Location = New System.Drawing.Point(2, 22)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Size = New System.Drawing.Size(876, 541)
        Me.Tab2.TabIndex = 2
        Me.Tab2.zEnabled = True
        Me.Tab2.zText = "Liquidaz.Periodica Modulo 2"
        Me.Tab2.zVisible = True
        '
        'pChiudi
        '
        Me.pChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudi.ForeColor = System.Drawing.Color.Blue
        Me.pChiudi.Location = New System.Drawing.Point(5, 632)
        Me.pChiudi.Name = "pChiudi"
        Me.pChiudi.Size = New System.Drawing.Size(76, 32)
        Me.pChiudi.TabIndex = 579
        Me.pChiudi.Text = "<Indietro"
        Me.pChiudi.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(463, 632)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(53, 35)
        Me.pStampa.TabIndex = 578
        Me.pStampa.Text = "stampa bozza"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.SystemColors.Control
        Me.TabControl1.Controls.Add(Me.Tab0)
        Me.TabControl1.Controls.Add(Me.Tab3)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(3, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(880, 564)
        Me.TabControl1.TabIndex = 573
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.Tab0, Me.Tab1, Me.Tab2, Me.Tab3})
        Me.TabControl1.zTred = False
        '
        'Tab1
        '
        Me.Tab1.BackColor = System.Drawing.SystemColors.Control
        Me.Tab1.Controls.Add(Me.LabelMultiLine10)
        Me.Tab1.Controls.Add(Me.LabelMultiLine9)
        Me.Tab1.Controls.Add(Me.LabelMultiLine5)
        Me.Tab1.Controls.Add(Me.LabelMultiLine8)
        Me.Tab1.Controls.Add(Me.LabelMultiLine4)
        Me.Tab1.Controls.Add(Me.LabelMultiLine3)
        Me.Tab1.Controls.Add(Me.Panel1)
        Me.Tab1.Location = New System.Drawing.Point(2, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Size = New System.Drawing.Size(876, 541)
        Me.Tab1.TabIndex = 1
        Me.Tab1.zEnabled = True
        Me.Tab1.zText = "Liquidaz.Periodica Modulo 1"
        Me.Tab1.zVisible = True
        '
        'LabelMultiLine10
        '
        Me.LabelMultiLine10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine10.Location = New System.Drawing.Point(741, 457)
        Me.LabelMultiLine10.Name = "LabelMultiLine10"
        Me.LabelMultiLine10.Size = New System.Drawing.Size(134, 74)
        Me.LabelMultiLine10.TabIndex = 542
        Me.LabelMultiLine10.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine10.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine10.zText = "Metodo:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 storico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 previsionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3 analitico effettivo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 soggetti telecomunicaz,acqua,en" & _
            "ergia,ecc."
        '
        'LabelMultiLine9
        '
        Me.LabelMultiLine9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine9.Location = New System.Drawing.Point(741, 92)
        Me.LabelMultiLine9.Name = "LabelMultiLine9"
        Me.LabelMultiLine9.Size = New System.Drawing.Size(134, 130)
        Me.LabelMultiLine9.TabIndex = 541
        Me.LabelMultiLine9.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine9.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine9.zText = resources.GetString("LabelMultiLine9.zText")
        '
        'LabelMultiLine8
        '
        Me.LabelMultiLine8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine8.Location = New System.Drawing.Point(743, 234)
        Me.LabelMultiLine8.Name = "LabelMultiLine8"
        Me.LabelMultiLine8.Size = New System.Drawing.Size(135, 67)
        Me.LabelMultiLine8.TabIndex = 540
        Me.LabelMultiLine8.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine8.zDimensione = BrariZa.Varie.Dimensioni.n125
        Me.LabelMultiLine8.zText = "Nel caso di trimestre 5 non bisogna compilare VP11, VP12 e VP14." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelIstruzioni
        '
        Me.LabelIstruzioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelIstruzioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelIstruzioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIstruzioni.ForeColor = System.Drawing.Color.White
        Me.LabelIstruzioni.Location = New System.Drawing.Point(3, 7)
        Me.LabelIstruzioni.Name = "LabelIstruzioni"
        Me.LabelIstruzioni.Size = New System.Drawing.Size(129, 34)
        Me.LabelIstruzioni.TabIndex = 585
        Me.LabelIstruzioni.Text = "Vedi ISTRUZIONI d'uso"
        Me.LabelIstruzioni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(84, 628)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 13)
        Me.Label2.TabIndex = 584
        Me.Label2.Text = "cartella dove vengono salvati i file in formato xml"
        '
        'CheckNoControlli
        '
        Me.CheckNoControlli.AutoSize = True
        Me.CheckNoControlli.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNoControlli.Location = New System.Drawing.Point(707, 617)
        Me.CheckNoControlli.Name = "CheckNoControlli"
        Me.CheckNoControlli.Size = New System.Drawing.Size(176, 16)
        Me.CheckNoControlli.TabIndex = 544
        Me.CheckNoControlli.Text = "crea file xml senza effettuare controlli"
        Me.CheckNoControlli.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(733, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 14)
        Me.Label16.TabIndex = 613
        '
        'ComunLiqIvaDLL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CheckNoControlli)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pLinkAgenziaEntrate)
        Me.Controls.Add(Me.Licenza)
        Me.Controls.Add(Me.pCreaFile)
        Me.Controls.Add(Me.LabelTitolo)
        Me.Controls.Add(Me.ProgressivoUnivocoFileLiqIva)
        Me.Controls.Add(Me.CartComunLiqIva)
        Me.Controls.Add(Me.pSfoglia)
        Me.Controls.Add(Me.pChiudi)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LabelIstruzioni)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ComunLiqIvaDLL"
        Me.Size = New System.Drawing.Size(893, 674)
        Me.Tab3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Tab0.ResumeLayout(False)
        Me.Panel0.ResumeLayout(False)
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
