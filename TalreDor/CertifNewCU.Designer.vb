<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CertifNewCU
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CertifNewCU))
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.PConfermaRegPag = New System.Windows.Forms.Button()
        Me.Dt = New BrariZa.iDatiText()
        Me.ContoBancaCertifNewCU = New BrariZa.Rt()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.CausaleCertifNewCU = New BrariZa.Rt()
        Me.TotRitenute = New BrariZa.McTotali()
        Me.GrigliaMov = New BrariZa.GrigliaX()
        Me.FramePippo = New BrariZa.Frame()
        Me.DaData = New BrariZa.iDatiText()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.PAggiorna = New System.Windows.Forms.Button()
        Me.OptCU = New System.Windows.Forms.RadioButton()
        Me.OptF24 = New System.Windows.Forms.RadioButton()
        Me.AaData = New BrariZa.iDatiText()
        Me.pEsportaXls = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.pSelezionaTutto = New System.Windows.Forms.Button()
        Me.pDeSelezionaTutto = New System.Windows.Forms.Button()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.OggettoTab = New BrariZa.McTab()
        Me.TabCU = New BrariZa.McTabPage(Me.components)
        Me.AnnoCU = New BrariZa.iDatiText()
        Me.pConfermaCU = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.TabF24 = New BrariZa.McTabPage(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PanelSelezionaTutto = New System.Windows.Forms.Panel()
        Me.EscludoForfettari = New BrariZa.iDatiText()
        Me.FramePippo.SuspendLayout()
        Me.OggettoTab.SuspendLayout()
        Me.TabCU.SuspendLayout()
        Me.TabF24.SuspendLayout()
        Me.PanelSelezionaTutto.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(7, 6)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(200, 23)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 135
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
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(5, 4)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(302, 23)
        Me.RIvaX.TabIndex = 76
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 65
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
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(509, 46)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(95, 21)
        Me.CFP.TabIndex = 78
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        Me.CFP.zLunLabel = 70
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(575, 45)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(155, 24)
        Me.Conto.TabIndex = 77
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 40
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
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(16, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(427, 30)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.McHelp1.zFileDaAprire = "CertifNewCU-McHelp.html"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(222, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 19)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "nella griglia sopra si seleziona con doppio click"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        '
        'PConfermaRegPag
        '
        Me.PConfermaRegPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PConfermaRegPag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PConfermaRegPag.Location = New System.Drawing.Point(429, 63)
        Me.PConfermaRegPag.Name = "PConfermaRegPag"
        Me.PConfermaRegPag.Size = New System.Drawing.Size(138, 34)
        Me.PConfermaRegPag.TabIndex = 120
        Me.PConfermaRegPag.Text = "Conferma"
        Me.PConfermaRegPag.UseVisualStyleBackColor = True
        '
        'Dt
        '
        Me.Dt.BackColor = System.Drawing.Color.Transparent
        Me.Dt.Location = New System.Drawing.Point(7, 31)
        Me.Dt.Name = "Dt"
        Me.Dt.Size = New System.Drawing.Size(191, 20)
        Me.Dt.TabIndex = 119
        Me.Dt.Value = ""
        Me.Dt.zAllineaDx = False
        Me.Dt.zCaption = "Data registrazione"
        Me.Dt.zColoreBlu = False
        Me.Dt.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.Dt.zLunLabel = 135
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
        'ContoBancaCertifNewCU
        '
        Me.ContoBancaCertifNewCU.BackColor = System.Drawing.Color.Transparent
        Me.ContoBancaCertifNewCU.Location = New System.Drawing.Point(7, 52)
        Me.ContoBancaCertifNewCU.Name = "ContoBancaCertifNewCU"
        Me.ContoBancaCertifNewCU.Size = New System.Drawing.Size(461, 23)
        Me.ContoBancaCertifNewCU.TabIndex = 110
        Me.ContoBancaCertifNewCU.Value = ""
        Me.ContoBancaCertifNewCU.zAllineaDx = False
        Me.ContoBancaCertifNewCU.zCaption = "Contropartita banca (avere)"
        Me.ContoBancaCertifNewCU.zColoreBlu = False
        Me.ContoBancaCertifNewCU.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.ContoBancaCertifNewCU.zEsceAncheSeNonEsiste = False
        Me.ContoBancaCertifNewCU.zEventoBinocolo = True
        Me.ContoBancaCertifNewCU.zINIfile = "CertifNewCU,Banca"
        Me.ContoBancaCertifNewCU.zLunCod = 50
        Me.ContoBancaCertifNewCU.zLunLabel = 135
        Me.ContoBancaCertifNewCU.zMaiuscolo = True
        Me.ContoBancaCertifNewCU.zMaxLength = 32767
        Me.ContoBancaCertifNewCU.zNomeCampoDescr = "Descrizione1"
        Me.ContoBancaCertifNewCU.zNomeCampoDescr1 = ""
        Me.ContoBancaCertifNewCU.zNomeCampoField = ""
        Me.ContoBancaCertifNewCU.zNomeCampoIngresso = "cod"
        Me.ContoBancaCertifNewCU.zObbligatorio = False
        Me.ContoBancaCertifNewCU.zOrderBy = "cod"
        Me.ContoBancaCertifNewCU.zOrdineDescrescente = False
        Me.ContoBancaCertifNewCU.zPriorita = 0
        Me.ContoBancaCertifNewCU.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoBancaCertifNewCU.zRsData = "TaInte"
        Me.ContoBancaCertifNewCU.zSt = Nothing
        Me.ContoBancaCertifNewCU.zTipo = GetType(String)
        Me.ContoBancaCertifNewCU.zTitolo = ""
        Me.ContoBancaCertifNewCU.zToolTipDescrizione = Nothing
        Me.ContoBancaCertifNewCU.zTrePt = True
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(7, 98)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(388, 22)
        Me.Descrizione.TabIndex = 117
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.Descrizione.zLunLabel = 135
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
        'CausaleCertifNewCU
        '
        Me.CausaleCertifNewCU.BackColor = System.Drawing.Color.Transparent
        Me.CausaleCertifNewCU.Location = New System.Drawing.Point(7, 74)
        Me.CausaleCertifNewCU.Name = "CausaleCertifNewCU"
        Me.CausaleCertifNewCU.Size = New System.Drawing.Size(461, 23)
        Me.CausaleCertifNewCU.TabIndex = 111
        Me.CausaleCertifNewCU.Value = ""
        Me.CausaleCertifNewCU.zAllineaDx = False
        Me.CausaleCertifNewCU.zCaption = "Causale contabile"
        Me.CausaleCertifNewCU.zColoreBlu = False
        Me.CausaleCertifNewCU.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.CausaleCertifNewCU.zEsceAncheSeNonEsiste = False
        Me.CausaleCertifNewCU.zEventoBinocolo = False
        Me.CausaleCertifNewCU.zINIfile = "CertifNewCU,Causale"
        Me.CausaleCertifNewCU.zLunCod = 50
        Me.CausaleCertifNewCU.zLunLabel = 135
        Me.CausaleCertifNewCU.zMaiuscolo = True
        Me.CausaleCertifNewCU.zMaxLength = 32767
        Me.CausaleCertifNewCU.zNomeCampoDescr = "Descrizione"
        Me.CausaleCertifNewCU.zNomeCampoDescr1 = ""
        Me.CausaleCertifNewCU.zNomeCampoField = ""
        Me.CausaleCertifNewCU.zNomeCampoIngresso = "Cod"
        Me.CausaleCertifNewCU.zObbligatorio = False
        Me.CausaleCertifNewCU.zOrderBy = "Cod"
        Me.CausaleCertifNewCU.zOrdineDescrescente = False
        Me.CausaleCertifNewCU.zPriorita = 0
        Me.CausaleCertifNewCU.zRecordSource = "select * from causaliArt"
        Me.CausaleCertifNewCU.zRsData = "TaInte"
        Me.CausaleCertifNewCU.zSt = Nothing
        Me.CausaleCertifNewCU.zTipo = GetType(String)
        Me.CausaleCertifNewCU.zTitolo = ""
        Me.CausaleCertifNewCU.zToolTipDescrizione = Nothing
        Me.CausaleCertifNewCU.zTrePt = True
        '
        'TotRitenute
        '
        Me.TotRitenute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenute.Location = New System.Drawing.Point(381, 26)
        Me.TotRitenute.Name = "TotRitenute"
        Me.TotRitenute.Size = New System.Drawing.Size(266, 20)
        Me.TotRitenute.TabIndex = 116
        Me.TotRitenute.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRitenute.zCaption = "Totale ritenute selezionate"
        Me.TotRitenute.zDimensione = BrariZa.Varie.Dimensioni.iMedia
        Me.TotRitenute.ZLarghezza = 0
        Me.TotRitenute.zMaschera = "#,###,##0.00"
        Me.TotRitenute.zNoBordo = False
        '
        'GrigliaMov
        '
        Me.GrigliaMov.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.Location = New System.Drawing.Point(14, 147)
        Me.GrigliaMov.Name = "GrigliaMov"
        Me.GrigliaMov.Size = New System.Drawing.Size(1053, 261)
        Me.GrigliaMov.TabIndex = 65
        Me.GrigliaMov.zAbilitaCerca = True
        Me.GrigliaMov.zAbilitaFiltra = False
        Me.GrigliaMov.zAdattaColonneAlTitolo = True
        Me.GrigliaMov.zAlternateColor = False
        Me.GrigliaMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaMov.zCaption = ""
        Me.GrigliaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaMov.zNomeCampoIngresso = Nothing
        Me.GrigliaMov.ZOrderBy = "ID"
        Me.GrigliaMov.zOrdineDescrescente = False
        Me.GrigliaMov.ZRecordSource = Nothing
        Me.GrigliaMov.zSelezBluConAspRiga = True
        Me.GrigliaMov.zSpessoreBordo = 0
        Me.GrigliaMov.ZTabTemp = ""
        Me.GrigliaMov.zTred = True
        Me.GrigliaMov.zValoreIniziale = Nothing
        '
        'FramePippo
        '
        Me.FramePippo.Controls.Add(Me.EscludoForfettari)
        Me.FramePippo.Controls.Add(Me.DaData)
        Me.FramePippo.Controls.Add(Me.Label4)
        Me.FramePippo.Controls.Add(Me.RIvaX)
        Me.FramePippo.Controls.Add(Me.PAggiorna)
        Me.FramePippo.Controls.Add(Me.Conto)
        Me.FramePippo.Controls.Add(Me.OptCU)
        Me.FramePippo.Controls.Add(Me.OptF24)
        Me.FramePippo.Controls.Add(Me.CFP)
        Me.FramePippo.Controls.Add(Me.AaData)
        Me.FramePippo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePippo.Location = New System.Drawing.Point(16, 39)
        Me.FramePippo.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePippo.Name = "FramePippo"
        Me.FramePippo.Size = New System.Drawing.Size(1054, 97)
        Me.FramePippo.TabIndex = 515
        Me.FramePippo.zCaption = ""
        Me.FramePippo.zColore = System.Drawing.Color.Transparent
        Me.FramePippo.zColoreLabel = System.Drawing.Color.Blue
        Me.FramePippo.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FramePippo.zSpessoreBordo = 1
        Me.FramePippo.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FramePippo.zTred = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(276, 43)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(115, 23)
        Me.DaData.TabIndex = 518
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "da data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.iMedia
        Me.DaData.zLunLabel = 60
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
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(179, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 44)
        Me.Label4.TabIndex = 537
        Me.Label4.Text = "da data... a data... si intende data registrazione"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        '
        'PAggiorna
        '
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAggiorna.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PAggiorna.Location = New System.Drawing.Point(829, 34)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(146, 45)
        Me.PAggiorna.TabIndex = 525
        Me.PAggiorna.Text = "AGGIORNA"
        Me.PAggiorna.UseVisualStyleBackColor = True
        '
        'OptCU
        '
        Me.OptCU.AutoSize = True
        Me.OptCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCU.Location = New System.Drawing.Point(28, 55)
        Me.OptCU.Name = "OptCU"
        Me.OptCU.Size = New System.Drawing.Size(145, 20)
        Me.OptCU.TabIndex = 520
        Me.OptCU.TabStop = True
        Me.OptCU.Text = "Certificazione CU"
        Me.OptCU.UseVisualStyleBackColor = True
        '
        'OptF24
        '
        Me.OptF24.AutoSize = True
        Me.OptF24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptF24.Location = New System.Drawing.Point(28, 34)
        Me.OptF24.Name = "OptF24"
        Me.OptF24.Size = New System.Drawing.Size(134, 20)
        Me.OptF24.TabIndex = 519
        Me.OptF24.TabStop = True
        Me.OptF24.Text = "Pagamento F24"
        Me.OptF24.UseVisualStyleBackColor = True
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(397, 43)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(106, 23)
        Me.AaData.TabIndex = 519
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "a data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.iMedia
        Me.AaData.zLunLabel = 50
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
        'pEsportaXls
        '
        Me.pEsportaXls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls.ForeColor = System.Drawing.Color.Black
        Me.pEsportaXls.Location = New System.Drawing.Point(857, 5)
        Me.pEsportaXls.Name = "pEsportaXls"
        Me.pEsportaXls.Size = New System.Drawing.Size(111, 22)
        Me.pEsportaXls.TabIndex = 518
        Me.pEsportaXls.Text = "esporta csv/excel"
        Me.pEsportaXls.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Black
        Me.pStampa.Location = New System.Drawing.Point(974, 4)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(73, 22)
        Me.pStampa.TabIndex = 519
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'pSelezionaTutto
        '
        Me.pSelezionaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezionaTutto.ForeColor = System.Drawing.Color.Black
        Me.pSelezionaTutto.Location = New System.Drawing.Point(3, 4)
        Me.pSelezionaTutto.Name = "pSelezionaTutto"
        Me.pSelezionaTutto.Size = New System.Drawing.Size(105, 22)
        Me.pSelezionaTutto.TabIndex = 522
        Me.pSelezionaTutto.Text = "Seleziona tutto"
        Me.pSelezionaTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSelezionaTutto.UseVisualStyleBackColor = True
        '
        'pDeSelezionaTutto
        '
        Me.pDeSelezionaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDeSelezionaTutto.ForeColor = System.Drawing.Color.Black
        Me.pDeSelezionaTutto.Location = New System.Drawing.Point(114, 4)
        Me.pDeSelezionaTutto.Name = "pDeSelezionaTutto"
        Me.pDeSelezionaTutto.Size = New System.Drawing.Size(102, 22)
        Me.pDeSelezionaTutto.TabIndex = 523
        Me.pDeSelezionaTutto.Text = "Deseleziona tutto"
        Me.pDeSelezionaTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pDeSelezionaTutto.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(613, 3)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(454, 57)
        Me.InfoLicN1.TabIndex = 534
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'OggettoTab
        '
        Me.OggettoTab.Controls.Add(Me.TabF24)
        Me.OggettoTab.Controls.Add(Me.TabCU)
        Me.OggettoTab.Dock = System.Windows.Forms.DockStyle.None
        Me.OggettoTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OggettoTab.Location = New System.Drawing.Point(12, 446)
        Me.OggettoTab.Name = "OggettoTab"
        Me.OggettoTab.Size = New System.Drawing.Size(1055, 163)
        Me.OggettoTab.TabIndex = 535
        Me.OggettoTab.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.OggettoTab.zColoreLabel = System.Drawing.Color.Blue
        Me.OggettoTab.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OggettoTab.zMaxHeightTab = 65
        Me.OggettoTab.zMaxWidthTab = 10000
        Me.OggettoTab.zPages.AddRange(New BrariZa.McTabPage() {Me.TabF24, Me.TabCU})
        Me.OggettoTab.zTred = False
        '
        'TabCU
        '
        Me.TabCU.Controls.Add(Me.AnnoCU)
        Me.TabCU.Controls.Add(Me.pConfermaCU)
        Me.TabCU.Controls.Add(Me.Button2)
        Me.TabCU.Controls.Add(Me.LabelMultiLine1)
        Me.TabCU.Controls.Add(Me.Button1)
        Me.TabCU.Controls.Add(Me.LabelMultiLine3)
        Me.TabCU.Controls.Add(Me.LabelMultiLine2)
        Me.TabCU.Location = New System.Drawing.Point(2, 25)
        Me.TabCU.Name = "TabCU"
        Me.TabCU.Size = New System.Drawing.Size(1051, 137)
        Me.TabCU.TabIndex = 218
        Me.TabCU.zEnabled = True
        Me.TabCU.zText = "Creazione file CU prestazioni di lavoro autonomo"
        Me.TabCU.zVisible = True
        '
        'AnnoCU
        '
        Me.AnnoCU.BackColor = System.Drawing.Color.Transparent
        Me.AnnoCU.Location = New System.Drawing.Point(469, 3)
        Me.AnnoCU.Name = "AnnoCU"
        Me.AnnoCU.Size = New System.Drawing.Size(61, 21)
        Me.AnnoCU.TabIndex = 549
        Me.AnnoCU.Value = ""
        Me.AnnoCU.zAllineaDx = False
        Me.AnnoCU.zCaption = "anno"
        Me.AnnoCU.zColoreBlu = False
        Me.AnnoCU.zDimensione = BrariZa.Varie.Dimensioni.iMedia2
        Me.AnnoCU.zLunLabel = 35
        Me.AnnoCU.zMaiuscolo = False
        Me.AnnoCU.zMaxDecimali = -1
        Me.AnnoCU.zMaxLength = 32767
        Me.AnnoCU.zMultiLine = False
        Me.AnnoCU.zNomeCampoField = "Dt"
        Me.AnnoCU.zNumDecimali = 0
        Me.AnnoCU.zPriorita = 0
        Me.AnnoCU.zRsData = ""
        Me.AnnoCU.zTipo = GetType(Short)
        Me.AnnoCU.zToolTipDescrizione = Nothing
        '
        'pConfermaCU
        '
        Me.pConfermaCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaCU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pConfermaCU.Location = New System.Drawing.Point(437, 26)
        Me.pConfermaCU.Name = "pConfermaCU"
        Me.pConfermaCU.Size = New System.Drawing.Size(146, 62)
        Me.pConfermaCU.TabIndex = 121
        Me.pConfermaCU.Text = "1) Crea file CU"
        Me.pConfermaCU.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(792, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(208, 62)
        Me.Button2.TabIndex = 548
        Me.Button2.Text = "Scarica la procedura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "controllo e stampa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2023"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(432, 87)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(339, 53)
        Me.LabelMultiLine1.TabIndex = 547
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.iMedia2
        Me.LabelMultiLine1.zText = "Il file può essere creato, ricreato e controllato piu volte prima dell'invio defin" &
    "itivo alla AdE. La CU può essere spezzettata su più file, contenenti ognuno div" &
    "ersi fornitori." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(602, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 62)
        Me.Button1.TabIndex = 546
        Me.Button1.Text = "2) Controllo, stampa ed invio il file"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(792, 80)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(257, 43)
        Me.LabelMultiLine3.TabIndex = 545
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        Me.LabelMultiLine3.zText = "nota: la procedura di controllo segnala le anomalie tramite il ‘n.record’: per ind" &
    "ividuare il soggetto è necessario aprire il file con ‘notepad’" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(3, 2)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(423, 131)
        Me.LabelMultiLine2.TabIndex = 539
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.iMedia3
        Me.LabelMultiLine2.zText = resources.GetString("LabelMultiLine2.zText")
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TabF24
        '
        Me.TabF24.Controls.Add(Me.PConfermaRegPag)
        Me.TabF24.Controls.Add(Me.CausaleCertifNewCU)
        Me.TabF24.Controls.Add(Me.Dt)
        Me.TabF24.Controls.Add(Me.Descrizione)
        Me.TabF24.Controls.Add(Me.AnnoX)
        Me.TabF24.Controls.Add(Me.ContoBancaCertifNewCU)
        Me.TabF24.Controls.Add(Me.TotRitenute)
        Me.TabF24.Location = New System.Drawing.Point(2, 25)
        Me.TabF24.Name = "TabF24"
        Me.TabF24.Size = New System.Drawing.Size(1051, 137)
        Me.TabF24.TabIndex = 0
        Me.TabF24.zEnabled = True
        Me.TabF24.zText = "Registrazione contabile pagamento F24 ritenute"
        Me.TabF24.zVisible = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(584, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 26)
        Me.Label1.TabIndex = 536
        Me.Label1.Text = "qualora appaiano fatture evidenziate in rosso è opportuno effettuare maggiori veri" &
    "fiche"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.iGrande
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(457, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(121, 22)
        Me.Button3.TabIndex = 537
        Me.Button3.Text = "espandi griglia"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PanelSelezionaTutto
        '
        Me.PanelSelezionaTutto.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSelezionaTutto.Controls.Add(Me.pStampa)
        Me.PanelSelezionaTutto.Controls.Add(Me.Button3)
        Me.PanelSelezionaTutto.Controls.Add(Me.pEsportaXls)
        Me.PanelSelezionaTutto.Controls.Add(Me.Label1)
        Me.PanelSelezionaTutto.Controls.Add(Me.pDeSelezionaTutto)
        Me.PanelSelezionaTutto.Controls.Add(Me.pSelezionaTutto)
        Me.PanelSelezionaTutto.Controls.Add(Me.Label2)
        Me.PanelSelezionaTutto.Location = New System.Drawing.Point(12, 411)
        Me.PanelSelezionaTutto.Name = "PanelSelezionaTutto"
        Me.PanelSelezionaTutto.Size = New System.Drawing.Size(1055, 29)
        Me.PanelSelezionaTutto.TabIndex = 538
        '
        'EscludoForfettari
        '
        Me.EscludoForfettari.BackColor = System.Drawing.Color.Transparent
        Me.EscludoForfettari.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EscludoForfettari.Location = New System.Drawing.Point(739, 42)
        Me.EscludoForfettari.Name = "EscludoForfettari"
        Me.EscludoForfettari.Size = New System.Drawing.Size(64, 33)
        Me.EscludoForfettari.TabIndex = 538
        Me.EscludoForfettari.Value = ""
        Me.EscludoForfettari.zAllineaDx = False
        Me.EscludoForfettari.zCaption = "Escludo Forfettari"
        Me.EscludoForfettari.zColoreBlu = False
        Me.EscludoForfettari.zDimensione = BrariZa.Varie.Dimensioni.iPiccola
        Me.EscludoForfettari.zLunLabel = 100
        Me.EscludoForfettari.zMaiuscolo = False
        Me.EscludoForfettari.zMaxDecimali = -1
        Me.EscludoForfettari.zMaxLength = 32767
        Me.EscludoForfettari.zMultiLine = False
        Me.EscludoForfettari.zNomeCampoField = Nothing
        Me.EscludoForfettari.zNumDecimali = 2
        Me.EscludoForfettari.zPriorita = 0
        Me.EscludoForfettari.zRsData = ""
        Me.EscludoForfettari.zTipo = GetType(Boolean)
        Me.EscludoForfettari.zToolTipDescrizione = Nothing
        '
        'CertifNewCU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 621)
        Me.Controls.Add(Me.PanelSelezionaTutto)
        Me.Controls.Add(Me.OggettoTab)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.FramePippo)
        Me.Controls.Add(Me.GrigliaMov)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CertifNewCU"
        Me.Text = "CU ver 2 -contabilizzazione F24 ritenute e creazione file certificazione unica" &
    " lavoratori autonomi "
        Me.FramePippo.ResumeLayout(False)
        Me.FramePippo.PerformLayout()
        Me.OggettoTab.ResumeLayout(False)
        Me.TabCU.ResumeLayout(False)
        Me.TabF24.ResumeLayout(False)
        Me.PanelSelezionaTutto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents GrigliaMov As BrariZa.GrigliaX
    Friend WithEvents FramePippo As BrariZa.Frame
    Friend WithEvents ContoBancaCertifNewCU As BrariZa.Rt
    Friend WithEvents CausaleCertifNewCU As BrariZa.Rt
    Friend WithEvents TotRitenute As BrariZa.McTotali
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Dt As BrariZa.iDatiText
    Friend WithEvents PConfermaRegPag As System.Windows.Forms.Button
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents pEsportaXls As System.Windows.Forms.Button
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents OptCU As System.Windows.Forms.RadioButton
    Friend WithEvents OptF24 As System.Windows.Forms.RadioButton
    Friend WithEvents pSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents pDeSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents OggettoTab As BrariZa.McTab
    Friend WithEvents TabCU As BrariZa.McTabPage
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents pConfermaCU As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents TabF24 As BrariZa.McTabPage
    Friend WithEvents PAggiorna As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents PanelSelezionaTutto As Panel
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents AnnoCU As BrariZa.iDatiText
    Friend WithEvents EscludoForfettari As BrariZa.iDatiText
End Class
