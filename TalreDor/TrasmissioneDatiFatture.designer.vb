<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrasmissioneDatiFatture
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrasmissioneDatiFatture))
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.OptTutte = New System.Windows.Forms.RadioButton()
        Me.OptSoloFattureXTrasmissioneDatiFatture = New System.Windows.Forms.RadioButton()
        Me.PVisualizzaSuGriglia = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OptPerNprot = New System.Windows.Forms.RadioButton()
        Me.OptPerCliFor = New System.Windows.Forms.RadioButton()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.pApreComunFatture = New System.Windows.Forms.Button()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.OptEsterometro = New System.Windows.Forms.RadioButton()
        Me.OptSpesometro = New System.Windows.Forms.RadioButton()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.CkAncheDatiSede = New System.Windows.Forms.CheckBox()
        Me.CkSoloFattureSenzaErrori = New System.Windows.Forms.CheckBox()
        Me.CkEscludoSoggettiSenzaPiva = New System.Windows.Forms.CheckBox()
        Me.ComunFattureDll = New ComunicazioniAEdll.ComunFattureDll()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(30, 201)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(164, 24)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 90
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
        Me.AnnoX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(30, 232)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(483, 24)
        Me.RIvaX.TabIndex = 76
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 50
        Me.RIvaX.zLunLabel = 90
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = False
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(24, 16)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(248, 40)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = ""
        '
        'OptTutte
        '
        Me.OptTutte.AutoSize = True
        Me.OptTutte.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutte.Location = New System.Drawing.Point(29, 339)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.Size = New System.Drawing.Size(114, 22)
        Me.OptTutte.TabIndex = 521
        Me.OptTutte.Text = "tutte le fatture"
        Me.OptTutte.UseVisualStyleBackColor = True
        '
        'OptSoloFattureXTrasmissioneDatiFatture
        '
        Me.OptSoloFattureXTrasmissioneDatiFatture.AutoSize = True
        Me.OptSoloFattureXTrasmissioneDatiFatture.Checked = True
        Me.OptSoloFattureXTrasmissioneDatiFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloFattureXTrasmissioneDatiFatture.Location = New System.Drawing.Point(29, 320)
        Me.OptSoloFattureXTrasmissioneDatiFatture.Name = "OptSoloFattureXTrasmissioneDatiFatture"
        Me.OptSoloFattureXTrasmissioneDatiFatture.Size = New System.Drawing.Size(199, 22)
        Me.OptSoloFattureXTrasmissioneDatiFatture.TabIndex = 520
        Me.OptSoloFattureXTrasmissioneDatiFatture.TabStop = True
        Me.OptSoloFattureXTrasmissioneDatiFatture.Text = "solo fatture da trasmettere"
        Me.OptSoloFattureXTrasmissioneDatiFatture.UseVisualStyleBackColor = True
        '
        'PVisualizzaSuGriglia
        '
        Me.PVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.PVisualizzaSuGriglia.Location = New System.Drawing.Point(172, 3)
        Me.PVisualizzaSuGriglia.Name = "PVisualizzaSuGriglia"
        Me.PVisualizzaSuGriglia.Size = New System.Drawing.Size(243, 43)
        Me.PVisualizzaSuGriglia.TabIndex = 523
        Me.PVisualizzaSuGriglia.Text = "Visualizza su griglia"
        Me.PVisualizzaSuGriglia.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(209, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(634, 102)
        Me.Label1.TabIndex = 526
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(224, 309)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(539, 81)
        Me.LabelMultiLine1.TabIndex = 530
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PVisualizzaSuGriglia)
        Me.Panel1.Controls.Add(Me.OptPerNprot)
        Me.Panel1.Controls.Add(Me.OptPerCliFor)
        Me.Panel1.Location = New System.Drawing.Point(21, 425)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 51)
        Me.Panel1.TabIndex = 534
        '
        'OptPerNprot
        '
        Me.OptPerNprot.Checked = True
        Me.OptPerNprot.Location = New System.Drawing.Point(9, 3)
        Me.OptPerNprot.Name = "OptPerNprot"
        Me.OptPerNprot.Size = New System.Drawing.Size(163, 19)
        Me.OptPerNprot.TabIndex = 1
        Me.OptPerNprot.TabStop = True
        Me.OptPerNprot.Text = "Ordinamento per N.protocollo"
        Me.OptPerNprot.UseVisualStyleBackColor = True
        '
        'OptPerCliFor
        '
        Me.OptPerCliFor.Location = New System.Drawing.Point(10, 19)
        Me.OptPerCliFor.Name = "OptPerCliFor"
        Me.OptPerCliFor.Size = New System.Drawing.Size(163, 22)
        Me.OptPerCliFor.TabIndex = 0
        Me.OptPerCliFor.TabStop = True
        Me.OptPerCliFor.Text = "Ordinamento per Soggetto"
        Me.OptPerCliFor.UseVisualStyleBackColor = True
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(544, 212)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(193, 44)
        Me.CFP.TabIndex = 78
        Me.CFP.Value = ""
        Me.CFP.Visible = False
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo cliente o fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 90
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(465, 138)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(392, 23)
        Me.Conto.TabIndex = 77
        Me.Conto.Value = ""
        Me.Conto.Visible = False
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = "conto"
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
        Me.Conto.zTrePt = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(30, 263)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(151, 23)
        Me.DaData.TabIndex = 536
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaData.zLunLabel = 90
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(30, 288)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(151, 23)
        Me.AaData.TabIndex = 537
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaData.zLunLabel = 90
        Me.AaData.zMaiuscolo = False
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = False
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(Date)
        '
        'pApreComunFatture
        '
        Me.pApreComunFatture.AutoSize = True
        Me.pApreComunFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pApreComunFatture.ForeColor = System.Drawing.Color.Blue
        Me.pApreComunFatture.Location = New System.Drawing.Point(193, 536)
        Me.pApreComunFatture.Name = "pApreComunFatture"
        Me.pApreComunFatture.Size = New System.Drawing.Size(243, 38)
        Me.pApreComunFatture.TabIndex = 539
        Me.pApreComunFatture.Text = "Conferma"
        Me.pApreComunFatture.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(279, 8)
        Me.InfoLicN1.Margin = New System.Windows.Forms.Padding(4)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(450, 57)
        Me.InfoLicN1.TabIndex = 547
        Me.InfoLicN1.Visible = False
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & vbCrLf & "'Fatture, ddt, ordini e movimen..." & vbCrLf
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.LabelMultiLine3)
        Me.Panel2.Controls.Add(Me.CkAncheDatiSede)
        Me.Panel2.Controls.Add(Me.CkSoloFattureSenzaErrori)
        Me.Panel2.Controls.Add(Me.CkEscludoSoggettiSenzaPiva)
        Me.Panel2.Controls.Add(Me.InfoLicN1)
        Me.Panel2.Controls.Add(Me.pApreComunFatture)
        Me.Panel2.Controls.Add(Me.DaData)
        Me.Panel2.Controls.Add(Me.AaData)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.LabelMultiLine1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.OptTutte)
        Me.Panel2.Controls.Add(Me.OptSoloFattureXTrasmissioneDatiFatture)
        Me.Panel2.Controls.Add(Me.AnnoX)
        Me.Panel2.Controls.Add(Me.RIvaX)
        Me.Panel2.Controls.Add(Me.McHelp1)
        Me.Panel2.Controls.Add(Me.CFP)
        Me.Panel2.Location = New System.Drawing.Point(4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(884, 604)
        Me.Panel2.TabIndex = 548
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.OptEsterometro)
        Me.Panel3.Controls.Add(Me.OptSpesometro)
        Me.Panel3.Location = New System.Drawing.Point(30, 105)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(164, 51)
        Me.Panel3.TabIndex = 555
        '
        'OptEsterometro
        '
        Me.OptEsterometro.AutoSize = True
        Me.OptEsterometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEsterometro.Location = New System.Drawing.Point(4, 25)
        Me.OptEsterometro.Name = "OptEsterometro"
        Me.OptEsterometro.Size = New System.Drawing.Size(115, 24)
        Me.OptEsterometro.TabIndex = 554
        Me.OptEsterometro.Text = "Esterometro"
        Me.OptEsterometro.UseVisualStyleBackColor = True
        '
        'OptSpesometro
        '
        Me.OptSpesometro.AutoSize = True
        Me.OptSpesometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSpesometro.Location = New System.Drawing.Point(4, 3)
        Me.OptSpesometro.Name = "OptSpesometro"
        Me.OptSpesometro.Size = New System.Drawing.Size(114, 24)
        Me.OptSpesometro.TabIndex = 553
        Me.OptSpesometro.Text = "Spesometro"
        Me.OptSpesometro.UseVisualStyleBackColor = True
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.AutoScroll = True
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(442, 496)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(423, 91)
        Me.LabelMultiLine3.TabIndex = 548
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine3.zText = resources.GetString("LabelMultiLine3.zText")
        '
        'CkAncheDatiSede
        '
        Me.CkAncheDatiSede.Location = New System.Drawing.Point(23, 402)
        Me.CkAncheDatiSede.Name = "CkAncheDatiSede"
        Me.CkAncheDatiSede.Size = New System.Drawing.Size(292, 17)
        Me.CkAncheDatiSede.TabIndex = 552
        Me.CkAncheDatiSede.Text = "Anche dati sede facoltativi (indirizzo, località, ecc.)"
        Me.CkAncheDatiSede.UseVisualStyleBackColor = True
        '
        'CkSoloFattureSenzaErrori
        '
        Me.CkSoloFattureSenzaErrori.Checked = True
        Me.CkSoloFattureSenzaErrori.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkSoloFattureSenzaErrori.Location = New System.Drawing.Point(183, 496)
        Me.CkSoloFattureSenzaErrori.Name = "CkSoloFattureSenzaErrori"
        Me.CkSoloFattureSenzaErrori.Size = New System.Drawing.Size(277, 34)
        Me.CkSoloFattureSenzaErrori.TabIndex = 551
        Me.CkSoloFattureSenzaErrori.Text = "Considero solo fatture con partiva iva o cf,  denominazione e dati sede correttamente compilati"
        Me.CkSoloFattureSenzaErrori.UseVisualStyleBackColor = True
        Me.CkSoloFattureSenzaErrori.Visible = False
        '
        'CkEscludoSoggettiSenzaPiva
        '
        Me.CkEscludoSoggettiSenzaPiva.Location = New System.Drawing.Point(23, 386)
        Me.CkEscludoSoggettiSenzaPiva.Name = "CkEscludoSoggettiSenzaPiva"
        Me.CkEscludoSoggettiSenzaPiva.Size = New System.Drawing.Size(280, 17)
        Me.CkEscludoSoggettiSenzaPiva.TabIndex = 550
        Me.CkEscludoSoggettiSenzaPiva.Text = "Escludo soggetti senza partita iva"
        Me.CkEscludoSoggettiSenzaPiva.UseVisualStyleBackColor = True
        '
        'ComunFattureDll
        '
        Me.ComunFattureDll.AutoSize = True
        Me.ComunFattureDll.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComunFattureDll.Location = New System.Drawing.Point(747, 237)
        Me.ComunFattureDll.Name = "ComunFattureDll"
        Me.ComunFattureDll.Size = New System.Drawing.Size(917, 609)
        Me.ComunFattureDll.TabIndex = 538
        Me.ComunFattureDll.Visible = False
        '
        'TrasmissioneDatiFatture
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(900, 613)
        Me.Controls.Add(Me.ComunFattureDll)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Conto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "TrasmissioneDatiFatture"
        Me.Text = "Trasmissione Dati Fatture - esterometro"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents OptTutte As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloFattureXTrasmissioneDatiFatture As System.Windows.Forms.RadioButton
    Friend WithEvents PVisualizzaSuGriglia As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptPerNprot As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerCliFor As System.Windows.Forms.RadioButton
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents ComunFattureDll As ComunicazioniAEdll.ComunFattureDll
    Friend WithEvents pApreComunFatture As System.Windows.Forms.Button
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents CkEscludoSoggettiSenzaPiva As System.Windows.Forms.CheckBox
    Friend WithEvents CkSoloFattureSenzaErrori As System.Windows.Forms.CheckBox
    Friend WithEvents CkAncheDatiSede As System.Windows.Forms.CheckBox
    Friend WithEvents OptEsterometro As System.Windows.Forms.RadioButton
    Friend WithEvents OptSpesometro As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
