<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagamRitenute
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PagamRitenute))
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.AnchePagam = New BrariZa.iDatiText()
        Me.SoloRit = New BrariZa.Rt()
        Me.SoloFattureSaldate = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame2 = New BrariZa.Frame()
        Me.Dt = New BrariZa.iDatiText()
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.Descrizione = New BrariZa.iDatiText()
        Me.TotRitenute = New BrariZa.McTotali()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ContoBancaPagamRitenute = New BrariZa.Rt()
        Me.CausalePagamRitenute = New BrariZa.Rt()
        Me.Chiudi = New BrariZa.Bottone(Me.components)
        Me.GrigliaMov = New BrariZa.GrigliaX()
        Me.Frame1 = New BrariZa.Frame()
        Me.OptSoloRitenNONPagata = New System.Windows.Forms.RadioButton()
        Me.OptSoloRitenGiaPagata = New System.Windows.Forms.RadioButton()
        Me.PAggiorna = New BrariZa.Bottone(Me.components)
        Me.InfoLic1 = New BrariZa.InfoLic(Me.components)
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(6, 301)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(104, 23)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Medio4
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
        Me.AnnoX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(4, 43)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(455, 23)
        Me.RIvaX.TabIndex = 76
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 95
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
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva where tipo='03'"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(3, 73)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(195, 21)
        Me.CFP.TabIndex = 78
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.CFP.zLunLabel = 95
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(200, 73)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(342, 23)
        Me.Conto.TabIndex = 77
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 60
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
        'AnchePagam
        '
        Me.AnchePagam.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagam.Location = New System.Drawing.Point(548, 43)
        Me.AnchePagam.Name = "AnchePagam"
        Me.AnchePagam.Size = New System.Drawing.Size(274, 20)
        Me.AnchePagam.TabIndex = 79
        Me.AnchePagam.Value = ""
        Me.AnchePagam.zAllineaDx = False
        Me.AnchePagam.zCaption = "anche estremi dei pagamenti delle fatture"
        Me.AnchePagam.zColoreBlu = False
        Me.AnchePagam.zDimensione = BrariZa.Varie.Dimensioni.Medio4a
        Me.AnchePagam.zLunLabel = 100
        Me.AnchePagam.zMaiuscolo = False
        Me.AnchePagam.zMaxDecimali = -1
        Me.AnchePagam.zMaxLength = 32767
        Me.AnchePagam.zMultiLine = False
        Me.AnchePagam.zNomeCampoField = Nothing
        Me.AnchePagam.zNumDecimali = 2
        Me.AnchePagam.zPriorita = 0
        Me.AnchePagam.zRsData = ""
        Me.AnchePagam.zTipo = GetType(Boolean)
        '
        'SoloRit
        '
        Me.SoloRit.BackColor = System.Drawing.Color.Transparent
        Me.SoloRit.Location = New System.Drawing.Point(406, 11)
        Me.SoloRit.Name = "SoloRit"
        Me.SoloRit.Size = New System.Drawing.Size(503, 36)
        Me.SoloRit.TabIndex = 511
        Me.SoloRit.Value = ""
        Me.SoloRit.zAllineaDx = True
        Me.SoloRit.zCaption = "Solo documenti soggetti alla ritenuta"
        Me.SoloRit.zColoreBlu = False
        Me.SoloRit.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.SoloRit.zEsceAncheSeNonEsiste = False
        Me.SoloRit.zEventoBinocolo = False
        Me.SoloRit.zINIfile = "PagamRitenute,SoloRit"
        Me.SoloRit.zLunCod = 35
        Me.SoloRit.zLunLabel = 140
        Me.SoloRit.zMaiuscolo = True
        Me.SoloRit.zMaxLength = 32767
        Me.SoloRit.zNomeCampoDescr = "descrizione"
        Me.SoloRit.zNomeCampoDescr1 = ""
        Me.SoloRit.zNomeCampoField = ""
        Me.SoloRit.zNomeCampoIngresso = "cod"
        Me.SoloRit.zObbligatorio = False
        Me.SoloRit.zOrderBy = "cod"
        Me.SoloRit.zOrdineDescrescente = False
        Me.SoloRit.zPriorita = 0
        Me.SoloRit.zRecordSource = "Select * from zRitenute"
        Me.SoloRit.zRsData = ""
        Me.SoloRit.zSt = Nothing
        Me.SoloRit.zTipo = GetType(String)
        Me.SoloRit.zTitolo = "Inrerrogazione tipi ritenute"
        Me.SoloRit.zTrePt = False
        '
        'SoloFattureSaldate
        '
        Me.SoloFattureSaldate.BackColor = System.Drawing.Color.Transparent
        Me.SoloFattureSaldate.Location = New System.Drawing.Point(548, 59)
        Me.SoloFattureSaldate.Name = "SoloFattureSaldate"
        Me.SoloFattureSaldate.Size = New System.Drawing.Size(197, 20)
        Me.SoloFattureSaldate.TabIndex = 512
        Me.SoloFattureSaldate.Value = ""
        Me.SoloFattureSaldate.zAllineaDx = False
        Me.SoloFattureSaldate.zCaption = "solo fatture pagate a saldo"
        Me.SoloFattureSaldate.zColoreBlu = False
        Me.SoloFattureSaldate.zDimensione = BrariZa.Varie.Dimensioni.Medio4a
        Me.SoloFattureSaldate.zLunLabel = 100
        Me.SoloFattureSaldate.zMaiuscolo = False
        Me.SoloFattureSaldate.zMaxDecimali = -1
        Me.SoloFattureSaldate.zMaxLength = 32767
        Me.SoloFattureSaldate.zMultiLine = False
        Me.SoloFattureSaldate.zNomeCampoField = Nothing
        Me.SoloFattureSaldate.zNumDecimali = 2
        Me.SoloFattureSaldate.zPriorita = 0
        Me.SoloFattureSaldate.zRsData = ""
        Me.SoloFattureSaldate.zTipo = GetType(Boolean)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(15, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(373, 40)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.McHelp1.zFileDaAprire = "PagamRitenute-McHelp.html"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Dt)
        Me.Frame2.Controls.Add(Me.PConferma)
        Me.Frame2.Controls.Add(Me.Descrizione)
        Me.Frame2.Controls.Add(Me.TotRitenute)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.ContoBancaPagamRitenute)
        Me.Frame2.Controls.Add(Me.CausalePagamRitenute)
        Me.Frame2.Controls.Add(Me.AnnoX)
        Me.Frame2.Controls.Add(Me.Chiudi)
        Me.Frame2.Controls.Add(Me.GrigliaMov)
        Me.Frame2.Enabled = False
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(16, 180)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(1053, 432)
        Me.Frame2.TabIndex = 514
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 2
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Dt
        '
        Me.Dt.BackColor = System.Drawing.Color.Transparent
        Me.Dt.Location = New System.Drawing.Point(116, 300)
        Me.Dt.Name = "Dt"
        Me.Dt.Size = New System.Drawing.Size(256, 24)
        Me.Dt.TabIndex = 119
        Me.Dt.Value = ""
        Me.Dt.zAllineaDx = False
        Me.Dt.zCaption = "Data Registrazione"
        Me.Dt.zColoreBlu = False
        Me.Dt.zDimensione = BrariZa.Varie.Dimensioni.Medio5
        Me.Dt.zLunLabel = 180
        Me.Dt.zMaiuscolo = False
        Me.Dt.zMaxDecimali = -1
        Me.Dt.zMaxLength = 32767
        Me.Dt.zMultiLine = False
        Me.Dt.zNomeCampoField = "Dt"
        Me.Dt.zNumDecimali = 0
        Me.Dt.zPriorita = 0
        Me.Dt.zRsData = ""
        Me.Dt.zTipo = GetType(Date)
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(640, 384)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(371, 33)
        Me.PConferma.TabIndex = 118
        Me.PConferma.Text = "Conferma registrazione pagamento ritenute"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.OK_Canc
        Me.PConferma.zTred = False
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(116, 384)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(442, 42)
        Me.Descrizione.TabIndex = 117
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.Descrizione.zLunLabel = 180
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = ""
        Me.Descrizione.zTipo = GetType(String)
        '
        'TotRitenute
        '
        Me.TotRitenute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenute.Location = New System.Drawing.Point(729, 300)
        Me.TotRitenute.Name = "TotRitenute"
        Me.TotRitenute.Size = New System.Drawing.Size(317, 20)
        Me.TotRitenute.TabIndex = 116
        Me.TotRitenute.Value = New Decimal(CType({0, 0, 0, 0}, Integer()))
        Me.TotRitenute.zCaption = "Totale importo ritenute selezionate"
        Me.TotRitenute.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.TotRitenute.ZLarghezza = 0
        Me.TotRitenute.zMaschera = "#,###,##0.00"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(828, 20)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "doppio click nella griglia sottostante per selezionare le fatture delle quali  si" & _
    " desidera registrare il pagamento ritenuta"
        '
        'ContoBancaPagamRitenute
        '
        Me.ContoBancaPagamRitenute.BackColor = System.Drawing.Color.Transparent
        Me.ContoBancaPagamRitenute.Location = New System.Drawing.Point(116, 330)
        Me.ContoBancaPagamRitenute.Name = "ContoBancaPagamRitenute"
        Me.ContoBancaPagamRitenute.Size = New System.Drawing.Size(626, 23)
        Me.ContoBancaPagamRitenute.TabIndex = 110
        Me.ContoBancaPagamRitenute.Value = ""
        Me.ContoBancaPagamRitenute.zAllineaDx = False
        Me.ContoBancaPagamRitenute.zCaption = "Contropartita banca (avere)"
        Me.ContoBancaPagamRitenute.zColoreBlu = False
        Me.ContoBancaPagamRitenute.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.ContoBancaPagamRitenute.zEsceAncheSeNonEsiste = False
        Me.ContoBancaPagamRitenute.zEventoBinocolo = True
        Me.ContoBancaPagamRitenute.zINIfile = "PagamRitenute,Banca"
        Me.ContoBancaPagamRitenute.zLunCod = 80
        Me.ContoBancaPagamRitenute.zLunLabel = 180
        Me.ContoBancaPagamRitenute.zMaiuscolo = True
        Me.ContoBancaPagamRitenute.zMaxLength = 32767
        Me.ContoBancaPagamRitenute.zNomeCampoDescr = "Descrizione1"
        Me.ContoBancaPagamRitenute.zNomeCampoDescr1 = ""
        Me.ContoBancaPagamRitenute.zNomeCampoField = ""
        Me.ContoBancaPagamRitenute.zNomeCampoIngresso = "cod"
        Me.ContoBancaPagamRitenute.zObbligatorio = False
        Me.ContoBancaPagamRitenute.zOrderBy = "cod"
        Me.ContoBancaPagamRitenute.zOrdineDescrescente = False
        Me.ContoBancaPagamRitenute.zPriorita = 0
        Me.ContoBancaPagamRitenute.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoBancaPagamRitenute.zRsData = "TaInte"
        Me.ContoBancaPagamRitenute.zSt = Nothing
        Me.ContoBancaPagamRitenute.zTipo = GetType(String)
        Me.ContoBancaPagamRitenute.zTitolo = ""
        Me.ContoBancaPagamRitenute.zTrePt = True
        '
        'CausalePagamRitenute
        '
        Me.CausalePagamRitenute.BackColor = System.Drawing.Color.Transparent
        Me.CausalePagamRitenute.Location = New System.Drawing.Point(116, 355)
        Me.CausalePagamRitenute.Name = "CausalePagamRitenute"
        Me.CausalePagamRitenute.Size = New System.Drawing.Size(626, 23)
        Me.CausalePagamRitenute.TabIndex = 111
        Me.CausalePagamRitenute.Value = ""
        Me.CausalePagamRitenute.zAllineaDx = False
        Me.CausalePagamRitenute.zCaption = "Causale contabile"
        Me.CausalePagamRitenute.zColoreBlu = False
        Me.CausalePagamRitenute.zDimensione = BrariZa.Varie.Dimensioni.Medio4
        Me.CausalePagamRitenute.zEsceAncheSeNonEsiste = False
        Me.CausalePagamRitenute.zEventoBinocolo = False
        Me.CausalePagamRitenute.zINIfile = "PagamRitenute,Causale"
        Me.CausalePagamRitenute.zLunCod = 80
        Me.CausalePagamRitenute.zLunLabel = 180
        Me.CausalePagamRitenute.zMaiuscolo = True
        Me.CausalePagamRitenute.zMaxLength = 32767
        Me.CausalePagamRitenute.zNomeCampoDescr = "Descrizione"
        Me.CausalePagamRitenute.zNomeCampoDescr1 = ""
        Me.CausalePagamRitenute.zNomeCampoField = ""
        Me.CausalePagamRitenute.zNomeCampoIngresso = "Cod"
        Me.CausalePagamRitenute.zObbligatorio = False
        Me.CausalePagamRitenute.zOrderBy = "Cod"
        Me.CausalePagamRitenute.zOrdineDescrescente = False
        Me.CausalePagamRitenute.zPriorita = 0
        Me.CausalePagamRitenute.zRecordSource = "select * from causaliArt"
        Me.CausalePagamRitenute.zRsData = "TaInte"
        Me.CausalePagamRitenute.zSt = Nothing
        Me.CausalePagamRitenute.zTipo = GetType(String)
        Me.CausalePagamRitenute.zTitolo = ""
        Me.CausalePagamRitenute.zTrePt = True
        '
        'Chiudi
        '
        Me.Chiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Chiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chiudi.Location = New System.Drawing.Point(887, 7)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(159, 23)
        Me.Chiudi.TabIndex = 66
        Me.Chiudi.Text = "cambia criteri ricerca"
        Me.Chiudi.UseVisualStyleBackColor = True
        Me.Chiudi.zTipo = BrariZa.Bottone.TipiBottone.Standard_Medio
        Me.Chiudi.zTred = False
        '
        'GrigliaMov
        '
        Me.GrigliaMov.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.Location = New System.Drawing.Point(3, 36)
        Me.GrigliaMov.Name = "GrigliaMov"
        Me.GrigliaMov.Size = New System.Drawing.Size(1047, 258)
        Me.GrigliaMov.TabIndex = 65
        Me.GrigliaMov.zAbilitaFiltra = False
        Me.GrigliaMov.zAdattaColonneAlTitolo = False
        Me.GrigliaMov.zAlternateColor = False
        Me.GrigliaMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaMov.zCaption = ""
        Me.GrigliaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaMov.zNomeCampoIngresso = Nothing
        Me.GrigliaMov.ZOrderBy = Nothing
        Me.GrigliaMov.zOrdineDescrescente = False
        Me.GrigliaMov.ZRecordSource = Nothing
        Me.GrigliaMov.zSpessoreBordo = 1
        Me.GrigliaMov.ZTabTemp = ""
        Me.GrigliaMov.zTred = False
        Me.GrigliaMov.zValoreIniziale = Nothing
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.OptSoloRitenNONPagata)
        Me.Frame1.Controls.Add(Me.OptSoloRitenGiaPagata)
        Me.Frame1.Controls.Add(Me.SoloFattureSaldate)
        Me.Frame1.Controls.Add(Me.AnchePagam)
        Me.Frame1.Controls.Add(Me.SoloRit)
        Me.Frame1.Controls.Add(Me.RIvaX)
        Me.Frame1.Controls.Add(Me.PAggiorna)
        Me.Frame1.Controls.Add(Me.Conto)
        Me.Frame1.Controls.Add(Me.CFP)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(16, 59)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(1053, 113)
        Me.Frame1.TabIndex = 515
        Me.Frame1.zCaption = "Criteri di ricerca"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'OptSoloRitenNONPagata
        '
        Me.OptSoloRitenNONPagata.AutoSize = True
        Me.OptSoloRitenNONPagata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloRitenNONPagata.Location = New System.Drawing.Point(548, 92)
        Me.OptSoloRitenNONPagata.Name = "OptSoloRitenNONPagata"
        Me.OptSoloRitenNONPagata.Size = New System.Drawing.Size(231, 17)
        Me.OptSoloRitenNONPagata.TabIndex = 516
        Me.OptSoloRitenNONPagata.TabStop = True
        Me.OptSoloRitenNONPagata.Text = "Solo fatture con ritenuta non ancora pagata"
        Me.OptSoloRitenNONPagata.UseVisualStyleBackColor = True
        '
        'OptSoloRitenGiaPagata
        '
        Me.OptSoloRitenGiaPagata.AutoSize = True
        Me.OptSoloRitenGiaPagata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloRitenGiaPagata.Location = New System.Drawing.Point(548, 76)
        Me.OptSoloRitenGiaPagata.Name = "OptSoloRitenGiaPagata"
        Me.OptSoloRitenGiaPagata.Size = New System.Drawing.Size(174, 17)
        Me.OptSoloRitenGiaPagata.TabIndex = 515
        Me.OptSoloRitenGiaPagata.TabStop = True
        Me.OptSoloRitenGiaPagata.Text = "Solo fatture con ritenuta pagata"
        Me.OptSoloRitenGiaPagata.UseVisualStyleBackColor = True
        '
        'PAggiorna
        '
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PAggiorna.ForeColor = System.Drawing.Color.Black
        Me.PAggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PAggiorna.Location = New System.Drawing.Point(786, 73)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(260, 34)
        Me.PAggiorna.TabIndex = 64
        Me.PAggiorna.Text = "Visualizza fatture per pagare ritenuta"
        Me.PAggiorna.UseVisualStyleBackColor = True
        Me.PAggiorna.zTipo = BrariZa.Bottone.TipiBottone.Aggiorna
        Me.PAggiorna.zTred = False
        '
        'InfoLic1
        '
        Me.InfoLic1.Ge = Nothing
        Me.InfoLic1.Location = New System.Drawing.Point(641, 12)
        Me.InfoLic1.Name = "InfoLic1"
        Me.InfoLic1.Size = New System.Drawing.Size(421, 23)
        Me.InfoLic1.TabIndex = 517
        Me.InfoLic1.Tipo = BrariZa.InfoLic.Tipi.Modulo
        Me.InfoLic1.zText = ""
        '
        'PagamRitenute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 623)
        Me.Controls.Add(Me.InfoLic1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PagamRitenute"
        Me.Text = "Registrazione pagamenti ritenute d'acconto"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents AnchePagam As BrariZa.iDatiText
    Friend WithEvents SoloRit As BrariZa.Rt
    Friend WithEvents SoloFattureSaldate As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Chiudi As BrariZa.Bottone
    Friend WithEvents GrigliaMov As BrariZa.GrigliaX
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents PAggiorna As BrariZa.Bottone
    Friend WithEvents ContoBancaPagamRitenute As BrariZa.Rt
    Friend WithEvents CausalePagamRitenute As BrariZa.Rt
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TotRitenute As BrariZa.McTotali
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents Dt As BrariZa.iDatiText
    Friend WithEvents OptSoloRitenNONPagata As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloRitenGiaPagata As System.Windows.Forms.RadioButton
    Friend WithEvents InfoLic1 As BrariZa.InfoLic
End Class
