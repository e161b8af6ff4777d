<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StMovimentiPerTipoDoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StMovimentiPerTipoDoc))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.AncheEstremiScarichi = New BrariZa.iDatiText()
        Me.LabelImpostazioniTipoDoc = New BrariZa.LabelMultiLine()
        Me.TipoDocX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.SoloDocumentiDaScaricare = New BrariZa.iDatiText()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.OptValPrezzoUltimoVend = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoUltimoAcq = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoMedioAcq = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoMedioVend = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoDocumento = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SoloCauTrasp = New BrariZa.Rt()
        Me.SoloCodDest = New BrariZa.Rt()
        Me.PanelDettaglioRighe = New System.Windows.Forms.Panel()
        Me.OptDettaglioRighe = New System.Windows.Forms.RadioButton()
        Me.OptNoDettaglio = New System.Windows.Forms.RadioButton()
        Me.pVisualizzaSuGrigliaNuovo = New BrariZa.Bottone(Me.components)
        Me.PanelDettaglioRighe.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(16, 143)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(171, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.DaData.Location = New System.Drawing.Point(16, 119)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(171, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(84, 211)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(493, 420)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(129, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.Visible = False
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.AggiungeModifica
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'AncheEstremiScarichi
        '
        Me.AncheEstremiScarichi.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiScarichi.Location = New System.Drawing.Point(12, 3)
        Me.AncheEstremiScarichi.Name = "AncheEstremiScarichi"
        Me.AncheEstremiScarichi.Size = New System.Drawing.Size(344, 24)
        Me.AncheEstremiScarichi.TabIndex = 718
        Me.AncheEstremiScarichi.Value = ""
        Me.AncheEstremiScarichi.zAllineaDx = False
        Me.AncheEstremiScarichi.zCaption = "Anche estremi ordini, ddt, fatture differite, lotti scaricati"
        Me.AncheEstremiScarichi.zColoreBlu = False
        Me.AncheEstremiScarichi.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        'LabelImpostazioniTipoDoc
        '
        Me.LabelImpostazioniTipoDoc.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelImpostazioniTipoDoc.Location = New System.Drawing.Point(243, 113)
        Me.LabelImpostazioniTipoDoc.Name = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.Size = New System.Drawing.Size(285, 81)
        Me.LabelImpostazioniTipoDoc.TabIndex = 720
        Me.LabelImpostazioniTipoDoc.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelImpostazioniTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Piccolissima
        Me.LabelImpostazioniTipoDoc.zText = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(11, 88)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(544, 24)
        Me.TipoDocX.TabIndex = 719
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        Me.AnnoX.Location = New System.Drawing.Point(11, 60)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(179, 24)
        Me.AnnoX.TabIndex = 721
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        Me.SoloDocumentiDaScaricare.Location = New System.Drawing.Point(16, 252)
        Me.SoloDocumentiDaScaricare.Name = "SoloDocumentiDaScaricare"
        Me.SoloDocumentiDaScaricare.Size = New System.Drawing.Size(347, 23)
        Me.SoloDocumentiDaScaricare.TabIndex = 723
        Me.SoloDocumentiDaScaricare.Value = ""
        Me.SoloDocumentiDaScaricare.zAllineaDx = False
        Me.SoloDocumentiDaScaricare.zCaption = "Solo documenti (ordini o ddt) da fatturare o scaricare"
        Me.SoloDocumentiDaScaricare.zColoreBlu = False
        Me.SoloDocumentiDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        Me.AaConto.Location = New System.Drawing.Point(16, 223)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(455, 23)
        Me.AaConto.TabIndex = 726
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 110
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
        Me.DaConto.Location = New System.Drawing.Point(16, 196)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(455, 23)
        Me.DaConto.TabIndex = 725
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 110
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
        Me.CFP.Location = New System.Drawing.Point(16, 169)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(221, 25)
        Me.CFP.TabIndex = 724
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CFP.zLunLabel = 110
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'OptValPrezzoUltimoVend
        '
        Me.OptValPrezzoUltimoVend.AutoSize = True
        Me.OptValPrezzoUltimoVend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoUltimoVend.Location = New System.Drawing.Point(12, 108)
        Me.OptValPrezzoUltimoVend.Name = "OptValPrezzoUltimoVend"
        Me.OptValPrezzoUltimoVend.Size = New System.Drawing.Size(135, 17)
        Me.OptValPrezzoUltimoVend.TabIndex = 728
        Me.OptValPrezzoUltimoVend.Text = "prezzo di vendita ultimo"
        Me.OptValPrezzoUltimoVend.UseVisualStyleBackColor = True
        '
        'OptValPrezzoUltimoAcq
        '
        Me.OptValPrezzoUltimoAcq.AutoSize = True
        Me.OptValPrezzoUltimoAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoUltimoAcq.Location = New System.Drawing.Point(12, 78)
        Me.OptValPrezzoUltimoAcq.Name = "OptValPrezzoUltimoAcq"
        Me.OptValPrezzoUltimoAcq.Size = New System.Drawing.Size(140, 17)
        Me.OptValPrezzoUltimoAcq.TabIndex = 727
        Me.OptValPrezzoUltimoAcq.Text = "prezzo di acquisto ultimo"
        Me.OptValPrezzoUltimoAcq.UseVisualStyleBackColor = True
        '
        'OptValPrezzoMedioAcq
        '
        Me.OptValPrezzoMedioAcq.AutoSize = True
        Me.OptValPrezzoMedioAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoMedioAcq.Location = New System.Drawing.Point(12, 93)
        Me.OptValPrezzoMedioAcq.Name = "OptValPrezzoMedioAcq"
        Me.OptValPrezzoMedioAcq.Size = New System.Drawing.Size(141, 17)
        Me.OptValPrezzoMedioAcq.TabIndex = 729
        Me.OptValPrezzoMedioAcq.Text = "prezzo di acquisto medio"
        Me.OptValPrezzoMedioAcq.UseVisualStyleBackColor = True
        '
        'OptValPrezzoMedioVend
        '
        Me.OptValPrezzoMedioVend.AutoSize = True
        Me.OptValPrezzoMedioVend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoMedioVend.Location = New System.Drawing.Point(12, 123)
        Me.OptValPrezzoMedioVend.Name = "OptValPrezzoMedioVend"
        Me.OptValPrezzoMedioVend.Size = New System.Drawing.Size(136, 17)
        Me.OptValPrezzoMedioVend.TabIndex = 730
        Me.OptValPrezzoMedioVend.Text = "prezzo di vendita medio"
        Me.OptValPrezzoMedioVend.UseVisualStyleBackColor = True
        '
        'OptValPrezzoDocumento
        '
        Me.OptValPrezzoDocumento.AutoSize = True
        Me.OptValPrezzoDocumento.Checked = True
        Me.OptValPrezzoDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoDocumento.Location = New System.Drawing.Point(12, 26)
        Me.OptValPrezzoDocumento.Name = "OptValPrezzoDocumento"
        Me.OptValPrezzoDocumento.Size = New System.Drawing.Size(306, 20)
        Me.OptValPrezzoDocumento.TabIndex = 731
        Me.OptValPrezzoDocumento.TabStop = True
        Me.OptValPrezzoDocumento.Text = "Valorizzazione al prezzo inserito sul documento"
        Me.OptValPrezzoDocumento.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 26)
        Me.Label1.TabIndex = 732
        Me.Label1.Text = "Valorizzazioni alternative: (solo se viene gestita la movimentazione magazzino)"
        '
        'SoloCauTrasp
        '
        Me.SoloCauTrasp.BackColor = System.Drawing.Color.Transparent
        Me.SoloCauTrasp.Location = New System.Drawing.Point(15, 278)
        Me.SoloCauTrasp.Name = "SoloCauTrasp"
        Me.SoloCauTrasp.Size = New System.Drawing.Size(415, 23)
        Me.SoloCauTrasp.TabIndex = 733
        Me.SoloCauTrasp.Value = ""
        Me.SoloCauTrasp.zAllineaDx = False
        Me.SoloCauTrasp.zCaption = "Solo causale trasporto"
        Me.SoloCauTrasp.zColoreBlu = False
        Me.SoloCauTrasp.zDimensione = BrariZa.Varie.Dimensioni.Piccolissima
        Me.SoloCauTrasp.zEsceAncheSeNonEsiste = False
        Me.SoloCauTrasp.zEventoBinocolo = False
        Me.SoloCauTrasp.zINIfile = ""
        Me.SoloCauTrasp.zLunCod = 50
        Me.SoloCauTrasp.zLunLabel = 110
        Me.SoloCauTrasp.zMaiuscolo = True
        Me.SoloCauTrasp.zMaxLength = 32767
        Me.SoloCauTrasp.zNomeCampoDescr = "Descrizione"
        Me.SoloCauTrasp.zNomeCampoDescr1 = ""
        Me.SoloCauTrasp.zNomeCampoField = ""
        Me.SoloCauTrasp.zNomeCampoIngresso = "Cod"
        Me.SoloCauTrasp.zObbligatorio = False
        Me.SoloCauTrasp.zOrderBy = "cod"
        Me.SoloCauTrasp.zOrdineDescrescente = False
        Me.SoloCauTrasp.zPriorita = 0
        Me.SoloCauTrasp.zRecordSource = "Select * from zwcautrasp"
        Me.SoloCauTrasp.zRsData = ""
        Me.SoloCauTrasp.zSt = Nothing
        Me.SoloCauTrasp.zTipo = GetType(String)
        Me.SoloCauTrasp.zTitolo = "Interrogazione causali trasporto"
        Me.SoloCauTrasp.zToolTipDescrizione = Nothing
        Me.SoloCauTrasp.zTrePt = True
        '
        'SoloCodDest
        '
        Me.SoloCodDest.BackColor = System.Drawing.Color.Transparent
        Me.SoloCodDest.Location = New System.Drawing.Point(471, 195)
        Me.SoloCodDest.Name = "SoloCodDest"
        Me.SoloCodDest.Size = New System.Drawing.Size(169, 36)
        Me.SoloCodDest.TabIndex = 734
        Me.SoloCodDest.Value = ""
        Me.SoloCodDest.zAllineaDx = False
        Me.SoloCodDest.zCaption = "solo destinazione"
        Me.SoloCodDest.zColoreBlu = False
        Me.SoloCodDest.zDimensione = BrariZa.Varie.Dimensioni.Piccolissima
        Me.SoloCodDest.zEsceAncheSeNonEsiste = False
        Me.SoloCodDest.zEventoBinocolo = False
        Me.SoloCodDest.zINIfile = ""
        Me.SoloCodDest.zLunCod = 70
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
        Me.SoloCodDest.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1=0" & _
            ""
        Me.SoloCodDest.zRsData = "TaInteFatt"
        Me.SoloCodDest.zSt = Nothing
        Me.SoloCodDest.zTipo = GetType(String)
        Me.SoloCodDest.zTitolo = "Desrinazioni merce"
        Me.SoloCodDest.zToolTipDescrizione = Nothing
        Me.SoloCodDest.zTrePt = False
        '
        'PanelDettaglioRighe
        '
        Me.PanelDettaglioRighe.Controls.Add(Me.OptValPrezzoDocumento)
        Me.PanelDettaglioRighe.Controls.Add(Me.OptValPrezzoUltimoVend)
        Me.PanelDettaglioRighe.Controls.Add(Me.OptValPrezzoMedioAcq)
        Me.PanelDettaglioRighe.Controls.Add(Me.OptValPrezzoUltimoAcq)
        Me.PanelDettaglioRighe.Controls.Add(Me.OptValPrezzoMedioVend)
        Me.PanelDettaglioRighe.Controls.Add(Me.Label1)
        Me.PanelDettaglioRighe.Controls.Add(Me.AncheEstremiScarichi)
        Me.PanelDettaglioRighe.Location = New System.Drawing.Point(15, 343)
        Me.PanelDettaglioRighe.Name = "PanelDettaglioRighe"
        Me.PanelDettaglioRighe.Size = New System.Drawing.Size(359, 146)
        Me.PanelDettaglioRighe.TabIndex = 735
        '
        'OptDettaglioRighe
        '
        Me.OptDettaglioRighe.AutoSize = True
        Me.OptDettaglioRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDettaglioRighe.Location = New System.Drawing.Point(16, 317)
        Me.OptDettaglioRighe.Name = "OptDettaglioRighe"
        Me.OptDettaglioRighe.Size = New System.Drawing.Size(113, 20)
        Me.OptDettaglioRighe.TabIndex = 736
        Me.OptDettaglioRighe.TabStop = True
        Me.OptDettaglioRighe.Text = "Dettaglio righe"
        Me.OptDettaglioRighe.UseVisualStyleBackColor = True
        '
        'OptNoDettaglio
        '
        Me.OptNoDettaglio.AutoSize = True
        Me.OptNoDettaglio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNoDettaglio.Location = New System.Drawing.Point(135, 317)
        Me.OptNoDettaglio.Name = "OptNoDettaglio"
        Me.OptNoDettaglio.Size = New System.Drawing.Size(166, 20)
        Me.OptNoDettaglio.TabIndex = 737
        Me.OptNoDettaglio.TabStop = True
        Me.OptNoDettaglio.Text = "Solo estremi documenti"
        Me.OptNoDettaglio.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGrigliaNuovo
        '
        Me.pVisualizzaSuGrigliaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGrigliaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGrigliaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGrigliaNuovo.Image = CType(resources.GetObject("pVisualizzaSuGrigliaNuovo.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGrigliaNuovo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGrigliaNuovo.Location = New System.Drawing.Point(151, 503)
        Me.pVisualizzaSuGrigliaNuovo.Name = "pVisualizzaSuGrigliaNuovo"
        Me.pVisualizzaSuGrigliaNuovo.Size = New System.Drawing.Size(129, 33)
        Me.pVisualizzaSuGrigliaNuovo.TabIndex = 738
        Me.pVisualizzaSuGrigliaNuovo.Text = "Conferma"
        Me.pVisualizzaSuGrigliaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGrigliaNuovo.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGrigliaNuovo.zTipo = BrariZa.Bottone.TipiBottone.AggiungeModifica
        Me.pVisualizzaSuGrigliaNuovo.zTred = False
        '
        'StMovimentiPerTipoDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 548)
        Me.Controls.Add(Me.pVisualizzaSuGrigliaNuovo)
        Me.Controls.Add(Me.OptNoDettaglio)
        Me.Controls.Add(Me.OptDettaglioRighe)
        Me.Controls.Add(Me.PanelDettaglioRighe)
        Me.Controls.Add(Me.SoloCodDest)
        Me.Controls.Add(Me.SoloCauTrasp)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.SoloDocumentiDaScaricare)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.LabelImpostazioniTipoDoc)
        Me.Controls.Add(Me.TipoDocX)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StMovimentiPerTipoDoc"
        Me.Text = "Elenco documenti per tipo"
        Me.TopMost = True
        Me.PanelDettaglioRighe.ResumeLayout(False)
        Me.PanelDettaglioRighe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents AncheEstremiScarichi As BrariZa.iDatiText
    Friend WithEvents LabelImpostazioniTipoDoc As BrariZa.LabelMultiLine
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents SoloDocumentiDaScaricare As BrariZa.iDatiText
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents OptValPrezzoUltimoVend As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoUltimoAcq As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoMedioAcq As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoMedioVend As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoDocumento As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SoloCauTrasp As BrariZa.Rt
    Friend WithEvents SoloCodDest As BrariZa.Rt
    Friend WithEvents PanelDettaglioRighe As System.Windows.Forms.Panel
    Friend WithEvents OptDettaglioRighe As System.Windows.Forms.RadioButton
    Friend WithEvents OptNoDettaglio As System.Windows.Forms.RadioButton
    Friend WithEvents pVisualizzaSuGrigliaNuovo As BrariZa.Bottone
End Class
