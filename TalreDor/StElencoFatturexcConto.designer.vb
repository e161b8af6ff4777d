<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StElencoFatturexcConto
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
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StElencoFatturexcConto))
        Me.CFP = New BrariZa.RtCombo()
        Me.DaConto = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloContoRiep = New BrariZa.Rt()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.RIvaX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.pStampaElencoFatture = New BrariZa.Bottone(Me.components)
        Me.StampoControp = New BrariZa.iDatiText()
        Me.pElencoFattureSuGriglia = New System.Windows.Forms.Button()
        Me.OptPerNprot = New System.Windows.Forms.RadioButton()
        Me.OptPerCliFor = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame2 = New BrariZa.Frame()
        Me.SoloFattureDaPagare = New BrariZa.iDatiText()
        Me.AncheEstremiPagam = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.Frame1.SuspendLayout
        Me.Frame2.SuspendLayout
        Me.SuspendLayout
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(30, 117)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(264, 21)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = false
        Me.CFP.zCaption = "Conti, Clienti, Fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CFP.zLunLabel = 150
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = false
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(30, 144)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 56
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = false
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = false
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DaConto.zEsceAncheSeNonEsiste = false
        Me.DaConto.zEventoBinocolo = false
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 150
        Me.DaConto.zMaiuscolo = true
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = false
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = false
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = System.Type.GetType("System.String")
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = false
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(30, 173)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 70
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = false
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = false
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AaConto.zEsceAncheSeNonEsiste = false
        Me.AaConto.zEventoBinocolo = false
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 150
        Me.AaConto.zMaiuscolo = true
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = false
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = false
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = System.Type.GetType("System.String")
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = false
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(455, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = false
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.McHelp1.zFileDaAprire = "StElenchiFatture-McHelp1.aspx"
        '
        'SoloContoRiep
        '
        Me.SoloContoRiep.BackColor = System.Drawing.Color.Transparent
        Me.SoloContoRiep.Location = New System.Drawing.Point(4, 15)
        Me.SoloContoRiep.Name = "SoloContoRiep"
        Me.SoloContoRiep.Size = New System.Drawing.Size(282, 44)
        Me.SoloContoRiep.TabIndex = 527
        Me.SoloContoRiep.Value = ""
        Me.SoloContoRiep.zAllineaDx = false
        Me.SoloContoRiep.zCaption = "Solo elementi del conto riepilogativo"
        Me.SoloContoRiep.zColoreBlu = false
        Me.SoloContoRiep.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloContoRiep.zEsceAncheSeNonEsiste = false
        Me.SoloContoRiep.zEventoBinocolo = false
        Me.SoloContoRiep.zINIfile = ""
        Me.SoloContoRiep.zLunCod = 50
        Me.SoloContoRiep.zLunLabel = 80
        Me.SoloContoRiep.zMaiuscolo = true
        Me.SoloContoRiep.zMaxLength = 32767
        Me.SoloContoRiep.zNomeCampoDescr = "Descrizione1"
        Me.SoloContoRiep.zNomeCampoDescr1 = ""
        Me.SoloContoRiep.zNomeCampoField = ""
        Me.SoloContoRiep.zNomeCampoIngresso = "cod"
        Me.SoloContoRiep.zObbligatorio = false
        Me.SoloContoRiep.zOrderBy = "cod"
        Me.SoloContoRiep.zOrdineDescrescente = false
        Me.SoloContoRiep.zPriorita = 1
        Me.SoloContoRiep.zRecordSource = "select * from zconti where CFP='P'"
        Me.SoloContoRiep.zRsData = "TaInte"
        Me.SoloContoRiep.zSt = Nothing
        Me.SoloContoRiep.zTipo = System.Type.GetType("System.String")
        Me.SoloContoRiep.zTitolo = "Ricerca piano dei conti"
        Me.SoloContoRiep.zToolTipDescrizione = Nothing
        Me.SoloContoRiep.zTrePt = false
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(137, 161)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = true
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(30, 203)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(518, 23)
        Me.RIvaX.TabIndex = 534
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = false
        Me.RIvaX.zCaption = "Solo registro iva"
        Me.RIvaX.zColoreBlu = false
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RIvaX.zEsceAncheSeNonEsiste = false
        Me.RIvaX.zEventoBinocolo = false
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 40
        Me.RIvaX.zLunLabel = 150
        Me.RIvaX.zMaiuscolo = true
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = false
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = false
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = System.Type.GetType("System.String")
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = false
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(30, 88)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(218, 23)
        Me.AnnoX.TabIndex = 533
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = false
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = false
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AnnoX.zEsceAncheSeNonEsiste = false
        Me.AnnoX.zEventoBinocolo = false
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 150
        Me.AnnoX.zMaiuscolo = true
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = true
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = false
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = System.Type.GetType("System.Int16")
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = false
        '
        'pStampaElencoFatture
        '
        Me.pStampaElencoFatture.AutoSize = true
        Me.pStampaElencoFatture.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampaElencoFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
        Me.pStampaElencoFatture.ForeColor = System.Drawing.Color.Blue
        Me.pStampaElencoFatture.Image = CType(resources.GetObject("pStampaElencoFatture.Image"),System.Drawing.Image)
        Me.pStampaElencoFatture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampaElencoFatture.Location = New System.Drawing.Point(107, 128)
        Me.pStampaElencoFatture.Name = "pStampaElencoFatture"
        Me.pStampaElencoFatture.Size = New System.Drawing.Size(96, 33)
        Me.pStampaElencoFatture.TabIndex = 536
        Me.pStampaElencoFatture.Text = "Stampa"
        Me.pStampaElencoFatture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampaElencoFatture.UseVisualStyleBackColor = true
        Me.pStampaElencoFatture.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pStampaElencoFatture.zTred = false
        '
        'StampoControp
        '
        Me.StampoControp.BackColor = System.Drawing.Color.Transparent
        Me.StampoControp.Location = New System.Drawing.Point(4, 61)
        Me.StampoControp.Name = "StampoControp"
        Me.StampoControp.Size = New System.Drawing.Size(172, 20)
        Me.StampoControp.TabIndex = 537
        Me.StampoControp.Value = ""
        Me.StampoControp.zAllineaDx = false
        Me.StampoControp.zCaption = "Stampo contropartite contabili"
        Me.StampoControp.zColoreBlu = false
        Me.StampoControp.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.StampoControp.zLunLabel = 100
        Me.StampoControp.zMaiuscolo = false
        Me.StampoControp.zMaxDecimali = -1
        Me.StampoControp.zMaxLength = 32767
        Me.StampoControp.zMultiLine = false
        Me.StampoControp.zNomeCampoField = Nothing
        Me.StampoControp.zNumDecimali = 2
        Me.StampoControp.zPriorita = 0
        Me.StampoControp.zRsData = ""
        Me.StampoControp.zTipo = System.Type.GetType("System.Boolean")
        Me.StampoControp.zToolTipDescrizione = Nothing
        '
        'pElencoFattureSuGriglia
        '
        Me.pElencoFattureSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pElencoFattureSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pElencoFattureSuGriglia.Location = New System.Drawing.Point(69, 124)
        Me.pElencoFattureSuGriglia.Name = "pElencoFattureSuGriglia"
        Me.pElencoFattureSuGriglia.Size = New System.Drawing.Size(87, 37)
        Me.pElencoFattureSuGriglia.TabIndex = 540
        Me.pElencoFattureSuGriglia.Text = "Visualizza"
        Me.pElencoFattureSuGriglia.UseVisualStyleBackColor = true
        '
        'OptPerNprot
        '
        Me.OptPerNprot.AutoSize = true
        Me.OptPerNprot.Checked = true
        Me.OptPerNprot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptPerNprot.Location = New System.Drawing.Point(22, 79)
        Me.OptPerNprot.Name = "OptPerNprot"
        Me.OptPerNprot.Size = New System.Drawing.Size(163, 17)
        Me.OptPerNprot.TabIndex = 539
        Me.OptPerNprot.TabStop = true
        Me.OptPerNprot.Text = "Ordinamento per N.protocollo"
        Me.OptPerNprot.UseVisualStyleBackColor = true
        '
        'OptPerCliFor
        '
        Me.OptPerCliFor.AutoSize = true
        Me.OptPerCliFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptPerCliFor.Location = New System.Drawing.Point(22, 61)
        Me.OptPerCliFor.Name = "OptPerCliFor"
        Me.OptPerCliFor.Size = New System.Drawing.Size(149, 17)
        Me.OptPerCliFor.TabIndex = 538
        Me.OptPerCliFor.TabStop = true
        Me.OptPerCliFor.Text = "Ordinamento per Soggetto"
        Me.OptPerCliFor.UseVisualStyleBackColor = true
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.pElencoFattureSuGriglia)
        Me.Frame1.Controls.Add(Me.OptPerNprot)
        Me.Frame1.Controls.Add(Me.OptPerCliFor)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.Location = New System.Drawing.Point(333, 299)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(231, 165)
        Me.Frame1.TabIndex = 541
        Me.Frame1.zCaption = "visualizzazione su griglia"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.SystemColors.ActiveCaptionText
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = false
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.SoloFattureDaPagare)
        Me.Frame2.Controls.Add(Me.SoloContoRiep)
        Me.Frame2.Controls.Add(Me.AncheEstremiPagam)
        Me.Frame2.Controls.Add(Me.StampoControp)
        Me.Frame2.Controls.Add(Me.pStampaElencoFatture)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.Location = New System.Drawing.Point(30, 299)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(295, 165)
        Me.Frame2.TabIndex = 542
        Me.Frame2.zCaption = "stampa"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.SystemColors.ActiveCaptionText
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = false
        '
        'SoloFattureDaPagare
        '
        Me.SoloFattureDaPagare.BackColor = System.Drawing.Color.Transparent
        Me.SoloFattureDaPagare.Location = New System.Drawing.Point(4, 102)
        Me.SoloFattureDaPagare.Name = "SoloFattureDaPagare"
        Me.SoloFattureDaPagare.Size = New System.Drawing.Size(203, 20)
        Me.SoloFattureDaPagare.TabIndex = 544
        Me.SoloFattureDaPagare.Value = ""
        Me.SoloFattureDaPagare.zAllineaDx = false
        Me.SoloFattureDaPagare.zCaption = "Solo fatture da pagare"
        Me.SoloFattureDaPagare.zColoreBlu = false
        Me.SoloFattureDaPagare.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloFattureDaPagare.zLunLabel = 100
        Me.SoloFattureDaPagare.zMaiuscolo = false
        Me.SoloFattureDaPagare.zMaxDecimali = -1
        Me.SoloFattureDaPagare.zMaxLength = 32767
        Me.SoloFattureDaPagare.zMultiLine = false
        Me.SoloFattureDaPagare.zNomeCampoField = Nothing
        Me.SoloFattureDaPagare.zNumDecimali = 2
        Me.SoloFattureDaPagare.zPriorita = 0
        Me.SoloFattureDaPagare.zRsData = ""
        Me.SoloFattureDaPagare.zTipo = System.Type.GetType("System.Boolean")
        Me.SoloFattureDaPagare.zToolTipDescrizione = Nothing
        '
        'AncheEstremiPagam
        '
        Me.AncheEstremiPagam.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiPagam.Location = New System.Drawing.Point(4, 83)
        Me.AncheEstremiPagam.Name = "AncheEstremiPagam"
        Me.AncheEstremiPagam.Size = New System.Drawing.Size(238, 20)
        Me.AncheEstremiPagam.TabIndex = 543
        Me.AncheEstremiPagam.Value = ""
        Me.AncheEstremiPagam.zAllineaDx = false
        Me.AncheEstremiPagam.zCaption = "anche estremi dei pagamenti delle fatture"
        Me.AncheEstremiPagam.zColoreBlu = false
        Me.AncheEstremiPagam.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AncheEstremiPagam.zLunLabel = 100
        Me.AncheEstremiPagam.zMaiuscolo = false
        Me.AncheEstremiPagam.zMaxDecimali = -1
        Me.AncheEstremiPagam.zMaxLength = 32767
        Me.AncheEstremiPagam.zMultiLine = false
        Me.AncheEstremiPagam.zNomeCampoField = Nothing
        Me.AncheEstremiPagam.zNumDecimali = 2
        Me.AncheEstremiPagam.zPriorita = 0
        Me.AncheEstremiPagam.zRsData = ""
        Me.AncheEstremiPagam.zTipo = System.Type.GetType("System.Boolean")
        Me.AncheEstremiPagam.zToolTipDescrizione = Nothing
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(30, 233)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(212, 24)
        Me.DaData.TabIndex = 543
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = false
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = false
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DaData.zLunLabel = 150
        Me.DaData.zMaiuscolo = false
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = false
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = System.Type.GetType("System.DateTime")
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(30, 258)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(212, 23)
        Me.AaData.TabIndex = 544
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = false
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = false
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AaData.zLunLabel = 150
        Me.AaData.zMaiuscolo = false
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = false
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = System.Type.GetType("System.DateTime")
        Me.AaData.zToolTipDescrizione = Nothing
        '
        'StElencoFatturexcConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 498)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.RIvaX)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaConto)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Name = "StElencoFatturexcConto"
        Me.Text = "Elenco fatture e registrazioni iva per conto"
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        Me.Frame2.ResumeLayout(false)
        Me.Frame2.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents SoloContoRiep As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents pStampaElencoFatture As BrariZa.Bottone
    Friend WithEvents StampoControp As BrariZa.iDatiText
    Friend WithEvents pElencoFattureSuGriglia As System.Windows.Forms.Button
    Friend WithEvents OptPerNprot As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerCliFor As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents SoloFattureDaPagare As BrariZa.iDatiText
    Friend WithEvents AncheEstremiPagam As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
End Class
