<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StEstrattoConto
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
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StEstrattoConto))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.AnchePagate = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloTipoScad = New BrariZa.Rt()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.pStampaScadPerConto = New BrariZa.Bottone(Me.components)
        Me.OptSoloScadenze = New System.Windows.Forms.RadioButton()
        Me.OptSoloFattNoScad = New System.Windows.Forms.RadioButton()
        Me.OptTutto = New System.Windows.Forms.RadioButton()
        Me.ECScrittaIntesta = New BrariZa.iDatiText()
        Me.pSalvaScrittaIntesta = New BrariZa.Bottone(Me.components)
        Me.pSalvaNoteIntesta = New BrariZa.Bottone(Me.components)
        Me.ECNoteIntesta = New BrariZa.iDatiText()
        Me.pSalvaNoteFinali = New BrariZa.Bottone(Me.components)
        Me.ECNoteFinali = New BrariZa.iDatiText()
        Me.pSalvaScrittaFinale = New BrariZa.Bottone(Me.components)
        Me.ECScrittaFinale = New BrariZa.iDatiText()
        Me.DataEmissione = New BrariZa.iDatiText()
        Me.ComboImmagini = New System.Windows.Forms.ComboBox()
        Me.EcImmagineIntestazione = New BrariZa.iDatiText()
        Me.pSalvaIntestazione = New BrariZa.Bottone(Me.components)
        Me.GGritardo = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(24, 138)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(242, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data scadenza"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaData.zLunLabel = 180
        Me.AaData.zMaiuscolo = False
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = False
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(Date)
        Me.AaData.zToolTipDescrizione = Nothing
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(24, 114)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(242, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data scadenza"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaData.zLunLabel = 180
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(24, 31)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(295, 25)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CFP.zLunLabel = 180
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'AnchePagate
        '
        Me.AnchePagate.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchePagate.Location = New System.Drawing.Point(528, 166)
        Me.AnchePagate.Name = "AnchePagate"
        Me.AnchePagate.Size = New System.Drawing.Size(215, 23)
        Me.AnchePagate.TabIndex = 58
        Me.AnchePagate.Value = ""
        Me.AnchePagate.Visible = False
        Me.AnchePagate.zAllineaDx = False
        Me.AnchePagate.zCaption = "Anche scadenze o fatture pagate"
        Me.AnchePagate.zColoreBlu = False
        Me.AnchePagate.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AnchePagate.zLunLabel = 100
        Me.AnchePagate.zMaiuscolo = False
        Me.AnchePagate.zMaxDecimali = -1
        Me.AnchePagate.zMaxLength = 32767
        Me.AnchePagate.zMultiLine = False
        Me.AnchePagate.zNomeCampoField = Nothing
        Me.AnchePagate.zNumDecimali = 2
        Me.AnchePagate.zPriorita = 0
        Me.AnchePagate.zRsData = ""
        Me.AnchePagate.zTipo = GetType(Boolean)
        Me.AnchePagate.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(24, 2)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(357, 30)
        Me.McHelp1.TabIndex = 64
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = ""
        '
        'SoloTipoScad
        '
        Me.SoloTipoScad.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoScad.Location = New System.Drawing.Point(24, 166)
        Me.SoloTipoScad.Name = "SoloTipoScad"
        Me.SoloTipoScad.Size = New System.Drawing.Size(507, 23)
        Me.SoloTipoScad.TabIndex = 702
        Me.SoloTipoScad.Value = ""
        Me.SoloTipoScad.zAllineaDx = False
        Me.SoloTipoScad.zCaption = "Solo tipo scadenze"
        Me.SoloTipoScad.zColoreBlu = False
        Me.SoloTipoScad.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloTipoScad.zEsceAncheSeNonEsiste = False
        Me.SoloTipoScad.zEventoBinocolo = False
        Me.SoloTipoScad.zINIfile = ""
        Me.SoloTipoScad.zLunCod = 30
        Me.SoloTipoScad.zLunLabel = 180
        Me.SoloTipoScad.zMaiuscolo = True
        Me.SoloTipoScad.zMaxLength = 32767
        Me.SoloTipoScad.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoScad.zNomeCampoDescr1 = ""
        Me.SoloTipoScad.zNomeCampoField = ""
        Me.SoloTipoScad.zNomeCampoIngresso = "Cod"
        Me.SoloTipoScad.zObbligatorio = False
        Me.SoloTipoScad.zOrderBy = "cod"
        Me.SoloTipoScad.zOrdineDescrescente = False
        Me.SoloTipoScad.zPriorita = 0
        Me.SoloTipoScad.zRecordSource = "Select * from TipiPagamento"
        Me.SoloTipoScad.zRsData = ""
        Me.SoloTipoScad.zSt = Nothing
        Me.SoloTipoScad.zTipo = GetType(String)
        Me.SoloTipoScad.zTitolo = "Ricerca tipi scadenze"
        Me.SoloTipoScad.zToolTipDescrizione = Nothing
        Me.SoloTipoScad.zTrePt = False
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(157, 76)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 709
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(24, 87)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 707
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 180
        Me.AaConto.zMaiuscolo = True
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = False
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = False
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = GetType(String)
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(24, 62)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 706
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 180
        Me.DaConto.zMaiuscolo = True
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = False
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = False
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = GetType(String)
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = False
        '
        'pStampaScadPerConto
        '
        Me.pStampaScadPerConto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampaScadPerConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampaScadPerConto.ForeColor = System.Drawing.Color.Blue
        Me.pStampaScadPerConto.Image = CType(resources.GetObject("pStampaScadPerConto.Image"), System.Drawing.Image)
        Me.pStampaScadPerConto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampaScadPerConto.Location = New System.Drawing.Point(272, 524)
        Me.pStampaScadPerConto.Name = "pStampaScadPerConto"
        Me.pStampaScadPerConto.Size = New System.Drawing.Size(96, 33)
        Me.pStampaScadPerConto.TabIndex = 711
        Me.pStampaScadPerConto.Text = "Stampa"
        Me.pStampaScadPerConto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampaScadPerConto.UseVisualStyleBackColor = True
        Me.pStampaScadPerConto.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampaScadPerConto.zTred = False
        '
        'OptSoloScadenze
        '
        Me.OptSoloScadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloScadenze.Location = New System.Drawing.Point(472, 135)
        Me.OptSoloScadenze.Name = "OptSoloScadenze"
        Me.OptSoloScadenze.Size = New System.Drawing.Size(207, 19)
        Me.OptSoloScadenze.TabIndex = 718
        Me.OptSoloScadenze.Text = "Solo Scadenze"
        Me.OptSoloScadenze.UseVisualStyleBackColor = True
        Me.OptSoloScadenze.Visible = False
        '
        'OptSoloFattNoScad
        '
        Me.OptSoloFattNoScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloFattNoScad.Location = New System.Drawing.Point(472, 152)
        Me.OptSoloFattNoScad.Name = "OptSoloFattNoScad"
        Me.OptSoloFattNoScad.Size = New System.Drawing.Size(207, 19)
        Me.OptSoloFattNoScad.TabIndex = 719
        Me.OptSoloFattNoScad.Text = "Solo fatture non scadenziate"
        Me.OptSoloFattNoScad.UseVisualStyleBackColor = True
        Me.OptSoloFattNoScad.Visible = False
        '
        'OptTutto
        '
        Me.OptTutto.Checked = True
        Me.OptTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutto.Location = New System.Drawing.Point(472, 118)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(313, 19)
        Me.OptTutto.TabIndex = 720
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "Tutto (sia scadenze che fatture non scadenziate)"
        Me.OptTutto.UseVisualStyleBackColor = True
        Me.OptTutto.Visible = False
        '
        'ECScrittaIntesta
        '
        Me.ECScrittaIntesta.BackColor = System.Drawing.Color.Transparent
        Me.ECScrittaIntesta.Location = New System.Drawing.Point(24, 289)
        Me.ECScrittaIntesta.Name = "ECScrittaIntesta"
        Me.ECScrittaIntesta.Size = New System.Drawing.Size(538, 63)
        Me.ECScrittaIntesta.TabIndex = 721
        Me.ECScrittaIntesta.Value = ""
        Me.ECScrittaIntesta.zAllineaDx = False
        Me.ECScrittaIntesta.zCaption = "Scritta intestazone"
        Me.ECScrittaIntesta.zColoreBlu = False
        Me.ECScrittaIntesta.zDimensione = BrariZa.Varie.Dimensioni.Enorme
        Me.ECScrittaIntesta.zLunLabel = 80
        Me.ECScrittaIntesta.zMaiuscolo = False
        Me.ECScrittaIntesta.zMaxDecimali = -1
        Me.ECScrittaIntesta.zMaxLength = 254
        Me.ECScrittaIntesta.zMultiLine = True
        Me.ECScrittaIntesta.zNomeCampoField = Nothing
        Me.ECScrittaIntesta.zNumDecimali = 2
        Me.ECScrittaIntesta.zPriorita = 0
        Me.ECScrittaIntesta.zRsData = ""
        Me.ECScrittaIntesta.zTipo = GetType(String)
        Me.ECScrittaIntesta.zToolTipDescrizione = Nothing
        '
        'pSalvaScrittaIntesta
        '
        Me.pSalvaScrittaIntesta.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pSalvaScrittaIntesta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaScrittaIntesta.ForeColor = System.Drawing.Color.Black
        Me.pSalvaScrittaIntesta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaScrittaIntesta.Location = New System.Drawing.Point(568, 224)
        Me.pSalvaScrittaIntesta.Name = "pSalvaScrittaIntesta"
        Me.pSalvaScrittaIntesta.Size = New System.Drawing.Size(73, 51)
        Me.pSalvaScrittaIntesta.TabIndex = 723
        Me.pSalvaScrittaIntesta.Text = "Salva come testo predefinito "
        Me.pSalvaScrittaIntesta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pSalvaScrittaIntesta.UseVisualStyleBackColor = True
        Me.pSalvaScrittaIntesta.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pSalvaScrittaIntesta.zTred = False
        '
        'pSalvaNoteIntesta
        '
        Me.pSalvaNoteIntesta.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pSalvaNoteIntesta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaNoteIntesta.ForeColor = System.Drawing.Color.Black
        Me.pSalvaNoteIntesta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaNoteIntesta.Location = New System.Drawing.Point(568, 281)
        Me.pSalvaNoteIntesta.Name = "pSalvaNoteIntesta"
        Me.pSalvaNoteIntesta.Size = New System.Drawing.Size(73, 51)
        Me.pSalvaNoteIntesta.TabIndex = 725
        Me.pSalvaNoteIntesta.Text = "Salva come testo predefinito "
        Me.pSalvaNoteIntesta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pSalvaNoteIntesta.UseVisualStyleBackColor = True
        Me.pSalvaNoteIntesta.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pSalvaNoteIntesta.zTred = False
        '
        'ECNoteIntesta
        '
        Me.ECNoteIntesta.BackColor = System.Drawing.Color.Transparent
        Me.ECNoteIntesta.Location = New System.Drawing.Point(24, 354)
        Me.ECNoteIntesta.Name = "ECNoteIntesta"
        Me.ECNoteIntesta.Size = New System.Drawing.Size(538, 63)
        Me.ECNoteIntesta.TabIndex = 724
        Me.ECNoteIntesta.Value = ""
        Me.ECNoteIntesta.zAllineaDx = False
        Me.ECNoteIntesta.zCaption = "Note intestazone"
        Me.ECNoteIntesta.zColoreBlu = False
        Me.ECNoteIntesta.zDimensione = BrariZa.Varie.Dimensioni.Enorme
        Me.ECNoteIntesta.zLunLabel = 80
        Me.ECNoteIntesta.zMaiuscolo = False
        Me.ECNoteIntesta.zMaxDecimali = -1
        Me.ECNoteIntesta.zMaxLength = 254
        Me.ECNoteIntesta.zMultiLine = True
        Me.ECNoteIntesta.zNomeCampoField = Nothing
        Me.ECNoteIntesta.zNumDecimali = 2
        Me.ECNoteIntesta.zPriorita = 0
        Me.ECNoteIntesta.zRsData = ""
        Me.ECNoteIntesta.zTipo = GetType(String)
        Me.ECNoteIntesta.zToolTipDescrizione = Nothing
        '
        'pSalvaNoteFinali
        '
        Me.pSalvaNoteFinali.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pSalvaNoteFinali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaNoteFinali.ForeColor = System.Drawing.Color.Black
        Me.pSalvaNoteFinali.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaNoteFinali.Location = New System.Drawing.Point(568, 338)
        Me.pSalvaNoteFinali.Name = "pSalvaNoteFinali"
        Me.pSalvaNoteFinali.Size = New System.Drawing.Size(73, 51)
        Me.pSalvaNoteFinali.TabIndex = 727
        Me.pSalvaNoteFinali.Text = "Salva come testo predefinito "
        Me.pSalvaNoteFinali.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pSalvaNoteFinali.UseVisualStyleBackColor = True
        Me.pSalvaNoteFinali.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pSalvaNoteFinali.zTred = False
        '
        'ECNoteFinali
        '
        Me.ECNoteFinali.BackColor = System.Drawing.Color.Transparent
        Me.ECNoteFinali.Location = New System.Drawing.Point(24, 419)
        Me.ECNoteFinali.Name = "ECNoteFinali"
        Me.ECNoteFinali.Size = New System.Drawing.Size(538, 63)
        Me.ECNoteFinali.TabIndex = 726
        Me.ECNoteFinali.Value = ""
        Me.ECNoteFinali.zAllineaDx = False
        Me.ECNoteFinali.zCaption = "Note finali"
        Me.ECNoteFinali.zColoreBlu = False
        Me.ECNoteFinali.zDimensione = BrariZa.Varie.Dimensioni.Enorme
        Me.ECNoteFinali.zLunLabel = 80
        Me.ECNoteFinali.zMaiuscolo = False
        Me.ECNoteFinali.zMaxDecimali = -1
        Me.ECNoteFinali.zMaxLength = 254
        Me.ECNoteFinali.zMultiLine = True
        Me.ECNoteFinali.zNomeCampoField = Nothing
        Me.ECNoteFinali.zNumDecimali = 2
        Me.ECNoteFinali.zPriorita = 0
        Me.ECNoteFinali.zRsData = ""
        Me.ECNoteFinali.zTipo = GetType(String)
        Me.ECNoteFinali.zToolTipDescrizione = Nothing
        '
        'pSalvaScrittaFinale
        '
        Me.pSalvaScrittaFinale.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pSalvaScrittaFinale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaScrittaFinale.ForeColor = System.Drawing.Color.Black
        Me.pSalvaScrittaFinale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaScrittaFinale.Location = New System.Drawing.Point(568, 395)
        Me.pSalvaScrittaFinale.Name = "pSalvaScrittaFinale"
        Me.pSalvaScrittaFinale.Size = New System.Drawing.Size(73, 51)
        Me.pSalvaScrittaFinale.TabIndex = 729
        Me.pSalvaScrittaFinale.Text = "Salva come testo predefinito "
        Me.pSalvaScrittaFinale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pSalvaScrittaFinale.UseVisualStyleBackColor = True
        Me.pSalvaScrittaFinale.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pSalvaScrittaFinale.zTred = False
        '
        'ECScrittaFinale
        '
        Me.ECScrittaFinale.BackColor = System.Drawing.Color.Transparent
        Me.ECScrittaFinale.Location = New System.Drawing.Point(24, 224)
        Me.ECScrittaFinale.Name = "ECScrittaFinale"
        Me.ECScrittaFinale.Size = New System.Drawing.Size(538, 63)
        Me.ECScrittaFinale.TabIndex = 728
        Me.ECScrittaFinale.Value = ""
        Me.ECScrittaFinale.zAllineaDx = False
        Me.ECScrittaFinale.zCaption = "Scritta finale"
        Me.ECScrittaFinale.zColoreBlu = False
        Me.ECScrittaFinale.zDimensione = BrariZa.Varie.Dimensioni.Enorme
        Me.ECScrittaFinale.zLunLabel = 80
        Me.ECScrittaFinale.zMaiuscolo = False
        Me.ECScrittaFinale.zMaxDecimali = -1
        Me.ECScrittaFinale.zMaxLength = 254
        Me.ECScrittaFinale.zMultiLine = True
        Me.ECScrittaFinale.zNomeCampoField = Nothing
        Me.ECScrittaFinale.zNumDecimali = 2
        Me.ECScrittaFinale.zPriorita = 0
        Me.ECScrittaFinale.zRsData = ""
        Me.ECScrittaFinale.zTipo = GetType(String)
        Me.ECScrittaFinale.zToolTipDescrizione = Nothing
        '
        'DataEmissione
        '
        Me.DataEmissione.BackColor = System.Drawing.Color.Transparent
        Me.DataEmissione.Location = New System.Drawing.Point(24, 195)
        Me.DataEmissione.Name = "DataEmissione"
        Me.DataEmissione.Size = New System.Drawing.Size(172, 23)
        Me.DataEmissione.TabIndex = 730
        Me.DataEmissione.Value = ""
        Me.DataEmissione.zAllineaDx = False
        Me.DataEmissione.zCaption = "Data emissione"
        Me.DataEmissione.zColoreBlu = False
        Me.DataEmissione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DataEmissione.zLunLabel = 110
        Me.DataEmissione.zMaiuscolo = False
        Me.DataEmissione.zMaxDecimali = -1
        Me.DataEmissione.zMaxLength = 32767
        Me.DataEmissione.zMultiLine = False
        Me.DataEmissione.zNomeCampoField = "Dt"
        Me.DataEmissione.zNumDecimali = 0
        Me.DataEmissione.zPriorita = 0
        Me.DataEmissione.zRsData = ""
        Me.DataEmissione.zTipo = GetType(Date)
        Me.DataEmissione.zToolTipDescrizione = Nothing
        '
        'ComboImmagini
        '
        Me.ComboImmagini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImmagini.FormattingEnabled = True
        Me.ComboImmagini.Location = New System.Drawing.Point(162, 497)
        Me.ComboImmagini.Name = "ComboImmagini"
        Me.ComboImmagini.Size = New System.Drawing.Size(223, 21)
        Me.ComboImmagini.TabIndex = 732
        '
        'EcImmagineIntestazione
        '
        Me.EcImmagineIntestazione.BackColor = System.Drawing.Color.Transparent
        Me.EcImmagineIntestazione.Location = New System.Drawing.Point(13, 494)
        Me.EcImmagineIntestazione.Name = "EcImmagineIntestazione"
        Me.EcImmagineIntestazione.Size = New System.Drawing.Size(189, 26)
        Me.EcImmagineIntestazione.TabIndex = 731
        Me.EcImmagineIntestazione.Value = ""
        Me.EcImmagineIntestazione.zAllineaDx = False
        Me.EcImmagineIntestazione.zCaption = "Immagine Intestazione"
        Me.EcImmagineIntestazione.zColoreBlu = False
        Me.EcImmagineIntestazione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EcImmagineIntestazione.zLunLabel = 150
        Me.EcImmagineIntestazione.zMaiuscolo = False
        Me.EcImmagineIntestazione.zMaxDecimali = -1
        Me.EcImmagineIntestazione.zMaxLength = 32767
        Me.EcImmagineIntestazione.zMultiLine = False
        Me.EcImmagineIntestazione.zNomeCampoField = Nothing
        Me.EcImmagineIntestazione.zNumDecimali = 2
        Me.EcImmagineIntestazione.zPriorita = 0
        Me.EcImmagineIntestazione.zRsData = ""
        Me.EcImmagineIntestazione.zTipo = GetType(String)
        Me.EcImmagineIntestazione.zToolTipDescrizione = Nothing
        '
        'pSalvaIntestazione
        '
        Me.pSalvaIntestazione.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pSalvaIntestazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaIntestazione.ForeColor = System.Drawing.Color.Black
        Me.pSalvaIntestazione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaIntestazione.Location = New System.Drawing.Point(406, 497)
        Me.pSalvaIntestazione.Name = "pSalvaIntestazione"
        Me.pSalvaIntestazione.Size = New System.Drawing.Size(125, 23)
        Me.pSalvaIntestazione.TabIndex = 733
        Me.pSalvaIntestazione.Text = "Salva come predefinita"
        Me.pSalvaIntestazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pSalvaIntestazione.UseVisualStyleBackColor = True
        Me.pSalvaIntestazione.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pSalvaIntestazione.zTred = False
        '
        'GGritardo
        '
        Me.GGritardo.BackColor = System.Drawing.Color.Transparent
        Me.GGritardo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GGritardo.Location = New System.Drawing.Point(227, 195)
        Me.GGritardo.Name = "GGritardo"
        Me.GGritardo.Size = New System.Drawing.Size(130, 23)
        Me.GGritardo.TabIndex = 734
        Me.GGritardo.Value = ""
        Me.GGritardo.zAllineaDx = False
        Me.GGritardo.zCaption = "evidenzio giorni ritardo"
        Me.GGritardo.zColoreBlu = False
        Me.GGritardo.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.GGritardo.zLunLabel = 100
        Me.GGritardo.zMaiuscolo = False
        Me.GGritardo.zMaxDecimali = -1
        Me.GGritardo.zMaxLength = 32767
        Me.GGritardo.zMultiLine = False
        Me.GGritardo.zNomeCampoField = Nothing
        Me.GGritardo.zNumDecimali = 2
        Me.GGritardo.zPriorita = 0
        Me.GGritardo.zRsData = ""
        Me.GGritardo.zTipo = GetType(Boolean)
        Me.GGritardo.zToolTipDescrizione = Nothing
        '
        'StEstrattoConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 568)
        Me.Controls.Add(Me.GGritardo)
        Me.Controls.Add(Me.pSalvaIntestazione)
        Me.Controls.Add(Me.ComboImmagini)
        Me.Controls.Add(Me.EcImmagineIntestazione)
        Me.Controls.Add(Me.DataEmissione)
        Me.Controls.Add(Me.pSalvaScrittaFinale)
        Me.Controls.Add(Me.ECScrittaFinale)
        Me.Controls.Add(Me.pSalvaNoteFinali)
        Me.Controls.Add(Me.ECNoteFinali)
        Me.Controls.Add(Me.pSalvaNoteIntesta)
        Me.Controls.Add(Me.ECNoteIntesta)
        Me.Controls.Add(Me.pSalvaScrittaIntesta)
        Me.Controls.Add(Me.ECScrittaIntesta)
        Me.Controls.Add(Me.pStampaScadPerConto)
        Me.Controls.Add(Me.OptTutto)
        Me.Controls.Add(Me.OptSoloFattNoScad)
        Me.Controls.Add(Me.OptSoloScadenze)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.SoloTipoScad)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AnchePagate)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StEstrattoConto"
        Me.Text = "Stampa Estrratto Conto"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents AnchePagate As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents SoloTipoScad As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents pStampaScadPerConto As BrariZa.Bottone
    Friend WithEvents OptSoloScadenze As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloFattNoScad As System.Windows.Forms.RadioButton
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents ECScrittaIntesta As BrariZa.iDatiText
    Friend WithEvents pSalvaScrittaIntesta As BrariZa.Bottone
    Friend WithEvents pSalvaNoteIntesta As BrariZa.Bottone
    Friend WithEvents ECNoteIntesta As BrariZa.iDatiText
    Friend WithEvents pSalvaNoteFinali As BrariZa.Bottone
    Friend WithEvents ECNoteFinali As BrariZa.iDatiText
    Friend WithEvents pSalvaScrittaFinale As BrariZa.Bottone
    Friend WithEvents ECScrittaFinale As BrariZa.iDatiText
    Friend WithEvents DataEmissione As BrariZa.iDatiText
    Friend WithEvents ComboImmagini As System.Windows.Forms.ComboBox
    Friend WithEvents EcImmagineIntestazione As BrariZa.iDatiText
    Friend WithEvents pSalvaIntestazione As BrariZa.Bottone
    Friend WithEvents GGritardo As BrariZa.iDatiText
End Class
