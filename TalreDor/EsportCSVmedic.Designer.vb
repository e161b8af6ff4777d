<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EsportCSVmedic
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EsportCSVmedic))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Piva = New BrariZa.iDatiText()
        Me.CodFiscale = New BrariZa.iDatiText()
        Me.CodRegioneText = New BrariZa.iDatiText()
        Me.CodSSA = New BrariZa.iDatiText()
        Me.CodAsl = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.SoloTipoDoc = New BrariZa.Rt()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.GridTS = New BrariZa.GrigliaX()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SoloCodIva = New BrariZa.Rt()
        Me.pInvioTS = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.pResetTsProt = New System.Windows.Forms.Button()
        Me.pGiaInviateTsProt = New System.Windows.Forms.Button()
        Me.PanelParametri = New System.Windows.Forms.Panel()
        Me.NoPagamento = New BrariZa.Rt()
        Me.Panel2.SuspendLayout()
        Me.PanelParametri.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Piva)
        Me.Panel2.Controls.Add(Me.CodFiscale)
        Me.Panel2.Controls.Add(Me.CodRegioneText)
        Me.Panel2.Controls.Add(Me.CodSSA)
        Me.Panel2.Controls.Add(Me.CodAsl)
        Me.Panel2.Location = New System.Drawing.Point(748, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(311, 133)
        Me.Panel2.TabIndex = 751
        Me.Panel2.Visible = False
        '
        'Piva
        '
        Me.Piva.BackColor = System.Drawing.Color.Transparent
        Me.Piva.Enabled = False
        Me.Piva.Location = New System.Drawing.Point(15, 103)
        Me.Piva.Name = "Piva"
        Me.Piva.Size = New System.Drawing.Size(288, 21)
        Me.Piva.TabIndex = 751
        Me.Piva.Value = ""
        Me.Piva.zAllineaDx = False
        Me.Piva.zCaption = "Partita iva*"
        Me.Piva.zColoreBlu = False
        Me.Piva.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Piva.zLunLabel = 120
        Me.Piva.zMaiuscolo = True
        Me.Piva.zMaxDecimali = -1
        Me.Piva.zMaxLength = 16
        Me.Piva.zMultiLine = False
        Me.Piva.zNomeCampoField = Nothing
        Me.Piva.zNumDecimali = 2
        Me.Piva.zPriorita = 0
        Me.Piva.zRsData = ""
        Me.Piva.zTipo = GetType(String)
        Me.Piva.zToolTipDescrizione = Nothing
        '
        'CodFiscale
        '
        Me.CodFiscale.BackColor = System.Drawing.Color.Transparent
        Me.CodFiscale.Location = New System.Drawing.Point(15, 80)
        Me.CodFiscale.Name = "CodFiscale"
        Me.CodFiscale.Size = New System.Drawing.Size(260, 21)
        Me.CodFiscale.TabIndex = 750
        Me.CodFiscale.Value = ""
        Me.CodFiscale.zAllineaDx = False
        Me.CodFiscale.zCaption = "Codice Fiscale"
        Me.CodFiscale.zColoreBlu = False
        Me.CodFiscale.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodFiscale.zLunLabel = 120
        Me.CodFiscale.zMaiuscolo = False
        Me.CodFiscale.zMaxDecimali = -1
        Me.CodFiscale.zMaxLength = 16
        Me.CodFiscale.zMultiLine = False
        Me.CodFiscale.zNomeCampoField = Nothing
        Me.CodFiscale.zNumDecimali = 2
        Me.CodFiscale.zPriorita = 0
        Me.CodFiscale.zRsData = ""
        Me.CodFiscale.zTipo = GetType(String)
        Me.CodFiscale.zToolTipDescrizione = Nothing
        '
        'CodRegioneText
        '
        Me.CodRegioneText.BackColor = System.Drawing.Color.Transparent
        Me.CodRegioneText.Location = New System.Drawing.Point(15, 11)
        Me.CodRegioneText.Name = "CodRegioneText"
        Me.CodRegioneText.Size = New System.Drawing.Size(196, 21)
        Me.CodRegioneText.TabIndex = 747
        Me.CodRegioneText.Value = ""
        Me.CodRegioneText.zAllineaDx = False
        Me.CodRegioneText.zCaption = "Codice Regione"
        Me.CodRegioneText.zColoreBlu = False
        Me.CodRegioneText.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodRegioneText.zLunLabel = 120
        Me.CodRegioneText.zMaiuscolo = True
        Me.CodRegioneText.zMaxDecimali = -1
        Me.CodRegioneText.zMaxLength = 3
        Me.CodRegioneText.zMultiLine = False
        Me.CodRegioneText.zNomeCampoField = Nothing
        Me.CodRegioneText.zNumDecimali = 2
        Me.CodRegioneText.zPriorita = 0
        Me.CodRegioneText.zRsData = ""
        Me.CodRegioneText.zTipo = GetType(String)
        Me.CodRegioneText.zToolTipDescrizione = Nothing
        '
        'CodSSA
        '
        Me.CodSSA.BackColor = System.Drawing.Color.Transparent
        Me.CodSSA.Location = New System.Drawing.Point(15, 57)
        Me.CodSSA.Name = "CodSSA"
        Me.CodSSA.Size = New System.Drawing.Size(196, 21)
        Me.CodSSA.TabIndex = 749
        Me.CodSSA.Value = ""
        Me.CodSSA.zAllineaDx = False
        Me.CodSSA.zCaption = "Codice SSA"
        Me.CodSSA.zColoreBlu = False
        Me.CodSSA.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodSSA.zLunLabel = 120
        Me.CodSSA.zMaiuscolo = False
        Me.CodSSA.zMaxDecimali = -1
        Me.CodSSA.zMaxLength = 6
        Me.CodSSA.zMultiLine = False
        Me.CodSSA.zNomeCampoField = Nothing
        Me.CodSSA.zNumDecimali = 2
        Me.CodSSA.zPriorita = 0
        Me.CodSSA.zRsData = ""
        Me.CodSSA.zTipo = GetType(String)
        Me.CodSSA.zToolTipDescrizione = Nothing
        '
        'CodAsl
        '
        Me.CodAsl.BackColor = System.Drawing.Color.Transparent
        Me.CodAsl.Location = New System.Drawing.Point(15, 34)
        Me.CodAsl.Name = "CodAsl"
        Me.CodAsl.Size = New System.Drawing.Size(196, 21)
        Me.CodAsl.TabIndex = 748
        Me.CodAsl.Value = ""
        Me.CodAsl.zAllineaDx = False
        Me.CodAsl.zCaption = "CodAsl"
        Me.CodAsl.zColoreBlu = False
        Me.CodAsl.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodAsl.zLunLabel = 120
        Me.CodAsl.zMaiuscolo = False
        Me.CodAsl.zMaxDecimali = -1
        Me.CodAsl.zMaxLength = 3
        Me.CodAsl.zMultiLine = False
        Me.CodAsl.zNomeCampoField = Nothing
        Me.CodAsl.zNumDecimali = 2
        Me.CodAsl.zPriorita = 0
        Me.CodAsl.zRsData = ""
        Me.CodAsl.zTipo = GetType(String)
        Me.CodAsl.zToolTipDescrizione = Nothing
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(20, 83)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(195, 24)
        Me.DaData.TabIndex = 733
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.PiuStretto
        Me.DaData.zLunLabel = 140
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
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(20, 107)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(195, 23)
        Me.AaData.TabIndex = 734
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.PiuStretto
        Me.AaData.zLunLabel = 140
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
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(20, 3)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(206, 24)
        Me.AnnoX.TabIndex = 741
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Stretto
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 140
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
        'SoloTipoDoc
        '
        Me.SoloTipoDoc.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDoc.Location = New System.Drawing.Point(20, 30)
        Me.SoloTipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDoc.Name = "SoloTipoDoc"
        Me.SoloTipoDoc.Size = New System.Drawing.Size(544, 24)
        Me.SoloTipoDoc.TabIndex = 739
        Me.SoloTipoDoc.Value = ""
        Me.SoloTipoDoc.zAllineaDx = False
        Me.SoloTipoDoc.zCaption = "Tipo Documento "
        Me.SoloTipoDoc.zColoreBlu = False
        Me.SoloTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Stretto
        Me.SoloTipoDoc.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDoc.zEventoBinocolo = False
        Me.SoloTipoDoc.zINIfile = "TS,SoloTipoDoc"
        Me.SoloTipoDoc.zLunCod = 40
        Me.SoloTipoDoc.zLunLabel = 140
        Me.SoloTipoDoc.zMaiuscolo = True
        Me.SoloTipoDoc.zMaxLength = 32767
        Me.SoloTipoDoc.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDoc.zNomeCampoDescr1 = ""
        Me.SoloTipoDoc.zNomeCampoField = ""
        Me.SoloTipoDoc.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDoc.zObbligatorio = False
        Me.SoloTipoDoc.zOrderBy = "cod"
        Me.SoloTipoDoc.zOrdineDescrescente = False
        Me.SoloTipoDoc.zPriorita = 0
        Me.SoloTipoDoc.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDoc.zRsData = ""
        Me.SoloTipoDoc.zSt = Nothing
        Me.SoloTipoDoc.zTipo = GetType(String)
        Me.SoloTipoDoc.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.SoloTipoDoc.zToolTipDescrizione = Nothing
        Me.SoloTipoDoc.zTrePt = False
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(594, 125)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(179, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 737
        Me.pVisualizzaSuGriglia.Text = "Elenco fatture"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.AggiornaRecordSource
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'GridTS
        '
        Me.GridTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTS.Location = New System.Drawing.Point(32, 170)
        Me.GridTS.Name = "GridTS"
        Me.GridTS.Size = New System.Drawing.Size(852, 319)
        Me.GridTS.TabIndex = 753
        Me.GridTS.zAbilitaFiltra = False
        Me.GridTS.zAdattaColonneAlTitolo = False
        Me.GridTS.zAlternateColor = True
        Me.GridTS.zBackColorCells = System.Drawing.Color.White
        Me.GridTS.zCaption = ""
        Me.GridTS.zColoreLabel = System.Drawing.Color.Blue
        Me.GridTS.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GridTS.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GridTS.zNomeCampoIngresso = Nothing
        Me.GridTS.ZOrderBy = "id"
        Me.GridTS.zOrdineDescrescente = False
        Me.GridTS.ZRecordSource = Nothing
        Me.GridTS.zSpessoreBordo = 1
        Me.GridTS.ZTabTemp = ""
        Me.GridTS.zTred = False
        Me.GridTS.zValoreIniziale = Nothing
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(832, 495)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 20)
        Me.Button1.TabIndex = 754
        Me.Button1.Text = "Esporta su file csv"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'SoloCodIva
        '
        Me.SoloCodIva.BackColor = System.Drawing.Color.Transparent
        Me.SoloCodIva.Location = New System.Drawing.Point(20, 57)
        Me.SoloCodIva.Name = "SoloCodIva"
        Me.SoloCodIva.Size = New System.Drawing.Size(545, 23)
        Me.SoloCodIva.TabIndex = 755
        Me.SoloCodIva.Value = ""
        Me.SoloCodIva.zAllineaDx = False
        Me.SoloCodIva.zCaption = "Solo codice iva"
        Me.SoloCodIva.zColoreBlu = False
        Me.SoloCodIva.zDimensione = BrariZa.Varie.Dimensioni.PiuStretto
        Me.SoloCodIva.zEsceAncheSeNonEsiste = False
        Me.SoloCodIva.zEventoBinocolo = False
        Me.SoloCodIva.zINIfile = "TS,SoloCodiva"
        Me.SoloCodIva.zLunCod = 60
        Me.SoloCodIva.zLunLabel = 140
        Me.SoloCodIva.zMaiuscolo = True
        Me.SoloCodIva.zMaxLength = 32767
        Me.SoloCodIva.zNomeCampoDescr = "descrizione"
        Me.SoloCodIva.zNomeCampoDescr1 = ""
        Me.SoloCodIva.zNomeCampoField = ""
        Me.SoloCodIva.zNomeCampoIngresso = "cod"
        Me.SoloCodIva.zObbligatorio = False
        Me.SoloCodIva.zOrderBy = "cod"
        Me.SoloCodIva.zOrdineDescrescente = False
        Me.SoloCodIva.zPriorita = 0
        Me.SoloCodIva.zRecordSource = "Select * from zCodiciIva "
        Me.SoloCodIva.zRsData = ""
        Me.SoloCodIva.zSt = Nothing
        Me.SoloCodIva.zTipo = GetType(String)
        Me.SoloCodIva.zTitolo = "Ricerca codici iva"
        Me.SoloCodIva.zToolTipDescrizione = Nothing
        Me.SoloCodIva.zTrePt = False
        '
        'pInvioTS
        '
        Me.pInvioTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pInvioTS.ForeColor = System.Drawing.Color.Blue
        Me.pInvioTS.Location = New System.Drawing.Point(668, 495)
        Me.pInvioTS.Name = "pInvioTS"
        Me.pInvioTS.Size = New System.Drawing.Size(214, 30)
        Me.pInvioTS.TabIndex = 756
        Me.pInvioTS.Text = "Invio al sistema TS"
        Me.pInvioTS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(464, 492)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 41)
        Me.Label1.TabIndex = 757
        Me.Label1.Text = "vengono prese in considerazione solo le fatture conTSprot in bianco (non ancora i" & _
    "nviate o scartate)"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'pResetTsProt
        '
        Me.pResetTsProt.Location = New System.Drawing.Point(33, 495)
        Me.pResetTsProt.Name = "pResetTsProt"
        Me.pResetTsProt.Size = New System.Drawing.Size(168, 35)
        Me.pResetTsProt.TabIndex = 758
        Me.pResetTsProt.Text = "impostare tutte le fatture elencate come 'non inviate' (=azzerare TsProt)"
        Me.pResetTsProt.UseVisualStyleBackColor = True
        '
        'pGiaInviateTsProt
        '
        Me.pGiaInviateTsProt.Location = New System.Drawing.Point(207, 495)
        Me.pGiaInviateTsProt.Name = "pGiaInviateTsProt"
        Me.pGiaInviateTsProt.Size = New System.Drawing.Size(177, 35)
        Me.pGiaInviateTsProt.TabIndex = 759
        Me.pGiaInviateTsProt.Text = "impostare tutte le fatture elencate come 'già inviate manualmente'"
        Me.pGiaInviateTsProt.UseVisualStyleBackColor = True
        '
        'PanelParametri
        '
        Me.PanelParametri.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.PanelParametri.Controls.Add(Me.NoPagamento)
        Me.PanelParametri.Controls.Add(Me.AnnoX)
        Me.PanelParametri.Controls.Add(Me.SoloTipoDoc)
        Me.PanelParametri.Controls.Add(Me.SoloCodIva)
        Me.PanelParametri.Controls.Add(Me.AaData)
        Me.PanelParametri.Controls.Add(Me.DaData)
        Me.PanelParametri.Controls.Add(Me.Panel2)
        Me.PanelParametri.Location = New System.Drawing.Point(12, 6)
        Me.PanelParametri.Name = "PanelParametri"
        Me.PanelParametri.Size = New System.Drawing.Size(902, 158)
        Me.PanelParametri.TabIndex = 760
        '
        'NoPagamento
        '
        Me.NoPagamento.BackColor = System.Drawing.Color.Transparent
        Me.NoPagamento.Location = New System.Drawing.Point(20, 132)
        Me.NoPagamento.Name = "NoPagamento"
        Me.NoPagamento.Size = New System.Drawing.Size(537, 23)
        Me.NoPagamento.TabIndex = 756
        Me.NoPagamento.Value = ""
        Me.NoPagamento.zAllineaDx = False
        Me.NoPagamento.zCaption = "Escludo pagamento"
        Me.NoPagamento.zColoreBlu = False
        Me.NoPagamento.zDimensione = BrariZa.Varie.Dimensioni.PiuStretto
        Me.NoPagamento.zEsceAncheSeNonEsiste = False
        Me.NoPagamento.zEventoBinocolo = False
        Me.NoPagamento.zINIfile = "TS,NoPagamento"
        Me.NoPagamento.zLunCod = 50
        Me.NoPagamento.zLunLabel = 140
        Me.NoPagamento.zMaiuscolo = True
        Me.NoPagamento.zMaxLength = 32767
        Me.NoPagamento.zNomeCampoDescr = "Descrizione"
        Me.NoPagamento.zNomeCampoDescr1 = ""
        Me.NoPagamento.zNomeCampoField = ""
        Me.NoPagamento.zNomeCampoIngresso = "Cod"
        Me.NoPagamento.zObbligatorio = False
        Me.NoPagamento.zOrderBy = "cod"
        Me.NoPagamento.zOrdineDescrescente = False
        Me.NoPagamento.zPriorita = 0
        Me.NoPagamento.zRecordSource = "Select * from zpagamento"
        Me.NoPagamento.zRsData = "Tainte"
        Me.NoPagamento.zSt = Nothing
        Me.NoPagamento.zTipo = GetType(String)
        Me.NoPagamento.zTitolo = "Ricerca codici pagamento"
        Me.NoPagamento.zToolTipDescrizione = Nothing
        Me.NoPagamento.zTrePt = False
        '
        'EsportCSVmedic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 546)
        Me.Controls.Add(Me.PanelParametri)
        Me.Controls.Add(Me.pGiaInviateTsProt)
        Me.Controls.Add(Me.pResetTsProt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pInvioTS)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GridTS)
        Me.KeyPreview = True
        Me.Name = "EsportCSVmedic"
        Me.Text = "Invio al sistema TS"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.PanelParametri.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DaData As BrariZa.iDatiText
	Friend WithEvents AaData As BrariZa.iDatiText
	Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents SoloTipoDoc As BrariZa.Rt
	Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
	Friend WithEvents CodRegioneText As BrariZa.iDatiText
	Friend WithEvents CodAsl As BrariZa.iDatiText
	Friend WithEvents CodFiscale As BrariZa.iDatiText
	Friend WithEvents CodSSA As BrariZa.iDatiText
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Piva As BrariZa.iDatiText
	Friend WithEvents GridTS As BrariZa.GrigliaX
	Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SoloCodIva As BrariZa.Rt
    Friend WithEvents pInvioTS As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents pResetTsProt As System.Windows.Forms.Button
    Friend WithEvents pGiaInviateTsProt As System.Windows.Forms.Button
    Friend WithEvents PanelParametri As System.Windows.Forms.Panel
    Friend WithEvents NoPagamento As BrariZa.Rt
#End Region
End Class
