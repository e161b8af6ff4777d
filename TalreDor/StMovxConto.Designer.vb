<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StMovxConto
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StMovxConto))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.DaConto = New BrariZa.Rt()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.AncheEstremiPagam = New BrariZa.iDatiText()
        Me.AaConto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.LabelApert = New BrariZa.LabelMultiLine()
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.SoloContoRiep = New BrariZa.Rt()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.pStampa = New BrariZa.Bottone(Me.components)
        Me.AncheEstremiFatturePagate = New BrariZa.iDatiText()
        Me.SoloFattureDaPagare = New BrariZa.iDatiText()
        Me.SaltoPag = New BrariZa.iDatiText()
        Me.CkTotPeriodo = New BrariZa.iDatiText()
        Me.AncheEserciziPrecedenti = New BrariZa.iDatiText()
        Me.FrameEsercizio.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(412, 5)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(71, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.AaData.zLunLabel = 15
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
        Me.DaData.Location = New System.Drawing.Point(328, 5)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(78, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.DaData.zLunLabel = 20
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
        Me.CFP.Location = New System.Drawing.Point(13, 181)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(264, 21)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Conti, Clienti, Fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.pn9_75
        Me.CFP.zLunLabel = 150
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(13, 208)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 56
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.pn9_75
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 150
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
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 5)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(320, 21)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.pn9_75
        Me.EsercizioContabileX.zLunLabel = 130
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'AncheEstremiPagam
        '
        Me.AncheEstremiPagam.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiPagam.Location = New System.Drawing.Point(12, 331)
        Me.AncheEstremiPagam.Name = "AncheEstremiPagam"
        Me.AncheEstremiPagam.Size = New System.Drawing.Size(238, 23)
        Me.AncheEstremiPagam.TabIndex = 69
        Me.AncheEstremiPagam.Value = ""
        Me.AncheEstremiPagam.zAllineaDx = False
        Me.AncheEstremiPagam.zCaption = "anche estremi dei pagamenti delle fatture"
        Me.AncheEstremiPagam.zColoreBlu = False
        Me.AncheEstremiPagam.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.AncheEstremiPagam.zLunLabel = 100
        Me.AncheEstremiPagam.zMaiuscolo = False
        Me.AncheEstremiPagam.zMaxDecimali = -1
        Me.AncheEstremiPagam.zMaxLength = 32767
        Me.AncheEstremiPagam.zMultiLine = False
        Me.AncheEstremiPagam.zNomeCampoField = Nothing
        Me.AncheEstremiPagam.zNumDecimali = 2
        Me.AncheEstremiPagam.zPriorita = 0
        Me.AncheEstremiPagam.zRsData = ""
        Me.AncheEstremiPagam.zTipo = GetType(Boolean)
        Me.AncheEstremiPagam.zToolTipDescrizione = Nothing
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(13, 237)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 70
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.pn9_75
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 150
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(384, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.pn9_75
        Me.McHelp1.zFileDaAprire = ""
        '
        'EscludoChiusure
        '
        Me.EscludoChiusure.BackColor = System.Drawing.Color.Transparent
        Me.EscludoChiusure.ForeColor = System.Drawing.Color.Red
        Me.EscludoChiusure.Location = New System.Drawing.Point(342, 57)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.EscludoChiusure.zLunLabel = 100
        Me.EscludoChiusure.zMaiuscolo = False
        Me.EscludoChiusure.zMaxDecimali = -1
        Me.EscludoChiusure.zMaxLength = 32767
        Me.EscludoChiusure.zMultiLine = False
        Me.EscludoChiusure.zNomeCampoField = Nothing
        Me.EscludoChiusure.zNumDecimali = 2
        Me.EscludoChiusure.zPriorita = 0
        Me.EscludoChiusure.zRsData = ""
        Me.EscludoChiusure.zTipo = GetType(Boolean)
        Me.EscludoChiusure.zToolTipDescrizione = Nothing
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(336, 29)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(294, 28)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        Me.LabelChius.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(4, 25)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(333, 38)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.LabelApert.zText = "LabelApert"
        Me.LabelApert.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.EscludoChiusure)
        Me.FrameEsercizio.Controls.Add(Me.LabelChius)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Controls.Add(Me.AaData)
        Me.FrameEsercizio.Controls.Add(Me.DaData)
        Me.FrameEsercizio.Controls.Add(Me.LabelApert)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(13, 73)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(633, 81)
        Me.FrameEsercizio.TabIndex = 526
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizio.zTred = False
        '
        'SoloContoRiep
        '
        Me.SoloContoRiep.BackColor = System.Drawing.Color.Transparent
        Me.SoloContoRiep.Location = New System.Drawing.Point(13, 262)
        Me.SoloContoRiep.Name = "SoloContoRiep"
        Me.SoloContoRiep.Size = New System.Drawing.Size(529, 31)
        Me.SoloContoRiep.TabIndex = 527
        Me.SoloContoRiep.Value = ""
        Me.SoloContoRiep.zAllineaDx = False
        Me.SoloContoRiep.zCaption = "Solo elementi del conto riepilogativo"
        Me.SoloContoRiep.zColoreBlu = False
        Me.SoloContoRiep.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.SoloContoRiep.zEsceAncheSeNonEsiste = False
        Me.SoloContoRiep.zEventoBinocolo = False
        Me.SoloContoRiep.zINIfile = ""
        Me.SoloContoRiep.zLunCod = 80
        Me.SoloContoRiep.zLunLabel = 150
        Me.SoloContoRiep.zMaiuscolo = True
        Me.SoloContoRiep.zMaxLength = 32767
        Me.SoloContoRiep.zNomeCampoDescr = "Descrizione1"
        Me.SoloContoRiep.zNomeCampoDescr1 = ""
        Me.SoloContoRiep.zNomeCampoField = ""
        Me.SoloContoRiep.zNomeCampoIngresso = "cod"
        Me.SoloContoRiep.zObbligatorio = False
        Me.SoloContoRiep.zOrderBy = "cod"
        Me.SoloContoRiep.zOrdineDescrescente = False
        Me.SoloContoRiep.zPriorita = 1
        Me.SoloContoRiep.zRecordSource = "select * from zconti where CFP='P'"
        Me.SoloContoRiep.zRsData = "TaInte"
        Me.SoloContoRiep.zSt = Nothing
        Me.SoloContoRiep.zTipo = GetType(String)
        Me.SoloContoRiep.zTitolo = "Ricerca piano dei conti"
        Me.SoloContoRiep.zToolTipDescrizione = Nothing
        Me.SoloContoRiep.zTrePt = True
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(120, 225)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(80, 418)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(135, 36)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Visualizza"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.VisualizzaGrid
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'pStampa
        '
        Me.pStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Image = CType(resources.GetObject("pStampa.Image"), System.Drawing.Image)
        Me.pStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampa.Location = New System.Drawing.Point(265, 417)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(96, 36)
        Me.pStampa.TabIndex = 532
        Me.pStampa.Text = "Stampa"
        Me.pStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.zTipo = BrariZa.Bottone.TipiBottone.VisualizzaStampa
        Me.pStampa.zTred = False
        '
        'AncheEstremiFatturePagate
        '
        Me.AncheEstremiFatturePagate.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiFatturePagate.Location = New System.Drawing.Point(12, 379)
        Me.AncheEstremiFatturePagate.Name = "AncheEstremiFatturePagate"
        Me.AncheEstremiFatturePagate.Size = New System.Drawing.Size(228, 27)
        Me.AncheEstremiFatturePagate.TabIndex = 533
        Me.AncheEstremiFatturePagate.Value = ""
        Me.AncheEstremiFatturePagate.zAllineaDx = False
        Me.AncheEstremiFatturePagate.zCaption = "sulle registrazioni pagamento anche estremi delle fatture pagate"
        Me.AncheEstremiFatturePagate.zColoreBlu = False
        Me.AncheEstremiFatturePagate.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.AncheEstremiFatturePagate.zLunLabel = 100
        Me.AncheEstremiFatturePagate.zMaiuscolo = False
        Me.AncheEstremiFatturePagate.zMaxDecimali = -1
        Me.AncheEstremiFatturePagate.zMaxLength = 32767
        Me.AncheEstremiFatturePagate.zMultiLine = False
        Me.AncheEstremiFatturePagate.zNomeCampoField = Nothing
        Me.AncheEstremiFatturePagate.zNumDecimali = 2
        Me.AncheEstremiFatturePagate.zPriorita = 0
        Me.AncheEstremiFatturePagate.zRsData = ""
        Me.AncheEstremiFatturePagate.zTipo = GetType(Boolean)
        Me.AncheEstremiFatturePagate.zToolTipDescrizione = Nothing
        '
        'SoloFattureDaPagare
        '
        Me.SoloFattureDaPagare.BackColor = System.Drawing.Color.Transparent
        Me.SoloFattureDaPagare.Location = New System.Drawing.Point(12, 350)
        Me.SoloFattureDaPagare.Name = "SoloFattureDaPagare"
        Me.SoloFattureDaPagare.Size = New System.Drawing.Size(203, 23)
        Me.SoloFattureDaPagare.TabIndex = 534
        Me.SoloFattureDaPagare.Value = ""
        Me.SoloFattureDaPagare.zAllineaDx = False
        Me.SoloFattureDaPagare.zCaption = "Solo fatture da pagare"
        Me.SoloFattureDaPagare.zColoreBlu = False
        Me.SoloFattureDaPagare.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.SoloFattureDaPagare.zLunLabel = 100
        Me.SoloFattureDaPagare.zMaiuscolo = False
        Me.SoloFattureDaPagare.zMaxDecimali = -1
        Me.SoloFattureDaPagare.zMaxLength = 32767
        Me.SoloFattureDaPagare.zMultiLine = False
        Me.SoloFattureDaPagare.zNomeCampoField = Nothing
        Me.SoloFattureDaPagare.zNumDecimali = 2
        Me.SoloFattureDaPagare.zPriorita = 0
        Me.SoloFattureDaPagare.zRsData = ""
        Me.SoloFattureDaPagare.zTipo = GetType(Boolean)
        Me.SoloFattureDaPagare.zToolTipDescrizione = Nothing
        '
        'SaltoPag
        '
        Me.SaltoPag.BackColor = System.Drawing.Color.Transparent
        Me.SaltoPag.Location = New System.Drawing.Point(265, 391)
        Me.SaltoPag.Name = "SaltoPag"
        Me.SaltoPag.Size = New System.Drawing.Size(121, 20)
        Me.SaltoPag.TabIndex = 535
        Me.SaltoPag.Value = ""
        Me.SaltoPag.zAllineaDx = False
        Me.SaltoPag.zCaption = "un conto per pagina"
        Me.SaltoPag.zColoreBlu = False
        Me.SaltoPag.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.SaltoPag.zLunLabel = 100
        Me.SaltoPag.zMaiuscolo = False
        Me.SaltoPag.zMaxDecimali = -1
        Me.SaltoPag.zMaxLength = 32767
        Me.SaltoPag.zMultiLine = False
        Me.SaltoPag.zNomeCampoField = Nothing
        Me.SaltoPag.zNumDecimali = 2
        Me.SaltoPag.zPriorita = 0
        Me.SaltoPag.zRsData = ""
        Me.SaltoPag.zTipo = GetType(Boolean)
        Me.SaltoPag.zToolTipDescrizione = Nothing
        '
        'CkTotPeriodo
        '
        Me.CkTotPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.CkTotPeriodo.Location = New System.Drawing.Point(265, 374)
        Me.CkTotPeriodo.Name = "CkTotPeriodo"
        Me.CkTotPeriodo.Size = New System.Drawing.Size(85, 20)
        Me.CkTotPeriodo.TabIndex = 536
        Me.CkTotPeriodo.Value = ""
        Me.CkTotPeriodo.zAllineaDx = False
        Me.CkTotPeriodo.zCaption = "totali periodo"
        Me.CkTotPeriodo.zColoreBlu = False
        Me.CkTotPeriodo.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.CkTotPeriodo.zLunLabel = 100
        Me.CkTotPeriodo.zMaiuscolo = False
        Me.CkTotPeriodo.zMaxDecimali = -1
        Me.CkTotPeriodo.zMaxLength = 32767
        Me.CkTotPeriodo.zMultiLine = False
        Me.CkTotPeriodo.zNomeCampoField = Nothing
        Me.CkTotPeriodo.zNumDecimali = 2
        Me.CkTotPeriodo.zPriorita = 0
        Me.CkTotPeriodo.zRsData = ""
        Me.CkTotPeriodo.zTipo = GetType(Boolean)
        Me.CkTotPeriodo.zToolTipDescrizione = Nothing
        '
        'AncheEserciziPrecedenti
        '
        Me.AncheEserciziPrecedenti.BackColor = System.Drawing.Color.Transparent
        Me.AncheEserciziPrecedenti.Location = New System.Drawing.Point(13, 305)
        Me.AncheEserciziPrecedenti.Name = "AncheEserciziPrecedenti"
        Me.AncheEserciziPrecedenti.Size = New System.Drawing.Size(203, 23)
        Me.AncheEserciziPrecedenti.TabIndex = 537
        Me.AncheEserciziPrecedenti.Value = ""
        Me.AncheEserciziPrecedenti.zAllineaDx = False
        Me.AncheEserciziPrecedenti.zCaption = "Anche esercizi contabili precedenti"
        Me.AncheEserciziPrecedenti.zColoreBlu = False
        Me.AncheEserciziPrecedenti.zDimensione = BrariZa.Varie.Dimensioni.pn8_5
        Me.AncheEserciziPrecedenti.zLunLabel = 100
        Me.AncheEserciziPrecedenti.zMaiuscolo = False
        Me.AncheEserciziPrecedenti.zMaxDecimali = -1
        Me.AncheEserciziPrecedenti.zMaxLength = 32767
        Me.AncheEserciziPrecedenti.zMultiLine = False
        Me.AncheEserciziPrecedenti.zNomeCampoField = Nothing
        Me.AncheEserciziPrecedenti.zNumDecimali = 2
        Me.AncheEserciziPrecedenti.zPriorita = 0
        Me.AncheEserciziPrecedenti.zRsData = ""
        Me.AncheEserciziPrecedenti.zTipo = GetType(Boolean)
        Me.AncheEserciziPrecedenti.zToolTipDescrizione = Nothing
        '
        'StMovxConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 475)
        Me.Controls.Add(Me.AncheEserciziPrecedenti)
        Me.Controls.Add(Me.CkTotPeriodo)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.SaltoPag)
        Me.Controls.Add(Me.SoloFattureDaPagare)
        Me.Controls.Add(Me.AncheEstremiFatturePagate)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.SoloContoRiep)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.AncheEstremiPagam)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaConto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StMovxConto"
        Me.Text = "Movimenti per conto"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents AncheEstremiPagam As BrariZa.iDatiText
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents SoloContoRiep As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents pStampa As BrariZa.Bottone
    Friend WithEvents AncheEstremiFatturePagate As BrariZa.iDatiText
    Friend WithEvents SoloFattureDaPagare As BrariZa.iDatiText
    Friend WithEvents SaltoPag As BrariZa.iDatiText
    Friend WithEvents CkTotPeriodo As BrariZa.iDatiText
    Friend WithEvents AncheEserciziPrecedenti As BrariZa.iDatiText
End Class
