<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StMovimentiPerTipoDocTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StMovimentiPerTipoDocTest))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.LabelImpostazioniTipoDoc = New BrariZa.LabelMultiLine()
        Me.TipoDocX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.SoloDocumentiDaScaricare = New BrariZa.iDatiText()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.SoloCodDest = New BrariZa.Rt()
        Me.pVisualizzaSuGrigliaNuovo = New BrariZa.Bottone(Me.components)
        Me.PanelCliFor = New System.Windows.Forms.Panel()
        Me.SiaCliCheFor = New BrariZa.iDatiText()
        Me.TotaleImportoDocumento = New BrariZa.iDatiText()
        Me.AnchePrezziDocumentiScaricati = New BrariZa.iDatiText()
        Me.AncheEstremiScarichi = New BrariZa.iDatiText()
        Me.TuttoSuUnaRiga = New BrariZa.iDatiText()
        Me.SoloChiaveRic = New BrariZa.Rt()
        Me.SoloAnno = New BrariZa.Rt()
        Me.SoloNprot = New BrariZa.Rt()
        Me.PanelSoloNprot = New System.Windows.Forms.Panel()
        Me.SoloPaOrdine = New BrariZa.Rt()
        Me.SoloPaCommessa = New BrariZa.Rt()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.PanelCliFor.SuspendLayout()
        Me.PanelSoloNprot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(16, 80)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(171, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.AaData.zLunLabel = 110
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
        Me.DaData.Location = New System.Drawing.Point(16, 55)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(171, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.DaData.zLunLabel = 110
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
        'pTutti
        '
        Me.pTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTutti.Location = New System.Drawing.Point(64, 36)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(28, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'LabelImpostazioniTipoDoc
        '
        Me.LabelImpostazioniTipoDoc.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelImpostazioniTipoDoc.Location = New System.Drawing.Point(205, 50)
        Me.LabelImpostazioniTipoDoc.Name = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.Size = New System.Drawing.Size(285, 81)
        Me.LabelImpostazioniTipoDoc.TabIndex = 720
        Me.LabelImpostazioniTipoDoc.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelImpostazioniTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.LabelImpostazioniTipoDoc.zText = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(13, 24)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(544, 24)
        Me.TipoDocX.TabIndex = 719
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.xStd
        Me.TipoDocX.zEsceAncheSeNonEsiste = False
        Me.TipoDocX.zEventoBinocolo = False
        Me.TipoDocX.zINIfile = ""
        Me.TipoDocX.zLunCod = 40
        Me.TipoDocX.zLunLabel = 115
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
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(443, 14)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(179, 24)
        Me.AnnoX.TabIndex = 721
        Me.AnnoX.Value = ""
        Me.AnnoX.Visible = False
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.xStd
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 115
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
        'SoloDocumentiDaScaricare
        '
        Me.SoloDocumentiDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.SoloDocumentiDaScaricare.Location = New System.Drawing.Point(16, 382)
        Me.SoloDocumentiDaScaricare.Name = "SoloDocumentiDaScaricare"
        Me.SoloDocumentiDaScaricare.Size = New System.Drawing.Size(545, 23)
        Me.SoloDocumentiDaScaricare.TabIndex = 723
        Me.SoloDocumentiDaScaricare.Value = ""
        Me.SoloDocumentiDaScaricare.zAllineaDx = False
        Me.SoloDocumentiDaScaricare.zCaption = "Solo documenti con spunta su 'documento (offerta, ordine o ddt) da fatturare o sca" & _
    "ricare'"
        Me.SoloDocumentiDaScaricare.zColoreBlu = False
        Me.SoloDocumentiDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.SoloDocumentiDaScaricare.zLunLabel = 100
        Me.SoloDocumentiDaScaricare.zMaiuscolo = False
        Me.SoloDocumentiDaScaricare.zMaxDecimali = -1
        Me.SoloDocumentiDaScaricare.zMaxLength = 32767
        Me.SoloDocumentiDaScaricare.zMultiLine = False
        Me.SoloDocumentiDaScaricare.zNomeCampoField = Nothing
        Me.SoloDocumentiDaScaricare.zNumDecimali = 2
        Me.SoloDocumentiDaScaricare.zPriorita = 0
        Me.SoloDocumentiDaScaricare.zRsData = ""
        Me.SoloDocumentiDaScaricare.zTipo = GetType(Boolean)
        Me.SoloDocumentiDaScaricare.zToolTipDescrizione = Nothing
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(8, 49)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(361, 20)
        Me.AaConto.TabIndex = 726
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 60
        Me.AaConto.zLunLabel = 85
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
        Me.DaConto.Location = New System.Drawing.Point(8, 27)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(361, 20)
        Me.DaConto.TabIndex = 725
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 60
        Me.DaConto.zLunLabel = 85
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(8, 4)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(166, 21)
        Me.CFP.TabIndex = 724
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.CFP.zLunLabel = 85
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'SoloCodDest
        '
        Me.SoloCodDest.BackColor = System.Drawing.Color.Transparent
        Me.SoloCodDest.Location = New System.Drawing.Point(375, 27)
        Me.SoloCodDest.Name = "SoloCodDest"
        Me.SoloCodDest.Size = New System.Drawing.Size(147, 31)
        Me.SoloCodDest.TabIndex = 734
        Me.SoloCodDest.Value = ""
        Me.SoloCodDest.zAllineaDx = False
        Me.SoloCodDest.zCaption = "solo destinazione"
        Me.SoloCodDest.zColoreBlu = False
        Me.SoloCodDest.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.SoloCodDest.zEsceAncheSeNonEsiste = False
        Me.SoloCodDest.zEventoBinocolo = False
        Me.SoloCodDest.zINIfile = ""
        Me.SoloCodDest.zLunCod = 50
        Me.SoloCodDest.zLunLabel = 70
        Me.SoloCodDest.zMaiuscolo = False
        Me.SoloCodDest.zMaxLength = 32767
        Me.SoloCodDest.zNomeCampoDescr = "Indirizzo"
        Me.SoloCodDest.zNomeCampoDescr1 = ""
        Me.SoloCodDest.zNomeCampoField = ""
        Me.SoloCodDest.zNomeCampoIngresso = "CodDest"
        Me.SoloCodDest.zObbligatorio = False
        Me.SoloCodDest.zOrderBy = "CodDest"
        Me.SoloCodDest.zOrdineDescrescente = True
        Me.SoloCodDest.zPriorita = 0
        Me.SoloCodDest.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1" & _
    "=0"
        Me.SoloCodDest.zRsData = "TaInteFatt"
        Me.SoloCodDest.zSt = Nothing
        Me.SoloCodDest.zTipo = GetType(String)
        Me.SoloCodDest.zTitolo = "Desrinazioni merce"
        Me.SoloCodDest.zToolTipDescrizione = Nothing
        Me.SoloCodDest.zTrePt = False
        '
        'pVisualizzaSuGrigliaNuovo
        '
        Me.pVisualizzaSuGrigliaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGrigliaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGrigliaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGrigliaNuovo.Image = CType(resources.GetObject("pVisualizzaSuGrigliaNuovo.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGrigliaNuovo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGrigliaNuovo.Location = New System.Drawing.Point(253, 473)
        Me.pVisualizzaSuGrigliaNuovo.Name = "pVisualizzaSuGrigliaNuovo"
        Me.pVisualizzaSuGrigliaNuovo.Size = New System.Drawing.Size(129, 33)
        Me.pVisualizzaSuGrigliaNuovo.TabIndex = 738
        Me.pVisualizzaSuGrigliaNuovo.Text = "Conferma"
        Me.pVisualizzaSuGrigliaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGrigliaNuovo.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGrigliaNuovo.zTipo = BrariZa.Bottone.TipiBottone.Expander
        Me.pVisualizzaSuGrigliaNuovo.zTred = False
        '
        'PanelCliFor
        '
        Me.PanelCliFor.Controls.Add(Me.CFP)
        Me.PanelCliFor.Controls.Add(Me.pTutti)
        Me.PanelCliFor.Controls.Add(Me.DaConto)
        Me.PanelCliFor.Controls.Add(Me.AaConto)
        Me.PanelCliFor.Controls.Add(Me.SoloCodDest)
        Me.PanelCliFor.Location = New System.Drawing.Point(13, 129)
        Me.PanelCliFor.Name = "PanelCliFor"
        Me.PanelCliFor.Size = New System.Drawing.Size(564, 74)
        Me.PanelCliFor.TabIndex = 739
        '
        'SiaCliCheFor
        '
        Me.SiaCliCheFor.BackColor = System.Drawing.Color.Transparent
        Me.SiaCliCheFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiaCliCheFor.Location = New System.Drawing.Point(19, 108)
        Me.SiaCliCheFor.Name = "SiaCliCheFor"
        Me.SiaCliCheFor.Size = New System.Drawing.Size(152, 22)
        Me.SiaCliCheFor.TabIndex = 740
        Me.SiaCliCheFor.Value = ""
        Me.SiaCliCheFor.zAllineaDx = False
        Me.SiaCliCheFor.zCaption = "Sia clienti che fornitori"
        Me.SiaCliCheFor.zColoreBlu = False
        Me.SiaCliCheFor.zDimensione = BrariZa.Varie.Dimensioni.Piccoli
        Me.SiaCliCheFor.zLunLabel = 100
        Me.SiaCliCheFor.zMaiuscolo = False
        Me.SiaCliCheFor.zMaxDecimali = -1
        Me.SiaCliCheFor.zMaxLength = 32767
        Me.SiaCliCheFor.zMultiLine = False
        Me.SiaCliCheFor.zNomeCampoField = Nothing
        Me.SiaCliCheFor.zNumDecimali = 2
        Me.SiaCliCheFor.zPriorita = 0
        Me.SiaCliCheFor.zRsData = ""
        Me.SiaCliCheFor.zTipo = GetType(Boolean)
        Me.SiaCliCheFor.zToolTipDescrizione = Nothing
        '
        'TotaleImportoDocumento
        '
        Me.TotaleImportoDocumento.BackColor = System.Drawing.Color.Transparent
        Me.TotaleImportoDocumento.Location = New System.Drawing.Point(16, 440)
        Me.TotaleImportoDocumento.Name = "TotaleImportoDocumento"
        Me.TotaleImportoDocumento.Size = New System.Drawing.Size(292, 23)
        Me.TotaleImportoDocumento.TabIndex = 741
        Me.TotaleImportoDocumento.Value = ""
        Me.TotaleImportoDocumento.zAllineaDx = False
        Me.TotaleImportoDocumento.zCaption = "Evidenzio importo totale di ogni documento"
        Me.TotaleImportoDocumento.zColoreBlu = False
        Me.TotaleImportoDocumento.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.TotaleImportoDocumento.zLunLabel = 100
        Me.TotaleImportoDocumento.zMaiuscolo = False
        Me.TotaleImportoDocumento.zMaxDecimali = -1
        Me.TotaleImportoDocumento.zMaxLength = 32767
        Me.TotaleImportoDocumento.zMultiLine = False
        Me.TotaleImportoDocumento.zNomeCampoField = Nothing
        Me.TotaleImportoDocumento.zNumDecimali = 2
        Me.TotaleImportoDocumento.zPriorita = 0
        Me.TotaleImportoDocumento.zRsData = ""
        Me.TotaleImportoDocumento.zTipo = GetType(Boolean)
        Me.TotaleImportoDocumento.zToolTipDescrizione = Nothing
        '
        'AnchePrezziDocumentiScaricati
        '
        Me.AnchePrezziDocumentiScaricati.BackColor = System.Drawing.Color.Transparent
        Me.AnchePrezziDocumentiScaricati.Location = New System.Drawing.Point(16, 422)
        Me.AnchePrezziDocumentiScaricati.Name = "AnchePrezziDocumentiScaricati"
        Me.AnchePrezziDocumentiScaricati.Size = New System.Drawing.Size(196, 23)
        Me.AnchePrezziDocumentiScaricati.TabIndex = 742
        Me.AnchePrezziDocumentiScaricati.Value = ""
        Me.AnchePrezziDocumentiScaricati.zAllineaDx = False
        Me.AnchePrezziDocumentiScaricati.zCaption = "Anche prezzi doc.scaricati"
        Me.AnchePrezziDocumentiScaricati.zColoreBlu = False
        Me.AnchePrezziDocumentiScaricati.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.AnchePrezziDocumentiScaricati.zLunLabel = 100
        Me.AnchePrezziDocumentiScaricati.zMaiuscolo = False
        Me.AnchePrezziDocumentiScaricati.zMaxDecimali = -1
        Me.AnchePrezziDocumentiScaricati.zMaxLength = 32767
        Me.AnchePrezziDocumentiScaricati.zMultiLine = False
        Me.AnchePrezziDocumentiScaricati.zNomeCampoField = Nothing
        Me.AnchePrezziDocumentiScaricati.zNumDecimali = 2
        Me.AnchePrezziDocumentiScaricati.zPriorita = 0
        Me.AnchePrezziDocumentiScaricati.zRsData = ""
        Me.AnchePrezziDocumentiScaricati.zTipo = GetType(Boolean)
        Me.AnchePrezziDocumentiScaricati.zToolTipDescrizione = Nothing
        '
        'AncheEstremiScarichi
        '
        Me.AncheEstremiScarichi.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiScarichi.Location = New System.Drawing.Point(16, 402)
        Me.AncheEstremiScarichi.Name = "AncheEstremiScarichi"
        Me.AncheEstremiScarichi.Size = New System.Drawing.Size(460, 23)
        Me.AncheEstremiScarichi.TabIndex = 718
        Me.AncheEstremiScarichi.Value = ""
        Me.AncheEstremiScarichi.zAllineaDx = False
        Me.AncheEstremiScarichi.zCaption = "Anche estremi documenti scaricati (offerte, ordini, ddt, fatture differite, lotti)"
        Me.AncheEstremiScarichi.zColoreBlu = False
        Me.AncheEstremiScarichi.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.AncheEstremiScarichi.zLunLabel = 100
        Me.AncheEstremiScarichi.zMaiuscolo = False
        Me.AncheEstremiScarichi.zMaxDecimali = -1
        Me.AncheEstremiScarichi.zMaxLength = 32767
        Me.AncheEstremiScarichi.zMultiLine = False
        Me.AncheEstremiScarichi.zNomeCampoField = Nothing
        Me.AncheEstremiScarichi.zNumDecimali = 2
        Me.AncheEstremiScarichi.zPriorita = 0
        Me.AncheEstremiScarichi.zRsData = ""
        Me.AncheEstremiScarichi.zTipo = GetType(Boolean)
        Me.AncheEstremiScarichi.zToolTipDescrizione = Nothing
        '
        'TuttoSuUnaRiga
        '
        Me.TuttoSuUnaRiga.BackColor = System.Drawing.Color.Transparent
        Me.TuttoSuUnaRiga.Location = New System.Drawing.Point(16, 363)
        Me.TuttoSuUnaRiga.Name = "TuttoSuUnaRiga"
        Me.TuttoSuUnaRiga.Size = New System.Drawing.Size(196, 23)
        Me.TuttoSuUnaRiga.TabIndex = 743
        Me.TuttoSuUnaRiga.Value = ""
        Me.TuttoSuUnaRiga.zAllineaDx = False
        Me.TuttoSuUnaRiga.zCaption = "TuttoSuUnaRiga"
        Me.TuttoSuUnaRiga.zColoreBlu = False
        Me.TuttoSuUnaRiga.zDimensione = BrariZa.Varie.Dimensioni.Std
        Me.TuttoSuUnaRiga.zLunLabel = 100
        Me.TuttoSuUnaRiga.zMaiuscolo = False
        Me.TuttoSuUnaRiga.zMaxDecimali = -1
        Me.TuttoSuUnaRiga.zMaxLength = 32767
        Me.TuttoSuUnaRiga.zMultiLine = False
        Me.TuttoSuUnaRiga.zNomeCampoField = Nothing
        Me.TuttoSuUnaRiga.zNumDecimali = 2
        Me.TuttoSuUnaRiga.zPriorita = 0
        Me.TuttoSuUnaRiga.zRsData = ""
        Me.TuttoSuUnaRiga.zTipo = GetType(Boolean)
        Me.TuttoSuUnaRiga.zToolTipDescrizione = Nothing
        '
        'SoloChiaveRic
        '
        Me.SoloChiaveRic.BackColor = System.Drawing.Color.Transparent
        Me.SoloChiaveRic.Location = New System.Drawing.Point(18, 330)
        Me.SoloChiaveRic.Name = "SoloChiaveRic"
        Me.SoloChiaveRic.Size = New System.Drawing.Size(560, 23)
        Me.SoloChiaveRic.TabIndex = 745
        Me.SoloChiaveRic.Value = ""
        Me.SoloChiaveRic.zAllineaDx = False
        Me.SoloChiaveRic.zCaption = "SoloChiaveRic"
        Me.SoloChiaveRic.zColoreBlu = False
        Me.SoloChiaveRic.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloChiaveRic.zEsceAncheSeNonEsiste = False
        Me.SoloChiaveRic.zEventoBinocolo = False
        Me.SoloChiaveRic.zINIfile = ""
        Me.SoloChiaveRic.zLunCod = 140
        Me.SoloChiaveRic.zLunLabel = 100
        Me.SoloChiaveRic.zMaiuscolo = False
        Me.SoloChiaveRic.zMaxLength = 32767
        Me.SoloChiaveRic.zNomeCampoDescr = "ChiaveRic"
        Me.SoloChiaveRic.zNomeCampoDescr1 = ""
        Me.SoloChiaveRic.zNomeCampoField = ""
        Me.SoloChiaveRic.zNomeCampoIngresso = "ChiaveRic"
        Me.SoloChiaveRic.zObbligatorio = False
        Me.SoloChiaveRic.zOrderBy = "ChiaveRic"
        Me.SoloChiaveRic.zOrdineDescrescente = True
        Me.SoloChiaveRic.zPriorita = 0
        Me.SoloChiaveRic.zRecordSource = "SELECT  ChiaveRic, id from Fatture"
        Me.SoloChiaveRic.zRsData = "TaInteFatt"
        Me.SoloChiaveRic.zSt = Nothing
        Me.SoloChiaveRic.zTipo = GetType(String)
        Me.SoloChiaveRic.zTitolo = "Desrinazioni merce"
        Me.SoloChiaveRic.zToolTipDescrizione = Nothing
        Me.SoloChiaveRic.zTrePt = False
        '
        'SoloAnno
        '
        Me.SoloAnno.BackColor = System.Drawing.Color.Transparent
        Me.SoloAnno.Location = New System.Drawing.Point(119, 2)
        Me.SoloAnno.Name = "SoloAnno"
        Me.SoloAnno.Size = New System.Drawing.Size(65, 23)
        Me.SoloAnno.TabIndex = 746
        Me.SoloAnno.Value = ""
        Me.SoloAnno.zAllineaDx = False
        Me.SoloAnno.zCaption = "SoloAnno"
        Me.SoloAnno.zColoreBlu = False
        Me.SoloAnno.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloAnno.zEsceAncheSeNonEsiste = False
        Me.SoloAnno.zEventoBinocolo = False
        Me.SoloAnno.zINIfile = ""
        Me.SoloAnno.zLunCod = 40
        Me.SoloAnno.zLunLabel = 0
        Me.SoloAnno.zMaiuscolo = True
        Me.SoloAnno.zMaxLength = 32767
        Me.SoloAnno.zNomeCampoDescr = "anno"
        Me.SoloAnno.zNomeCampoDescr1 = ""
        Me.SoloAnno.zNomeCampoField = ""
        Me.SoloAnno.zNomeCampoIngresso = "anno"
        Me.SoloAnno.zObbligatorio = True
        Me.SoloAnno.zOrderBy = "anno"
        Me.SoloAnno.zOrdineDescrescente = False
        Me.SoloAnno.zPriorita = 0
        Me.SoloAnno.zRecordSource = "select * from zanni"
        Me.SoloAnno.zRsData = ""
        Me.SoloAnno.zSt = Nothing
        Me.SoloAnno.zTipo = GetType(Short)
        Me.SoloAnno.zTitolo = "Inrerrogazione anni"
        Me.SoloAnno.zToolTipDescrizione = Nothing
        Me.SoloAnno.zTrePt = False
        '
        'SoloNprot
        '
        Me.SoloNprot.BackColor = System.Drawing.Color.Transparent
        Me.SoloNprot.Location = New System.Drawing.Point(5, 2)
        Me.SoloNprot.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloNprot.Name = "SoloNprot"
        Me.SoloNprot.Size = New System.Drawing.Size(510, 23)
        Me.SoloNprot.TabIndex = 747
        Me.SoloNprot.Value = ""
        Me.SoloNprot.zAllineaDx = False
        Me.SoloNprot.zCaption = "Solo N.protocollo"
        Me.SoloNprot.zColoreBlu = False
        Me.SoloNprot.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloNprot.zEsceAncheSeNonEsiste = False
        Me.SoloNprot.zEventoBinocolo = False
        Me.SoloNprot.zINIfile = ""
        Me.SoloNprot.zLunCod = 45
        Me.SoloNprot.zLunLabel = 179
        Me.SoloNprot.zMaiuscolo = True
        Me.SoloNprot.zMaxLength = 32767
        Me.SoloNprot.zNomeCampoDescr = "Nome"
        Me.SoloNprot.zNomeCampoDescr1 = ""
        Me.SoloNprot.zNomeCampoField = ""
        Me.SoloNprot.zNomeCampoIngresso = "NProt"
        Me.SoloNprot.zObbligatorio = False
        Me.SoloNprot.zOrderBy = "NProt"
        Me.SoloNprot.zOrdineDescrescente = True
        Me.SoloNprot.zPriorita = 0
        Me.SoloNprot.zRecordSource = ""
        Me.SoloNprot.zRsData = ""
        Me.SoloNprot.zSt = Nothing
        Me.SoloNprot.zTipo = GetType(Short)
        Me.SoloNprot.zTitolo = ""
        Me.SoloNprot.zToolTipDescrizione = Nothing
        Me.SoloNprot.zTrePt = False
        '
        'PanelSoloNprot
        '
        Me.PanelSoloNprot.Controls.Add(Me.SoloAnno)
        Me.PanelSoloNprot.Controls.Add(Me.SoloNprot)
        Me.PanelSoloNprot.Location = New System.Drawing.Point(13, 217)
        Me.PanelSoloNprot.Name = "PanelSoloNprot"
        Me.PanelSoloNprot.Size = New System.Drawing.Size(564, 28)
        Me.PanelSoloNprot.TabIndex = 749
        '
        'SoloPaOrdine
        '
        Me.SoloPaOrdine.BackColor = System.Drawing.Color.Transparent
        Me.SoloPaOrdine.Location = New System.Drawing.Point(9, 37)
        Me.SoloPaOrdine.Name = "SoloPaOrdine"
        Me.SoloPaOrdine.Size = New System.Drawing.Size(560, 24)
        Me.SoloPaOrdine.TabIndex = 750
        Me.SoloPaOrdine.Value = ""
        Me.SoloPaOrdine.zAllineaDx = False
        Me.SoloPaOrdine.zCaption = "Solo ordine"
        Me.SoloPaOrdine.zColoreBlu = False
        Me.SoloPaOrdine.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloPaOrdine.zEsceAncheSeNonEsiste = False
        Me.SoloPaOrdine.zEventoBinocolo = False
        Me.SoloPaOrdine.zINIfile = ""
        Me.SoloPaOrdine.zLunCod = 140
        Me.SoloPaOrdine.zLunLabel = 100
        Me.SoloPaOrdine.zMaiuscolo = False
        Me.SoloPaOrdine.zMaxLength = 32767
        Me.SoloPaOrdine.zNomeCampoDescr = "PaOrdine"
        Me.SoloPaOrdine.zNomeCampoDescr1 = ""
        Me.SoloPaOrdine.zNomeCampoField = ""
        Me.SoloPaOrdine.zNomeCampoIngresso = "PaOrdine"
        Me.SoloPaOrdine.zObbligatorio = False
        Me.SoloPaOrdine.zOrderBy = "PaOrdine"
        Me.SoloPaOrdine.zOrdineDescrescente = True
        Me.SoloPaOrdine.zPriorita = 0
        Me.SoloPaOrdine.zRecordSource = "SELECT  PaOrdine, id from Fatture"
        Me.SoloPaOrdine.zRsData = "TaInteFatt"
        Me.SoloPaOrdine.zSt = Nothing
        Me.SoloPaOrdine.zTipo = GetType(String)
        Me.SoloPaOrdine.zTitolo = "Desrinazioni merce"
        Me.SoloPaOrdine.zToolTipDescrizione = Nothing
        Me.SoloPaOrdine.zTrePt = False
        '
        'SoloPaCommessa
        '
        Me.SoloPaCommessa.BackColor = System.Drawing.Color.Transparent
        Me.SoloPaCommessa.Location = New System.Drawing.Point(9, 14)
        Me.SoloPaCommessa.Name = "SoloPaCommessa"
        Me.SoloPaCommessa.Size = New System.Drawing.Size(560, 24)
        Me.SoloPaCommessa.TabIndex = 744
        Me.SoloPaCommessa.Value = ""
        Me.SoloPaCommessa.zAllineaDx = False
        Me.SoloPaCommessa.zCaption = "Solo commessa"
        Me.SoloPaCommessa.zColoreBlu = False
        Me.SoloPaCommessa.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloPaCommessa.zEsceAncheSeNonEsiste = False
        Me.SoloPaCommessa.zEventoBinocolo = False
        Me.SoloPaCommessa.zINIfile = ""
        Me.SoloPaCommessa.zLunCod = 140
        Me.SoloPaCommessa.zLunLabel = 100
        Me.SoloPaCommessa.zMaiuscolo = False
        Me.SoloPaCommessa.zMaxLength = 32767
        Me.SoloPaCommessa.zNomeCampoDescr = "PaCommessa"
        Me.SoloPaCommessa.zNomeCampoDescr1 = ""
        Me.SoloPaCommessa.zNomeCampoField = ""
        Me.SoloPaCommessa.zNomeCampoIngresso = "PaCommessa"
        Me.SoloPaCommessa.zObbligatorio = False
        Me.SoloPaCommessa.zOrderBy = "PaCommessa"
        Me.SoloPaCommessa.zOrdineDescrescente = True
        Me.SoloPaCommessa.zPriorita = 0
        Me.SoloPaCommessa.zRecordSource = "SELECT  PaCommessa, id from Fatture"
        Me.SoloPaCommessa.zRsData = "TaInteFatt"
        Me.SoloPaCommessa.zSt = Nothing
        Me.SoloPaCommessa.zTipo = GetType(String)
        Me.SoloPaCommessa.zTitolo = "Desrinazioni merce"
        Me.SoloPaCommessa.zToolTipDescrizione = Nothing
        Me.SoloPaCommessa.zTrePt = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.SoloPaOrdine)
        Me.Panel1.Controls.Add(Me.SoloPaCommessa)
        Me.Panel1.Location = New System.Drawing.Point(12, 257)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(577, 66)
        Me.Panel1.TabIndex = 752
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 753
        Me.Label1.Text = "filtri dati pa"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'StMovimentiPerTipoDocTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(629, 521)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SoloChiaveRic)
        Me.Controls.Add(Me.PanelSoloNprot)
        Me.Controls.Add(Me.TuttoSuUnaRiga)
        Me.Controls.Add(Me.TotaleImportoDocumento)
        Me.Controls.Add(Me.AnchePrezziDocumentiScaricati)
        Me.Controls.Add(Me.SiaCliCheFor)
        Me.Controls.Add(Me.PanelCliFor)
        Me.Controls.Add(Me.pVisualizzaSuGrigliaNuovo)
        Me.Controls.Add(Me.AncheEstremiScarichi)
        Me.Controls.Add(Me.SoloDocumentiDaScaricare)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.LabelImpostazioniTipoDoc)
        Me.Controls.Add(Me.TipoDocX)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StMovimentiPerTipoDocTest"
        Me.Text = "Elenco documenti per tipo spec."
        Me.TopMost = True
        Me.PanelCliFor.ResumeLayout(False)
        Me.PanelSoloNprot.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents LabelImpostazioniTipoDoc As BrariZa.LabelMultiLine
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents SoloDocumentiDaScaricare As BrariZa.iDatiText
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents SoloCodDest As BrariZa.Rt
    Friend WithEvents pVisualizzaSuGrigliaNuovo As BrariZa.Bottone
    Friend WithEvents PanelCliFor As System.Windows.Forms.Panel
    Friend WithEvents SiaCliCheFor As BrariZa.iDatiText
    Friend WithEvents TotaleImportoDocumento As BrariZa.iDatiText
    Friend WithEvents AnchePrezziDocumentiScaricati As BrariZa.iDatiText
    Friend WithEvents AncheEstremiScarichi As BrariZa.iDatiText
    Friend WithEvents TuttoSuUnaRiga As BrariZa.iDatiText
    Friend WithEvents SoloChiaveRic As BrariZa.Rt
    Friend WithEvents SoloAnno As BrariZa.Rt
    Friend WithEvents SoloNprot As BrariZa.Rt
    Friend WithEvents PanelSoloNprot As System.Windows.Forms.Panel
    Friend WithEvents SoloPaOrdine As BrariZa.Rt
    Friend WithEvents SoloPaCommessa As BrariZa.Rt
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As BrariZa.Label
End Class
